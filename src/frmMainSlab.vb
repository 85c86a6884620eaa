' Main window that steers slab data entry and redrawing. The input handler resets ErrorMsg, reads
' userdefault.dft and shows the data dialog and then the reinforcement dialog; the reinforcement
' handler skips the data dialog. Either handler stops at the first result other than OK. After
' both accept, they enable the display, calculation and graphic menus, show messages and redraw.
' Draw, shared with the Paint event, renders only when m_Calc is set, and m_DrawGraphic picks the
' graphic or the plain display.
Partial Public Class frmMainSlab
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"

    ''' <summary>
    ''' True only while Draw runs after an accepted dialog sequence, so Paint-driven draws always
    ''' see False.
    ''' </summary>
    Private CurrentIsRepaint As Boolean = False

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub mnuDataDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataDefault.Click
        Try

            ' Display the Default Parameters Form
            FormDefault.ShowDialog()
            ' Redraws whatever the default dialog returned, since Draw checks only m_Calc and
            ' m_DrawGraphic.
            Draw()

        Catch excep As Exception
            calc.ProgramError(excep.Message, "mnuDataDefault_Click")
            MsgBox("Error: " & excep.Message, , "mnuDataDefault_Click")
        End Try
    End Sub


    Private Sub mnuDataInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataInput.Click, tbInput.Click
        Try

            'Initialize Error array
            ReDim ErrorMsg(1)
            'Read user defined values
            ReadUserSetting("userdefault.dft", True)

            'Loading Data worksheet
            FormData.ShowDialog()

            'Cancel event
            If FormData.DialogResult <> Windows.Forms.DialogResult.OK Then
                ' Cancelling here skips the reinforcement dialog, leaves the menus unchanged and
                ' does no redraw.
                Exit Sub
            End If

            'Loading Reinforcement worksheet
            FormReinf.ShowDialog()

            'Cancel event
            If FormReinf.DialogResult <> Windows.Forms.DialogResult.OK Then

                Exit Sub
            End If

            'Enable Menu
            mnuDisplay.Enabled = True
            mnuCalculation.Enabled = True
            mnuGraphic.Enabled = True

            'Display errors and warning
            ShowMsg()

            CurrentIsRepaint = True
            Draw()
            CurrentIsRepaint = False

        Catch excep As Exception
            calc.ProgramError(excep.Message, "mnuDataInput_Click")
            MsgBox("Error: " & excep.Message, , "mnuDataInput_Click")
        End Try
    End Sub


    ''' <summary>
    ''' Unlike the input handler, this has no Try/Catch, so errors are not passed to
    ''' calc.ProgramError here.
    ''' </summary>
    Private Sub mnuDataReinf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataReinf.Click, tbReinf.Click
        'Read user defined values
        ReadUserSetting("userdefault.dft", True)

        'Loading Reinforcement worksheet
        FormReinf.ShowDialog()

        'Cancel event
        If FormReinf.DialogResult <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        'Enable Menu
        mnuDisplay.Enabled = True
        mnuCalculation.Enabled = True
        mnuGraphic.Enabled = True

        'Display errors and warning
        ShowMsg()

        CurrentIsRepaint = True
        Draw()
        CurrentIsRepaint = False
    End Sub

    Private Sub frmMainSlab_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Draw()
    End Sub

    Private Sub Draw()
        ' Until m_Calc is True, both repaints and menu actions leave the form undrawn.
        If m_Calc Then
            If m_DrawGraphic Then
                DisplayGraphic()
            Else
                display()
            End If
        End If
    End Sub

End Class
