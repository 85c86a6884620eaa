''' <summary>
''' Collects the input for one slab panel (slab type, spans, loads, thickness, an optional point
''' load and which edges are checked) and turns it into a calculation run whose results fill labels
''' on FormReinf. The checked edges are kept as two shared counts: Ndlx for the top and bottom
''' edges, which TypePanel names as short edges, and Ndly for the left and right edges, named as
''' long edges, each from 0 to 2. PaintSlab rebuilds both counts from the checkboxes and recolours
''' the edge panels, then calls TypePanel, which names the panel, picks M.DBasic and copies the
''' counts into M. The handlers for edge checkboxes, edge images and slab-type radio buttons all end
''' in this pair, so the label always follows the checkboxes. cmdOK validates the inputs, copies
''' them into M and runs the routine that matches M.TypeSlab.
''' </summary>
Friend Class frmData
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set True only at the end of a successful cmdOK run. Being Shared, it can be read after the
    ''' form has closed, and it keeps its value between instances.
    ''' </summary>
    Public Shared m_NextBtn As Boolean = False
    Private gra As Graphics
    ''' <summary>
    ''' Shared, so a new instance of the form starts from the counts the last one left until
    ''' PaintSlab recounts them on Load.
    ''' </summary>
    Public Shared Ndlx As Integer, Ndly As Integer
    Dim m_Loaded As Boolean = False
    ''' <summary>
    ''' Toggles the image between green and the form colour and steps Ndlx up or down to match.
    ''' PaintSlab, called last, recounts from the checkboxes, so the step only lasts through the
    ''' TypePanel call before it. The lasting effect is the colour.
    ''' </summary>
    Private Sub ImgTplx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgTplx.Click
        If ImgTplx.BackColor <> Me.BackColor Then
            ImgTplx.BackColor = Me.BackColor
            If Ndlx = 2 Then
                Ndlx = 1
            ElseIf Ndlx = 1 Then
                Ndlx = 0
            End If
        Else
            ImgTplx.BackColor = System.Drawing.Color.Green
            If Ndlx = 0 Then
                Ndlx = 1
            ElseIf Ndlx = 1 Then
                Ndlx = 2
            End If
        End If
        TypePanel()
        PaintSlab()
    End Sub
    ''' <summary>
    ''' Same toggle as ImgTplx_Click, applied to the left-edge image and Ndly. The count change is
    ''' again replaced by PaintSlab's recount.
    ''' </summary>
    Private Sub ImgLfly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgLfly.Click
        If ImgLfly.BackColor <> Me.BackColor Then
            ImgLfly.BackColor = Me.BackColor
            If Ndly = 2 Then
                Ndly = 1
            ElseIf Ndly = 1 Then
                Ndly = 0
            End If
        Else
            ImgLfly.BackColor = System.Drawing.Color.Green
            If Ndly = 0 Then
                Ndly = 1
            ElseIf Ndly = 1 Then
                Ndly = 2
            End If
        End If
        TypePanel()
        PaintSlab()
    End Sub
    ''' <summary>
    ''' Same toggle for the right-edge image and Ndly.
    ''' </summary>
    Private Sub ImgRtly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgRtly.Click
        If ImgRtly.BackColor <> Me.BackColor Then
            ImgRtly.BackColor = Me.BackColor
            If Ndly = 2 Then
                Ndly = 1
            ElseIf Ndly = 1 Then
                Ndly = 0
            End If
        Else
            ImgRtly.BackColor = System.Drawing.Color.Green
            If Ndly = 0 Then
                Ndly = 1
            ElseIf Ndly = 1 Then
                Ndly = 2
            End If
        End If
        TypePanel()
        PaintSlab()
    End Sub
    ''' <summary>
    ''' Same toggle for the bottom-edge image and Ndlx.
    ''' </summary>
    Private Sub ImgBtnlx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgBtnlx.Click
        If ImgBtnlx.BackColor <> Me.BackColor Then
            ImgBtnlx.BackColor = Me.BackColor
            If Ndlx = 2 Then
                Ndlx = 1
            ElseIf Ndlx = 1 Then
                Ndlx = 0
            End If
        Else
            ImgBtnlx.BackColor = System.Drawing.Color.Green
            If Ndlx = 0 Then
                Ndlx = 1
            ElseIf Ndlx = 1 Then
                Ndlx = 2
            End If
        End If
        TypePanel()
        PaintSlab()
    End Sub
    ''' <summary>
    ''' Maps the (Ndlx, Ndly) pair to a panel description and an M.DBasic value, which is 26, 20 or
    ''' 7. All nine pairs from 0 to 2 have a branch. A count outside that range would leave the
    ''' label and DBasic unchanged.
    ''' </summary>
    Public Sub TypePanel()

        ' Example: top checked with left and right checked gives Ndlx=1 and Ndly=2, which takes
        ' the "one short cont." branch with DBasic 20.
        If Ndlx = 0 And Ndly = 0 Then
            lblTypePanel.Text = "Four edge continuous"
            M.TypeOfPanel = "Four edge continuous"
            M.DBasic = 26
        ElseIf Ndlx = 1 And Ndly = 0 Then
            lblTypePanel.Text = "One short edge discontinuous"
            M.TypeOfPanel = "One short edge discontinuous"
            M.DBasic = 26
        ElseIf Ndlx = 0 And Ndly = 1 Then
            lblTypePanel.Text = "One long edge discontinuous"
            M.TypeOfPanel = "One long edge discontinuous"
            M.DBasic = 26
        ElseIf Ndlx = 1 And Ndly = 1 Then
            lblTypePanel.Text = "Two adjacent edges discontinuous"
            M.TypeOfPanel = "Two adjacent edges discontinuous"
            M.DBasic = 26
        ElseIf Ndlx = 2 And Ndly = 0 Then
            lblTypePanel.Text = "Two short edges discontinuous"
            M.TypeOfPanel = "Two short edges discontinuous"
            M.DBasic = 26
        ElseIf Ndlx = 0 And Ndly = 2 Then
            lblTypePanel.Text = "Two long edges discontinuous"
            M.TypeOfPanel = "Two long edges discontinuous"
            M.DBasic = 20
        ElseIf Ndlx = 2 And Ndly = 1 Then
            ' rbCantSlab_CheckedChanged fixes the edges at left unchecked and the other three
            ' checked. That gives Ndlx=2 and Ndly=1, so a cantilever always lands here and gets
            ' DBasic 7 instead of 26.
            If rbCantSlab.Checked = True Then
                lblTypePanel.Text = "Three edges discont.(one long cont.)"
                M.TypeOfPanel = "Three edges discont.(one long cont.)"
                M.DBasic = 7
            Else
                lblTypePanel.Text = "Three edges discont.(one long cont.)"
                M.TypeOfPanel = "Three edges discont.(one long cont.)"
                M.DBasic = 26
            End If
        ElseIf Ndlx = 1 And Ndly = 2 Then
            lblTypePanel.Text = "Three edges discont.(one short cont.)"
            M.TypeOfPanel = "Three edges discont.(one short cont.)"
            M.DBasic = 20
        ElseIf Ndlx = 2 And Ndly = 2 Then
            lblTypePanel.Text = "Four edges discont."
            M.TypeOfPanel = "Four edges discont."
            M.DBasic = 20
        End If
        ' Copied on every call, so M.Ndx and M.Ndy follow each checkbox change and not only cmdOK.
        M.Ndx = CByte(Ndlx)
        M.Ndy = CByte(Ndly)
    End Sub
    ''' <summary>
    ''' Counts the edges again from their checkboxes: each checked edge raises its count from 0,
    ''' without going past 2. TypePanel then names the panel from these counts.
    ''' </summary>
    Public Sub PaintSlab()
        ' Starting from zero makes the counts depend on the checkbox states alone, whatever the
        ' click handlers stepped them to.
        Ndlx = 0
        Ndly = 0
        If chkLf.Checked = False Then
            pnlLf.BackColor = Color.White
        Else
            pnlLf.BackColor = Color.Green
            If Ndly = 0 Then
                Ndly = 1
            ElseIf Ndly = 1 Then
                Ndly = 2
            End If
        End If

        If chkTp.Checked = False Then
            pnlTp.BackColor = Color.White
        Else
            pnlTp.BackColor = Color.Green
            If Ndlx = 0 Then
                Ndlx = 1
            ElseIf Ndlx = 1 Then
                Ndlx = 2
            End If

        End If

        If chkRt.Checked = False Then
            pnlRt.BackColor = Color.White
        Else
            pnlRt.BackColor = Color.Green
            If Ndly = 0 Then
                Ndly = 1
            ElseIf Ndly = 1 Then
                Ndly = 2
            End If
        End If

        If chkBtm.Checked = False Then
            pnlBtm.BackColor = Color.White
        Else
            pnlBtm.BackColor = Color.Green
            If Ndlx = 0 Then
                Ndlx = 1
            ElseIf Ndlx = 1 Then
                Ndlx = 2
            End If
        End If
        TypePanel()
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Inputs are checked in this order, and the first one that fails CheckValid ends the click
        ' with nothing written to M.
        If CheckValid(cmblx) Then
        Else
            Exit Sub
        End If
        If CheckValid(cmbly) Then
        Else
            Exit Sub
        End If
        If CheckValid(cmbDL) Then
        Else
            Exit Sub
        End If
        If CheckValid(cmbIL) Then
        Else
            Exit Sub
        End If
        If CheckValid(txtDistPt) Then
        Else
            Exit Sub
        End If
        If CheckValid(txtPointIL) Then
        Else
            Exit Sub
        End If
        If CheckValid(txtPointDL) Then
        Else
            Exit Sub
        End If
        If CheckValid(cmbThick) Then
        Else
            Exit Sub
        End If

        ' Equal spans pass. For example, lx=4 and ly=5 continue, but lx=5 and ly=4 stop with focus
        ' on cmblx.
        If calc.NCSng(cmblx.Text) > calc.NCSng(cmbly.Text) Then
            MsgBox("Lx>Ly" & vbNewLine & "Invalid Lx, Lx must < Ly")
            cmblx.Focus()
            Exit Sub
        End If

        ' AssignInitialData has to run before the Select, because it sets M.TypeSlab from the
        ' radio buttons.
        TypePanel()
        AssignInitialData()

        ReadUserSetting_RunMode("userdefault.dft")
        ' These strings must match AssignInitialData's exactly, including the spelling
        ' "Restrainted". If nothing matches, no routine runs, but the labels below are still
        ' filled from whatever MLf, MRt, MTp, MBtm, MMdX and MMdY already hold.
        Select Case M.TypeSlab
            Case "Restrainted Slab"
                RRun()
            Case "Simply Supported Slab"
                SRun()
            Case "Cantilever Slab"
                CantRun()
            Case "Continuous Slab"
                ContRun()
        End Select

        ' "##00" rounds to a whole number and keeps at least two digits. For example, 7.6 shows as
        ' "08" and 123.4 as "123".
        FormReinf.lblLfA.Text = "Asreq=" & Format(MLf.Asreq, "##00") & "mm²"
        FormReinf.lblRtA.Text = "Asreq=" & Format(MRt.Asreq, "##00") & "mm²"
        FormReinf.lblTpA.Text = "Asreq=" & Format(MTp.Asreq, "##00") & "mm²"
        FormReinf.lblBtmA.Text = "Asreq=" & Format(MBtm.Asreq, "##00") & "mm²"
        FormReinf.lblMdXA.Text = "Asreq X:" & Format(MMdX.Asreq, "##00") & "mm² Y:" & Format(MMdY.Asreq, "##00") & "mm²"
        ' The DialogResult and the shared flag are set only on this path; every early Exit Sub
        ' above leaves the form open.
        m_NextBtn = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Copies the control values into M. This runs on Load and again in cmdOK after validation.
    ''' </summary>
    Public Sub AssignInitialData()
        ' If no radio button is checked, M.TypeSlab keeps its earlier value.
        If rbRSlab.Checked = True Then
            M.TypeSlab = "Restrainted Slab"
        ElseIf rbSSlab.Checked = True Then
            M.TypeSlab = "Simply Supported Slab"
        ElseIf rbCantSlab.Checked = True Then
            M.TypeSlab = "Cantilever Slab"
        ElseIf rbContSlab.Checked = True Then
            M.TypeSlab = "Continuous Slab"
        End If

        M.SlabRef = txtSlabRef.Text
        ' These conversions have no IsNumeric guard of their own. cmdOK runs each field through
        ' CheckValid before calling here.
        M.IL = CSng(cmbIL.Text)
        M.DL = CSng(cmbDL.Text)
        M.lx = CSng(cmblx.Text)
        M.ly = CSng(cmbly.Text)
        M.Thick = CSng(cmbThick.Text)
        M.Ndx = CByte(Ndlx)
        M.Ndy = CByte(Ndly)

        ' The point-load fields are converted only when numeric. Otherwise M.PtIL, M.PtDL and
        ' M.PtX keep their earlier values.
        If IsNumeric(txtPointIL.Text) Then
            M.PtIL = CSng(txtPointIL.Text)
        End If
        If IsNumeric(txtPointDL.Text) Then
            M.PtDL = CSng(txtPointDL.Text)
        End If

        If IsNumeric(txtDistPt.Text) Then
            M.PtX = CSng(txtDistPt.Text)
        End If
    End Sub
    Private Sub LnTpOutlx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' M is filled from the controls first. PaintSlab then recounts the edges from the checkboxes,
    ''' so the shared counts left by an earlier instance are replaced.
    ''' </summary>
    Private Sub frmData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AssignInitialData()
        TypePanel()
        PaintSlab()
    End Sub


    ''' <summary>
    ''' Also fires when a slab-type radio handler sets Checked in code. WinForms raises
    ''' CheckedChanged only when the value actually changes, so setting the same value does nothing.
    ''' </summary>
    Private Sub chkTp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTp.CheckedChanged
        If chkTp.Checked = False Then
            pnlTp.BackColor = Color.White
            If Ndlx = 2 Then
                Ndlx = 1
            ElseIf Ndlx = 1 Then
                Ndlx = 0
            End If
        Else
            pnlTp.BackColor = Color.Green
            If Ndlx = 0 Then
                Ndlx = 1
            ElseIf Ndlx = 1 Then
                Ndlx = 2
            End If
        End If
        TypePanel()
        PaintSlab()
    End Sub
    ''' <summary>
    ''' Same pattern as chkTp_CheckedChanged, for the left edge and Ndly.
    ''' </summary>
    Private Sub chkLf_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLf.CheckedChanged
        If chkLf.Checked = False Then
            pnlLf.BackColor = Color.White
            If Ndly = 2 Then
                Ndly = 1
            ElseIf Ndly = 1 Then
                Ndly = 0
            End If
        Else
            pnlLf.BackColor = Color.Green
            If Ndly = 0 Then
                Ndly = 1
            ElseIf Ndly = 1 Then
                Ndly = 2
            End If
        End If
        TypePanel()
        PaintSlab()
    End Sub
    ''' <summary>
    ''' Same pattern for the right edge and Ndly.
    ''' </summary>
    Private Sub chkRt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRt.CheckedChanged
        If chkRt.Checked = False Then
            pnlRt.BackColor = Color.White
            If Ndly = 2 Then
                Ndly = 1
            ElseIf Ndly = 1 Then
                Ndly = 0
            End If
        Else
            pnlRt.BackColor = Color.Green
            If Ndly = 0 Then
                Ndly = 1
            ElseIf Ndly = 1 Then
                Ndly = 2
            End If
        End If
        TypePanel()
        PaintSlab()
    End Sub
    ''' <summary>
    ''' Same pattern for the bottom edge and Ndlx.
    ''' </summary>
    Private Sub chkBtm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBtm.CheckedChanged
        If chkBtm.Checked = False Then
            pnlBtm.BackColor = Color.White
            If Ndlx = 2 Then
                Ndlx = 1
            ElseIf Ndlx = 1 Then
                Ndlx = 0
            End If
        Else
            pnlBtm.BackColor = Color.Green
            If Ndlx = 0 Then
                Ndlx = 1
            ElseIf Ndlx = 1 Then
                Ndlx = 2
            End If
        End If
        TypePanel()
        PaintSlab()
    End Sub
    ''' <summary>
    ''' Clears all four edges, which gives "Four edge continuous", and lets the user set them. The
    ''' span-ratio check only warns and leaves the choice in place. For example, ly=9 and lx=4 give
    ''' 2.25 and show the message.
    ''' </summary>
    Private Sub rbRSlab_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbRSlab.CheckedChanged
        If rbRSlab.Checked = True Then
            chkLf.Checked = False
            chkRt.Checked = False
            chkTp.Checked = False
            chkBtm.Checked = False
            chkLf.Enabled = True
            chkRt.Enabled = True
            chkTp.Enabled = True
            chkBtm.Enabled = True
            If (calc.NCSng(cmbly.Text) / calc.NCSng(cmblx.Text) > 2) Then
                MsgBox("One way slab found" & vbNewLine & "Setting Restraint slab not allowed", vbCritical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Top and bottom are forced checked and locked, so Ndlx=2, while left and right stay free. A
    ''' ratio under 2 only warns. For example, 6/4=1.5 shows the message.
    ''' </summary>
    Private Sub rbContSlab_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbContSlab.CheckedChanged

        If rbContSlab.Checked = True Then
            chkLf.Checked = False
            chkRt.Checked = False
            chkTp.Checked = True
            chkBtm.Checked = True
            chkLf.Enabled = True
            chkRt.Enabled = True
            chkTp.Enabled = False
            chkBtm.Enabled = False
            If (calc.NCSng(cmbly.Text) / calc.NCSng(cmblx.Text) < 2) Then
                MsgBox("Two way slab found" & vbNewLine & "Setting continouos slab not allowed", vbCritical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' All four edges are checked and locked, giving Ndlx=2 and Ndly=2, "Four edges discont." and
    ''' DBasic 20. A ratio over 2 only warns.
    ''' </summary>
    Private Sub rbSSlab_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbSSlab.CheckedChanged

        If rbSSlab.Checked = True Then
            chkLf.Checked = True
            chkRt.Checked = True
            chkTp.Checked = True
            chkBtm.Checked = True
            chkLf.Enabled = False
            chkRt.Enabled = False
            chkTp.Enabled = False
            chkBtm.Enabled = False
            If (calc.NCSng(cmbly.Text) / calc.NCSng(cmblx.Text) > 2) Then
                MsgBox("One way slab found" & vbNewLine & "Setting simply supported slab not allowed", vbCritical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the point-load inputs and locks the edge pattern that TypePanel's cantilever branch
    ''' expects.
    ''' </summary>
    Private Sub rbCantSlab_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbCantSlab.CheckedChanged
        If rbCantSlab.Checked = True Then
            txtDistPt.Visible = True
            txtPointDL.Visible = True
            txtPointIL.Visible = True
            lblPoint.Visible = True
            chkLf.Checked = False
            chkRt.Checked = True
            chkTp.Checked = True
            chkBtm.Checked = True
            chkLf.Enabled = False
            chkRt.Enabled = False
            chkTp.Enabled = False
            chkBtm.Enabled = False
        Else
            txtDistPt.Visible = False
            txtPointDL.Visible = False
            txtPointIL.Visible = False
            lblPoint.Visible = False
        End If
    End Sub
End Class
