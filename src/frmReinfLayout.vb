' Runs a dialog where the user picks a reinforcement type, a bar or mesh size, and a main and a
' secondary spacing for five slab regions: the left, right, top and bottom supports and the mid
' span. Choosing a type fills that region's size list and writes default spacings. Choosing a size
' updates the module-level records MLf, MRt, MTp, MBtm, MMdX and MMdY, and the required steel area
' is shown in the Asreq labels. Three checkboxes make one region's type, size or spacing copy to
' all five regions, through SetListType, SetList and SetSpacingMain/SetSpacingSec. Load runs
' InitialData once per instance, and when ReadData is set ReloadReadData puts the values that were
' read back into the controls. The confirm buttons require all ten spacings, set fy on every
' record, recompute moment areas and close.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmReinfLayout
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' False until Load has coloured the shapes. The size list handlers check it, so selection
	''' events raised before Load do no calculation.
	''' </summary>
	Dim m_Loaded As Boolean = False
	''' <summary>
	''' Shared by all instances. This class only ever sets it to True, when a confirm button gets
	''' through validation and recalculation; an empty spacing box or an exception leaves it
	''' unchanged.
	''' </summary>
	Public Shared m_NextBtn As Boolean = False
	''' <summary>
	''' Shared flag that gates the one-time setup in Load: InitialData, resetting the combination
	''' boxes and optionally ReloadReadData.
	''' </summary>
	Public Shared m_RunOnce As Boolean = False
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Set after InitializeComponent so that this instance's first Load runs the one-time
		' setup. Because the field is shared, creating any new instance re-arms it.
		m_RunOnce = True
	End Sub
	
	''' <summary>
	''' Same validation, recalculation and close as btnOK_Click, but it does not set DialogResult.
	''' </summary>
	Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Try
			' The ten checks run in a fixed order: all five main spacings, then all five secondary
			' spacings. The first empty box shows its message and returns before any record or
			' flag is changed.
			If cmbLeftSpcMain.Text = "" Then
				MsgBox("Main left spacing not set.", MsgBoxStyle.Critical)
				Exit Sub
			End If
			If cmbRtSpcMain.Text = "" Then
				MsgBox("Main right spacing not set.", MsgBoxStyle.Critical)
				Exit Sub
			End If
			If cmbTpSpcMain.Text = "" Then
				MsgBox("Main top spacing not set.", MsgBoxStyle.Critical)
				Exit Sub
			End If
			If cmbBtmSpcMain.Text = "" Then
				MsgBox("Main bottom spacing not set.", MsgBoxStyle.Critical)
				Exit Sub
			End If
			If cmbMidSpcMain.Text = "" Then
				MsgBox("Main mid span spacing not set.", MsgBoxStyle.Critical)
				Exit Sub
			End If
			
			If cmbLeftSpcSec.Text = "" Then
				MsgBox("Secondary left spacing not set.", MsgBoxStyle.Critical)
				Exit Sub
			End If
			If cmbRtSpcSec.Text = "" Then
				MsgBox("Secondary right spacing not set.", MsgBoxStyle.Critical)
				Exit Sub
			End If
			If cmbTpSpcSec.Text = "" Then
				MsgBox("Secondary top spacing not set.", MsgBoxStyle.Critical)
				Exit Sub
			End If
			If cmbBtmSpcSec.Text = "" Then
				MsgBox("Secondary bottom spacing not set.", MsgBoxStyle.Critical)
				Exit Sub
			End If
			If cmbMidSpcSec.Text = "" Then
				MsgBox("Secondary mid span spacing not set.", MsgBoxStyle.Critical)
				Exit Sub
			End If
			' fy is read again from every type combo, so the records match the boxes as they stand
			' now, whichever handlers ran last. Both the X and Y mid span records take their
			' strength from cmbMidType.
			m_Calc = True
			m_DrawGraphic = False
			MLf.fy = SteelStrength(cmbLeftType)
			MRt.fy = SteelStrength(cmbRightType)
			MTp.fy = SteelStrength(cmbTopType)
			MBtm.fy = SteelStrength(cmbBottomType)
			MMdX.fy = SteelStrength(cmbMidType)
			MMdY.fy = SteelStrength(cmbMidType)
			' MomentArea runs only after all six fy values are set, then RRun2Form. Clearing
			' ReadData makes later type changes take the calculation path instead of only
			' recording the index.
			MomentArea()
			RRun2Form()
			m_NextBtn = True
			ReadData = False
			Me.Close()
		Catch ex As Exception
			' Every method in this form catches all exceptions, logs them through
			' calc.ProgramError with the method name and shows a message box, so no failure
			' reaches the caller.
			calc.ProgramError(ex.Message , "btnNext_Click")
			MsgBox("Error: " & ex.Message, , "btnNext_Click")
		End Try
	End Sub
	
	Private Sub frmBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try
			shpMid.BackColor = Color.GreenYellow
			lblTypePanel.Text = M.TypeOfPanel
			' Each support shape is dark green when its checkbox on FormData is ticked and light
			' green otherwise. The mid span shape is always reset to GreenYellow first.
			If FormData.chkTp.CheckState = CheckState.Checked Then
				ShpTp.BackColor = Color.Green
			Else
				ShpTp.BackColor = Color.LightGreen
			End If
			If FormData.chkBtm.CheckState = CheckState.Checked Then
				ShpBtm.BackColor = Color.Green
			Else
				ShpBtm.BackColor = Color.LightGreen
			End If
			If FormData.chkLf.CheckState = CheckState.Checked Then
				ShpLf.BackColor = Color.Green
			Else
				ShpLf.BackColor = Color.LightGreen
			End If
			If FormData.chkRt.CheckState = CheckState.Checked Then
				ShpRt.BackColor = Color.Green
			Else
				ShpRt.BackColor = Color.LightGreen
			End If
			' Set before InitialData because InitialData selects default types, which fill the
			' size lists and select a size; those list handlers would return early while m_Loaded
			' is False.
			m_Loaded = True
			If m_RunOnce = True Then
				' The three combination boxes are cleared before defaults are chosen, so selecting
				' each region's default type does not copy one region's choice to the others
				' through SetListType or SetList.
				chkMultipleSize.Checked = False
				chkMultipleSpacing.Checked = False
				chkCombReinf.Checked = False
				InitialData()
				' With ReadData set, the defaults just computed are overwritten by the values that
				' were read; ReloadReadData clears ReadData when it finishes.
				If ReadData = True Then ReloadReadData()
				m_RunOnce = False
			End If
			' Runs on every load. For a cantilever slab all three combination options are forced
			' on and locked; otherwise they are unlocked and keep their checked state. Checking
			' chkCombReinf raises both of its change handlers, and the explicit settings that
			' follow override what those handlers set on chkMultipleSize and chkMultipleSpacing.
			If FormData.rbCantSlab.Checked Then
				chkCombReinf.Checked = True
				chkCombReinf.Enabled = False
				chkMultipleSize.Checked = True
				chkMultipleSize.Enabled = False
				chkMultipleSpacing.Checked = True
				chkMultipleSpacing.Enabled = False
			Else
				chkCombReinf.Enabled = True
				chkMultipleSize.Enabled = True
				chkMultipleSpacing.Enabled = True
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "frmBar_Load")
			MsgBox("Error: " & ex.Message, , "frmBar_Load")
		End Try
	End Sub
	''' <summary>
	''' Refills a type combo with the two bar types and, outside demo builds, four mesh types, so
	''' index 0 is always Mild Steel and index 1 High Yield Steel. With DefaultValue True it selects
	''' index 0, which raises the combo's SelectedIndexChanged handler whenever the index actually
	''' changes.
	''' </summary>
	Private Sub AddTypeReinf(ByRef C As System.Windows.Forms.ComboBox, ByVal DefaultValue As Boolean)
		Try
			C.Items.Clear()
			C.Items.Add("Mild Steel")
			C.Items.Add("High Yield Steel")
			If AppType <> ProgType.Demo Then
				C.Items.Add("Sqr Mesh")
				C.Items.Add("Rect Mesh")
				C.Items.Add("Long Mesh")
				C.Items.Add("Small Sqr Mesh")
			End If
			If DefaultValue = True Then C.SelectedIndex = 0
		Catch ex As Exception
			calc.ProgramError(ex.Message , "AddTypeReinf")
			MsgBox("Error: " & ex.Message, , "AddTypeReinf")
		End Try
	End Sub
	
	''' <summary>
	''' Recomputes the left support when a size is picked. BarAssign and SingleEffecDepth update
	''' MLf. AddNormalBarSpacing then suggests spacings from MLf.EffD for main bars and from EffD
	''' minus RSize for secondary bars. SingleMomentArea refreshes Asreq for the label.
	''' </summary>
	Private Sub lstLeftSup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLeftSup.SelectedIndexChanged
		Try
			If m_Loaded = True Then
				' A missing selection, as right after the list is cleared, compares equal to the
				' empty string and skips the calculation, but the multiple-size copy below still
				' runs.
				If lstLeftSup.SelectedItem <> "" Then
					BarAssign()
					SingleEffecDepth("LEFT", MLf)
					AddNormalBarSpacing(cmbLeftType, cmbLeftSpcMain, cmbLeftSpcSec, MLf.EffD, MLf.EffD - MLf.RSize)
					SingleMomentArea(MLf, "Left Support")
					' Format "##00" rounds Asreq to a whole number with at least two digits: 452.6
					' shows as 453 and 7 shows as 07.
					lblLfA.Text = "Asreq=" & VB.Format(MLf.Asreq, "##00") & "mm²"
					lblLfA.Refresh()
				End If
				' With multiple size on, SetList copies this selection to the other four lists,
				' whose own handlers then recompute their regions.
				If chkMultipleSize.CheckState = CheckState.Checked Then
					SetList(lstLeftSup)
				End If
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "lstLeftSup_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "lstLeftSup_SelectedIndexChanged")
		End Try
	End Sub
	
	''' <summary>
	''' Same sequence as the left support handler, applied to MRt and the right-side controls.
	''' </summary>
	Private Sub lstRightSup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstRightSup.SelectedIndexChanged
		Try
			If m_Loaded = True Then
				If lstRightSup.SelectedItem <> "" Then
					BarAssign()
					SingleEffecDepth("RIGHT", MRt)
					AddNormalBarSpacing(cmbRightType, cmbRtSpcMain, cmbRtSpcSec, MRt.EffD, MRt.EffD - MRt.RSize)
					SingleMomentArea(MRt, "Right Support")
					lblRtA.Text = "Asreq=" & VB.Format(MRt.Asreq, "##00") & "mm²"
					lblRtA.Refresh()
				End If
				If chkMultipleSize.CheckState = CheckState.Checked Then
					SetList(lstRightSup)
				End If
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "lstRightSup_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "lstRightSup_SelectedIndexChanged")
		End Try
	End Sub
	
	''' <summary>
	''' Same sequence as the left support handler, applied to MTp and the top controls.
	''' </summary>
	Private Sub lstTopSup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTopSup.SelectedIndexChanged
		Try
			If m_Loaded = True Then
				If lstTopSup.SelectedItem <> "" Then
					BarAssign()
					SingleEffecDepth("TOP", MTp)
					AddNormalBarSpacing(cmbTopType, cmbTpSpcMain, cmbTpSpcSec, MTp.EffD, MTp.EffD - MTp.RSize)
					SingleMomentArea(MTp, "Top Support")
					lblTpA.Text = "Asreq=" & VB.Format(MTp.Asreq, "##00") & "mm²"
					lblTpA.Refresh()
				End If
				
				If chkMultipleSize.CheckState = CheckState.Checked Then
					SetList(lstTopSup)
				End If
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "lstTopSup_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "lstTopSup_SelectedIndexChanged")
		End Try
	End Sub
	
	''' <summary>
	''' Same sequence as the left support handler, applied to MBtm and the bottom controls.
	''' </summary>
	Private Sub lstBottomSup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBottomSup.SelectedIndexChanged
		Try
			If m_Loaded = True Then
				If lstBottomSup.SelectedItem <> "" Then
					BarAssign()
					SingleEffecDepth("BOTTOM", MBtm)
					AddNormalBarSpacing(cmbBottomType, cmbBtmSpcMain, cmbBtmSpcSec, MBtm.EffD, MBtm.EffD - MBtm.RSize)
					SingleMomentArea(MBtm, "Bottom Support")
					lblBtmA.Text = "Asreq=" & VB.Format(MBtm.Asreq, "##00") & "mm²"
					lblBtmA.Refresh()
				End If
				
				If chkMultipleSize.CheckState = CheckState.Checked Then
					SetList(lstBottomSup)
				End If
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "lstBottomSup_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "lstBottomSup_SelectedIndexChanged")
		End Try
	End Sub
	
	''' <summary>
	''' Mid span variant: the secondary spacing is suggested from MMdY.EffD rather than from EffD
	''' minus bar size. Only MMdX goes through SingleEffecDepth and SingleMomentArea, and the label
	''' reports the Asreq of both MMdX and MMdY.
	''' </summary>
	Private Sub lstMidSpan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMidSpan.SelectedIndexChanged
		Try
			If m_Loaded = True Then
				If lstMidSpan.SelectedItem <> "" Then
					BarAssign()
					SingleEffecDepth("MID", MMdX)
					AddNormalBarSpacing(cmbMidType, cmbMidSpcMain, cmbMidSpcSec, MMdX.EffD, MMdY.EffD)
					SingleMomentArea(MMdX, "Mid Span")
					lblMdXA.Text = "Asreq X:" & VB.Format(MMdX.Asreq, "##00") & "mm² Y:" & VB.Format(MMdY.Asreq, "##00") & "mm²"
					lblMdXA.Refresh()
				End If
				
				If chkMultipleSize.CheckState = CheckState.Checked Then
					SetList(lstMidSpan)
				End If
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "lstMidSpan_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "lstMidSpan_SelectedIndexChanged")
		End Try
	End Sub
	
	''' <summary>
	''' Suggests main and secondary spacings for bar types from MaxSlabSpacing of the two depths and
	''' leaves mesh types alone. For mild steel each limit goes through calc.RoundUpWithInterval
	''' with interval 25, and the first list item equal to the result is selected; if none matches,
	''' the selection stays as it was. For high yield steel the unrounded limit is written as text,
	''' and Str puts a leading space before a positive number, so depth 100 shows " 300".
	''' </summary>
	Private Sub AddNormalBarSpacing(ByRef C As System.Windows.Forms.ComboBox ,ByRef utama As System.Windows.Forms.ComboBox,ByRef sek As System.Windows.Forms.ComboBox,ByRef EffDX As Single,ByRef EffDY As Single)
		Dim i As Integer
		Dim SpacingX As Single
		Dim SpacingY As Single
		Try
			If C.SelectedItem <> "" Then
				If C.SelectedItem = "Mild Steel" Then
					SpacingX = calc.RoundUpWithInterval( MaxSlabSpacing(EffDX), 25)
					SpacingY = calc.RoundUpWithInterval(MaxSlabSpacing(EffDY), 25)
					For i = 0 To utama.Items.Count - 1
						If calc.NCSng(utama.Items.Item(i)) = SpacingX Then
							utama.SelectedIndex = i
							Exit For
						End If
					Next i
					For i = 0 To sek.Items.Count - 1
						If calc.NCSng(sek.Items.Item(i)) = SpacingY Then
							sek.SelectedIndex = i
							Exit For
						End If
					Next i
				ElseIf C.SelectedItem = "High Yield Steel" Then
					utama.Text = Str(MaxSlabSpacing(EffDX))
					sek.Text = Str(MaxSlabSpacing(EffDY))
				End If
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "AddNormalBarSpacing")
			MsgBox("Error: " & ex.Message, , "AddNormalBarSpacing")
		End Try
	End Sub
	
	''' <summary>
	''' Highlights the label of the region being edited in yellow and resets the other labels to the
	''' form colour. The mid span is marked by shpMid, which goes back to GreenYellow when a support
	''' has focus.
	''' </summary>
	Private Sub cmbTopType_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTopType.GotFocus
		lblLf.BackColor = Me.BackColor
		lblRt.BackColor = Me.BackColor
		lblTp.BackColor = Color.Yellow
		lblBtm.BackColor = Me.BackColor
		shpMid.BackColor = Color.GreenYellow
	End Sub
	
	''' <summary>
	''' Handles a new top-support type. Normally it takes fy from the matching combo on
	''' ModSlab.FormReinf, applies BarType to MTp, resets RSize to DefaultDiameter and recomputes
	''' Asreq. While ReadData is set it only records the index through SetListType and shows the
	''' Asreq already in MTp. Either way it then rebuilds the size list and writes default spacings.
	''' </summary>
	Private Sub cmbTopType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTopType.SelectedIndexChanged
		Try
			' With combined reinforcement on, the chosen type index is copied to all five type
			' combos, which re-enters these handlers for the other regions.
			If chkCombReinf.CheckState = CheckState.Checked Then
				SetListType(cmbTopType)
			End If
			If ReadData = False Then
				MTp.fy = SteelStrength((ModSlab.FormReinf.cmbTopType))
				BarType(cmbTopType, MTp)
			Else
				' In read mode this call stores the current index as the remembered one, so
				' nothing is copied to the other regions.
				SetListType(cmbTopType)
			End If
			If cmbTopType.SelectedItem <> "" Then
				If ReadData = False Then
					MTp.RSize = DefaultDiameter(cmbTopType)
					SingleMomentArea(MTp, "Top Support")
				End If
				lblTpA.Text = "Asreq=" & VB.Format(MTp.Asreq, "##00") & "mm²"
				lblTpA.Refresh()
			End If
			' Clearing the list means sizes of the old type cannot stay selectable. AddBarSize
			' then refills it and selects a default, which raises the size list handler.
			lstTopSup.Items.Clear()
			
			AddBarSize(cmbTopType, lstTopSup, cmbTpSpcMain, cmbTpSpcSec)
			' AddDefaultSpacing runs last, so its text replaces any spacing the size list handler
			' has just chosen.
			AddDefaultSpacing(cmbTopType, cmbTpSpcMain, cmbTpSpcSec, MTp)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbTopType_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbTopType_SelectedIndexChanged")
		End Try
	End Sub
	''' <summary>
	''' Same highlighting as the top combo, marking the left support.
	''' </summary>
	Private Sub cmbLeftType_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLeftType.GotFocus
		lblLf.BackColor = Color.Yellow
		lblRt.BackColor = Me.BackColor
		lblTp.BackColor = Me.BackColor
		lblBtm.BackColor = Me.BackColor
		shpMid.BackColor = Color.GreenYellow
	End Sub
	
	''' <summary>
	''' Same flow as cmbTopType_SelectedIndexChanged, for the left support and MLf.
	''' </summary>
	Private Sub cmbLeftType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLeftType.SelectedIndexChanged
		Try
			If chkCombReinf.CheckState = CheckState.Checked Then
				SetListType(cmbLeftType)
			End If
			If ReadData = False Then
				MLf.fy = SteelStrength((ModSlab.FormReinf.cmbLeftType))
				BarType(cmbLeftType, MLf)
			Else
				SetListType(cmbLeftType)
			End If
			If cmbLeftType.SelectedItem <> "" Then
				If ReadData = False Then
					MLf.RSize = DefaultDiameter(cmbLeftType)
					SingleMomentArea(MLf, "Left Support")
				End If
				lblLfA.Text = "Asreq=" & VB.Format(MLf.Asreq, "##00") & "mm²"
				lblLfA.Refresh()
			End If
			lstLeftSup.Items.Clear()
			
			AddBarSize(cmbLeftType, lstLeftSup, cmbLeftSpcMain, cmbLeftSpcSec)
			AddDefaultSpacing(cmbLeftType, cmbLeftSpcMain, cmbLeftSpcSec, MLf)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbLeftType_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbLeftType_SelectedIndexChanged")
		End Try
	End Sub
	''' <summary>
	''' Same highlighting as the top combo, marking the right support.
	''' </summary>
	Private Sub cmbRightType_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRightType.GotFocus
		lblLf.BackColor = Me.BackColor
		lblRt.BackColor = Color.Yellow
		lblTp.BackColor = Me.BackColor
		lblBtm.BackColor = Me.BackColor
		shpMid.BackColor = Color.GreenYellow
	End Sub
	
	''' <summary>
	''' Same flow as cmbTopType_SelectedIndexChanged, for the right support and MRt.
	''' </summary>
	Private Sub cmbRightType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRightType.SelectedIndexChanged
		Try
			If chkCombReinf.CheckState = CheckState.Checked Then
				SetListType(cmbRightType)
			End If
			If ReadData = False Then
				MRt.fy = SteelStrength((ModSlab.FormReinf.cmbRightType))
				BarType(cmbRightType, MRt)
			Else
				SetListType(cmbRightType)
			End If
			If cmbRightType.SelectedItem <> "" Then
				If ReadData = False Then
					MRt.RSize = DefaultDiameter(cmbRightType)
					SingleMomentArea(MRt, "Right Support")
				End If
				lblRtA.Text = "Asreq=" & VB.Format(MRt.Asreq, "##00") & "mm²"
				lblRtA.Refresh()
			End If
			lstRightSup.Items.Clear()
			
			AddBarSize(cmbRightType, lstRightSup, cmbRtSpcMain, cmbRtSpcSec)
			AddDefaultSpacing(cmbRightType, cmbRtSpcMain, cmbRtSpcSec, MRt)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbRightType_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbRightType_SelectedIndexChanged")
		End Try
	End Sub
	
	''' <summary>
	''' Same highlighting as the top combo, marking the bottom support.
	''' </summary>
	Private Sub cmbBottomType_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBottomType.GotFocus
		lblLf.BackColor = Me.BackColor
		lblRt.BackColor = Me.BackColor
		lblTp.BackColor = Me.BackColor
		lblBtm.BackColor = Color.Yellow
		shpMid.BackColor = Color.GreenYellow
	End Sub
	
	''' <summary>
	''' Same flow as cmbTopType_SelectedIndexChanged, for the bottom support and MBtm.
	''' </summary>
	Private Sub cmbBottomType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBottomType.SelectedIndexChanged
		Try
			If chkCombReinf.CheckState = CheckState.Checked Then
				SetListType(cmbBottomType)
			End If
			If ReadData = False Then
				MBtm.fy = SteelStrength((ModSlab.FormReinf.cmbBottomType))
				BarType(cmbBottomType, MBtm)
			Else
				SetListType(cmbBottomType)
			End If
			If cmbBottomType.SelectedItem <> "" Then
				If ReadData = False Then
					MBtm.RSize = DefaultDiameter(cmbBottomType)
					SingleMomentArea(MBtm, "Bottom Support")
				End If
				lblBtmA.Text = "Asreq=" & VB.Format(MBtm.Asreq, "##00") & "mm²"
				lblBtmA.Refresh()
			End If
			lstBottomSup.Items.Clear()
			
			AddBarSize(cmbBottomType, lstBottomSup, cmbBtmSpcMain, cmbBtmSpcSec)
			AddDefaultSpacing(cmbBottomType, cmbBtmSpcMain, cmbBtmSpcSec, MBtm)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbBottomType_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbBottomType_SelectedIndexChanged")
		End Try
	End Sub
	
	''' <summary>
	''' Mid span focus turns shpMid yellow, and all four support labels go back to the form colour.
	''' </summary>
	Private Sub cmbMidType_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMidType.GotFocus
		lblLf.BackColor = Me.BackColor
		lblRt.BackColor = Me.BackColor
		lblTp.BackColor = Me.BackColor
		lblBtm.BackColor = Me.BackColor
		shpMid.BackColor = Color.Yellow
	End Sub
	
	Private Sub cmbMidType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMidType.SelectedIndexChanged
		Try
			If chkCombReinf.CheckState = CheckState.Checked Then
				SetListType(cmbMidType)
			End If
			' Both mid span records take fy and BarType from the one mid type combo, MMdY before
			' MMdX.
			If ReadData = False Then
				MMdX.fy = SteelStrength((ModSlab.FormReinf.cmbMidType))
				MMdY.fy = SteelStrength((ModSlab.FormReinf.cmbMidType))
				BarType(cmbMidType, MMdY)
				BarType(cmbMidType, MMdX)
			Else
				SetListType(cmbMidType)
			End If
			If cmbMidType.SelectedItem <> "" Then
				If ReadData = False Then
					MMdX.RSize = DefaultDiameter(cmbMidType)
					MMdY.RSize = DefaultDiameter(cmbMidType)
					' Both records get the default diameter, but only MMdX is passed to
					' SingleMomentArea; the label still reports both.
					SingleMomentArea(MMdX, "Mid Span")
				End If
				lblMdXA.Text = "Asreq X:" & VB.Format(MMdX.Asreq, "##00") & "mm² Y:" & VB.Format(MMdY.Asreq, "##00") & "mm²"
				lblMdXA.Refresh()
			End If
			lstMidSpan.Items.Clear()
			
			AddBarSize(cmbMidType, lstMidSpan, cmbMidSpcMain, cmbMidSpcSec)
			AddDefaultSpacing(cmbMidType, cmbMidSpcMain, cmbMidSpcSec, MMdX)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbMidType_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbMidType_SelectedIndexChanged")
		End Try
	End Sub
	''' <summary>
	''' Fills a spacing combo with every multiple of 25 from 25 to 300 that it does not already
	''' hold, at most twelve entries. Later calls add nothing new, so repeated type changes do not
	''' duplicate entries. The values are added as numbers, and any text already in the box is left
	''' as it is.
	''' </summary>
	Public Sub AddSpacing(ByRef C As System.Windows.Forms.ComboBox)
		Dim K As Integer
		Dim SpacingExist As Boolean
		Dim SpClass As Short
		Try
			SpClass = 25
			Do
				' If user has input a spacing that interval of 25mm then that interval will not be available from the list
				SpacingExist = False
				For K = 0 To C.Items.Count - 1
					If calc.NCSng(C.Items.Item(K)) = SpClass Then
						SpacingExist = True
						Exit For
					End If
				Next K
				If SpacingExist = False Then C.Items.Add(SpClass)
				' The loop test comes after the increment, so 300 is still added and the loop
				' stops when SpClass reaches 325.
				SpClass = SpClass + 25
			Loop While SpClass <= 300
		Catch ex As Exception
			calc.ProgramError(ex.Message , "AddSpacing")
			MsgBox("Error: " & ex.Message, , "AddSpacing")
		End Try
	End Sub
	
	''' <summary>
	''' Refills the size list d for the type chosen in C and sets which spacing and combination
	''' controls are usable. Bar types list R or T sizes (a single size in demo builds), select the
	''' first, enable both spacing combos and fill them through AddSpacing. Mesh types list fixed
	''' sheet designations with their areas, disable both spacing combos (AddDefaultSpacing writes
	''' fixed spacings for them) and switch off multiple spacing.
	''' </summary>
	Private Sub AddBarSize(ByRef C As System.Windows.Forms.ComboBox,ByRef d As System.Windows.Forms.ListBox,ByRef MainBar As System.Windows.Forms.ComboBox,ByRef SecBar As System.Windows.Forms.ComboBox)
		Try
			If C.SelectedItem <> "" Then
				If C.SelectedItem = "Mild Steel" Then
					d.Items.Clear()
					If AppType <> ProgType.Demo Then
						d.Items.Add("R10")
						d.Items.Add("R12")
						d.Items.Add("R16")
						d.Items.Add("R20")
						d.Items.Add("R25")
						d.Items.Add("R32")
					Else
						d.Items.Add("R8")
					End If
					' Setting SelectedIndex raises the list's SelectedIndexChanged handler, which
					' recalculates the region once m_Loaded is True.
					d.SelectedIndex = 0
					MainBar.Enabled = True
					SecBar.Enabled = True
					AddSpacing(MainBar)
					AddSpacing(SecBar)
					' Re-enables the three combination boxes only when combined reinforcement is
					' already on and the slab is not a cantilever, undoing what an earlier mesh
					' choice disabled.
					If chkCombReinf.CheckState = CheckState.Checked And Not FormData.rbCantSlab.Checked Then
						chkCombReinf.Enabled = True
						chkMultipleSize.Enabled = True
						chkMultipleSpacing.Enabled = True
					End If
				ElseIf C.SelectedItem = "High Yield Steel" Then
					d.Items.Clear()
					If AppType <> ProgType.Demo Then
						d.Items.Add("T10")
						d.Items.Add("T12")
						d.Items.Add("T16")
						d.Items.Add("T20")
						d.Items.Add("T25")
						d.Items.Add("T32")
					Else
						d.Items.Add("T8")
					End If
					d.SelectedIndex = 0
					MainBar.Enabled = True
					SecBar.Enabled = True
					AddSpacing(MainBar)
					AddSpacing(SecBar)
					If chkCombReinf.CheckState = CheckState.Checked And Not FormData.rbCantSlab.Checked Then
						chkCombReinf.Enabled = True
						chkMultipleSize.Enabled = True
						chkMultipleSpacing.Enabled = True
					End If
				ElseIf C.SelectedItem = "Sqr Mesh" Then
					d.Items.Clear()
					d.Items.Add("A4  (63mm²)")
					d.Items.Add("A5  (98mm²)")
					d.Items.Add("A6  (142mm²)")
					d.Items.Add("A6.5(166mm²)")
					d.Items.Add("A7  (193mm²)")
					d.Items.Add("A8  (252mm²)")
					d.Items.Add("A9  (318mm²)")
					d.Items.Add("A10 (393mm²)")
					' Square mesh starts at index 4, its fifth entry; the other lists start at
					' their first entry.
					d.SelectedIndex = 4
					MainBar.Enabled = False
					SecBar.Enabled = False
					' Multiple size stays usable only while combined reinforcement is on. Multiple
					' spacing is always unticked and locked for mesh.
					If chkCombReinf.CheckState = CheckState.Unchecked Then
						chkMultipleSize.Enabled = False
					End If
					chkMultipleSpacing.Enabled = False
					chkMultipleSpacing.CheckState = CheckState.Unchecked
				ElseIf C.SelectedItem = "Rect Mesh" Then
					d.Items.Clear()
					d.Items.Add("B5  (196/193mm²)")
					d.Items.Add("B6  (283/193mm²)")
					d.Items.Add("B7  (385/193mm²)")
					d.Items.Add("B8  (503/252mm²)")
					d.Items.Add("B9  (636/252mm²)")
					d.Items.Add("B10 (785/252mm²)")
					d.Items.Add("B12 (1131/252mm²)")
					d.SelectedIndex = 0
					MainBar.Enabled = False
					SecBar.Enabled = False
					If chkCombReinf.CheckState = CheckState.Unchecked Then
						chkMultipleSize.Enabled = False
					End If
					chkMultipleSpacing.Enabled = False
					chkMultipleSpacing.CheckState = CheckState.Unchecked
				ElseIf C.SelectedItem = "Long Mesh" Then
					d.Items.Clear()
					d.Items.Add("C5  (196/49mm²)")
					d.Items.Add("C6  (283/49mm²)")
					d.Items.Add("C7  (385/49mm²)")
					d.Items.Add("C8  (503/49mm²)")
					d.Items.Add("C9  (636/71mm²)")
					d.Items.Add("C10 (785/71mm²)")
					d.SelectedIndex = 0
					MainBar.Enabled = False
					SecBar.Enabled = False
					If chkCombReinf.CheckState = CheckState.Unchecked Then
						chkMultipleSize.Enabled = False
					End If
					chkMultipleSpacing.Enabled = False
					chkMultipleSpacing.CheckState = CheckState.Unchecked
				ElseIf C.SelectedItem = "Small Sqr Mesh" Then
					d.Items.Clear()
					d.Items.Add("DA4  (126mm²)")
					d.Items.Add("DA5  (196mm²)")
					d.Items.Add("DA6  (283mm²)")
					d.Items.Add("DA7  (385mm²)")
					d.Items.Add("DA8  (503mm²)")
					d.Items.Add("DA9  (636mm²)")
					d.Items.Add("DA10 (785mm²)")
					d.SelectedIndex = 0
					MainBar.Enabled = False
					SecBar.Enabled = False
					If chkCombReinf.CheckState = CheckState.Unchecked Then
						chkMultipleSize.Enabled = False
					End If
					chkMultipleSpacing.Enabled = False
					chkMultipleSpacing.CheckState = CheckState.Unchecked
				End If
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "AddBarSize")
			MsgBox("Error: " & ex.Message, , "AddBarSize")
		End Try
	End Sub
	''' <summary>
	''' Writes starting spacings for region Mem. Bar types get MaxSlabSpacing of Mem.EffD for main
	''' and of EffD minus RSize for secondary: EffD 100 and RSize 10 give " 300" and " 270", with
	''' the leading space from Str. Mesh types get fixed spacings, after a warning when
	''' MaxSlabSpacing(Mem.EffD) is below that mesh's threshold. The warning does not stop the
	''' values being written.
	''' </summary>
	Private Sub AddDefaultSpacing(ByRef C As System.Windows.Forms.ComboBox, ByRef utama As System.Windows.Forms.ComboBox, ByRef sek As System.Windows.Forms.ComboBox, ByRef Mem As Support)
		Try
			If C.SelectedItem <> "" Then
				If C.SelectedItem = "Mild Steel" Then
					utama.Text = Str(MaxSlabSpacing(Mem.EffD))
					sek.Text = Str(MaxSlabSpacing(Mem.EffD - Mem.RSize))
				ElseIf C.SelectedItem = "High Yield Steel" Then
					utama.Text = Str(MaxSlabSpacing(Mem.EffD))
					sek.Text = Str(MaxSlabSpacing(Mem.EffD - Mem.RSize))
				ElseIf C.SelectedItem = "Sqr Mesh" Then
					If MaxSlabSpacing(Mem.EffD) < 200 Then
						MsgBox("Maximum spacing fail" & Chr(13) & "Type reinforcement selected not recommended" & Chr(13) & "Please changed thickness or type of reinforcement")
					End If
					utama.Text = "200"
					sek.Text = "200"
				ElseIf C.SelectedItem = "Rect Mesh" Then
					If MaxSlabSpacing(Mem.EffD) < 200 Then
						MsgBox("Maximum spacing fail" & Chr(13) & "Type reinforcement selected not recommended" & Chr(13) & "Please changed thickness or type of reinforcement")
					End If
					utama.Text = "100"
					sek.Text = "200"
				ElseIf C.SelectedItem = "Long Mesh" Then
					' Long mesh uses a threshold of 400: EffD 120 gives 360, which triggers the
					' warning.
					If MaxSlabSpacing(Mem.EffD) < 400 Then
						MsgBox("Maximum spacing fail" & Chr(13) & "Type reinforcement selected not recommended" & Chr(13) & "Please changed thickness or type of reinforcement")
					End If
					utama.Text = "100"
					sek.Text = "400"
				ElseIf C.SelectedItem = "Small Sqr Mesh" Then
					If MaxSlabSpacing(Mem.EffD) < 100 Then
						MsgBox("Maximum spacing fail" & Chr(13) & "Type reinforcement selected not recommended" & Chr(13) & "Please changed thickness or type of reinforcement")
					End If
					utama.Text = "100"
					sek.Text = "100"
				End If
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "AddDefaultSpacing")
			MsgBox("Error: " & ex.Message, , "AddDefaultSpacing")
		End Try
	End Sub
	
	''' <summary>
	''' Returns the smaller of three times the depth and 750: depth 120 gives 360, and depth 300
	''' gives 900, which is capped at 750. Depth exactly 250 reaches 750 through the Else branch.
	''' Zero or negative depths pass through as 0 or a negative value.
	''' </summary>
	Function MaxSlabSpacing(ByRef d As Single) As Single
		Try
			If 3 * d < 750 Then
				MaxSlabSpacing = 3 * d
			Else
				MaxSlabSpacing = 750
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "MaxSlabSpacing")
			MsgBox("Error: " & ex.Message, , "MaxSlabSpacing")
		End Try
	End Function
	
	''' <summary>
	''' Copies C's type index to all five type combos. TypeExtSup is a Static local, kept between
	''' calls and shared by all five callers, holding the last index copied. Each assignment raises
	''' that combo's handler, which calls back here; the comparison ends the cascade once the boxes
	''' agree. It starts at 0, so a first call with index 0 copies nothing.
	''' </summary>
	Private Sub SetListType(ByRef C As System.Windows.Forms.ComboBox)
		Static TypeExtSup As Short
		Try
			' In read mode the remembered index is made equal to the current one, so the
			' comparison fails and each region keeps the type that was read.
			If ReadData = True Then TypeExtSup = C.SelectedIndex
			Dim SelIndex As Short = C.SelectedIndex
			If SelIndex <> TypeExtSup Then
				cmbLeftType.SelectedIndex = SelIndex
				cmbRightType.SelectedIndex = SelIndex
				cmbTopType.SelectedIndex = SelIndex
				cmbBottomType.SelectedIndex = SelIndex
				cmbMidType.SelectedIndex = SelIndex
				TypeExtSup = SelIndex
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "SetListType")
			MsgBox("Error: " & ex.Message, , "SetListType")
		End Try
	End Sub
	''' <summary>
	''' Sets the ten spacing texts to 200, then selects Mild Steel in each type combo. Those
	''' handlers fill the sizes and overwrite the spacings with computed ones. Outside read mode fy
	''' comes from the type combos and MMdY.RSize passes through CheckYDirectSize. MomentArea runs
	''' in both modes.
	''' </summary>
	Public Sub InitialData()
		Try
			lblTypePanel.Text = M.TypeOfPanel
			' This is the parameterless AddSpacing overload, which writes text; it is not the
			' list-filling AddSpacing(C).
			AddSpacing()
			AddTypeReinf(cmbLeftType, True)
			AddTypeReinf(cmbRightType, True)
			AddTypeReinf(cmbTopType, True)
			AddTypeReinf(cmbBottomType, True)
			AddTypeReinf(cmbMidType, True)
			If ReadData = False Then
				MTp.fy = SteelStrength((cmbTopType))
				MBtm.fy = SteelStrength((cmbBottomType))
				MLf.fy = SteelStrength((cmbLeftType))
				MRt.fy = SteelStrength((cmbRightType))
				MMdX.fy = SteelStrength((cmbMidType))
				MMdY.fy = SteelStrength((cmbMidType))
				MMdY.RSize = CheckYDirectSize((cmbMidType), MMdY.RSize)
			End If
			MomentArea()
		Catch ex As Exception
			calc.ProgramError(ex.Message , "InitialData")
			MsgBox("Error: " & ex.Message, , "InitialData")
		End Try
	End Sub
	
	''' <summary>
	''' Writes 200 into the text of all ten spacing combos without adding list items. Later
	''' AddDefaultSpacing calls replace these values.
	''' </summary>
	Public Sub AddSpacing()
		Try
			cmbLeftSpcMain.Text = "200"
			cmbRtSpcMain.Text = "200"
			cmbTpSpcMain.Text = "200"
			cmbBtmSpcMain.Text = "200"
			cmbMidSpcMain.Text = "200"
			
			cmbLeftSpcSec.Text = "200"
			cmbRtSpcSec.Text = "200"
			cmbTpSpcSec.Text = "200"
			cmbBtmSpcSec.Text = "200"
			cmbMidSpcSec.Text = "200"
		Catch ex As Exception
			calc.ProgramError(ex.Message , "AddSpacing")
			MsgBox("Error: " & ex.Message, , "AddSpacing")
		End Try
	End Sub
	''' <summary>
	''' Copies the selected size text to all five size lists. TypeListSup is a Static local that
	''' keeps the last text copied across calls from all five lists, so the callbacks raised by
	''' these assignments stop once the value has been handled.
	''' </summary>
	Private Sub SetList(ByRef C As System.Windows.Forms.ListBox)
		Static TypeListSup As String
		Try
			Dim StrList As String = C.SelectedItem
			If StrList <> TypeListSup Then
				lstLeftSup.SelectedItem = StrList
				lstRightSup.SelectedItem = StrList
				lstTopSup.SelectedItem = StrList
				lstBottomSup.SelectedItem = StrList
				lstMidSpan.SelectedItem = StrList
				TypeListSup = StrList
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "SetList")
			MsgBox("Error: " & ex.Message, , "SetList")
		End Try
	End Sub
	Public Sub ReloadReadData()
		' This local M hides any outer M inside this method, so here M means only the saved
		' record.
		Dim M As Support
		Try
			' Assign bar name
			M = MLf
			ReturnBarNameFromBarType((cmbLeftType), MLf)
			MLf = M
			
			M = MRt
			ReturnBarNameFromBarType((cmbRightType), MRt)
			MRt = M
			
			M = MTp
			ReturnBarNameFromBarType((cmbTopType), MTp)
			MTp = M
			
			M = MBtm
			ReturnBarNameFromBarType((cmbBottomType), MBtm)
			MBtm = M
			
			M = MMdX
			ReturnBarNameFromBarType((cmbMidType), MMdX)
			MMdX = M
			' Assign bar diameter
			ReturnBarSize((lstLeftSup), cmbLeftSpcMain, cmbLeftSpcSec, MLf)
			ReturnBarSize((lstRightSup), cmbRtSpcMain, cmbRtSpcSec, MRt)
			ReturnBarSize((lstTopSup), (cmbTpSpcMain), (cmbTpSpcSec), MTp)
			ReturnBarSize((lstBottomSup), (cmbBtmSpcMain), (cmbBtmSpcSec), MBtm)
			ReturnBarSize((lstMidSpan), (cmbMidSpcMain), (cmbMidSpcSec), MMdX)
			cmbLeftSpcMain.Refresh()
			cmbRtSpcMain.Refresh()
			cmbMidSpcMain.Refresh()
			cmbTpSpcMain.Refresh()
			cmbBtmSpcMain.Refresh()
			cmbLeftSpcMain.Refresh()
			cmbRtSpcSec.Refresh()
			cmbMidSpcSec.Refresh()
			cmbTpSpcSec.Refresh()
			cmbBtmSpcSec.Refresh()
			' Assign bar spacing
			AddDefaultSpacing(cmbLeftType, cmbLeftSpcMain, cmbLeftSpcSec, MLf)
			AddDefaultSpacing(cmbRightType, cmbRtSpcMain, cmbRtSpcSec, MRt)
			AddDefaultSpacing(cmbTopType, cmbTpSpcMain, cmbTpSpcSec, MTp)
			AddDefaultSpacing(cmbBottomType, cmbBtmSpcMain, cmbBtmSpcSec, MBtm)
			AddDefaultSpacing(cmbMidType, cmbMidSpcMain, cmbMidSpcSec, MMdX)
			' Assign back value from read data because on slab application graphics the value are reset to default value at line above
			cmbTpSpcMain.Text = MTp.RSpcX
			cmbTpSpcSec.Text = MTp.RSpcY
			cmbBtmSpcMain.Text = MBtm.RSpcX
			cmbBtmSpcSec.Text = MBtm.RSpcY
			cmbLeftSpcMain.Text = MLf.RSpcX
			cmbLeftSpcSec.Text = MLf.RSpcY
			cmbRtSpcMain.Text = MRt.RSpcX
			cmbRtSpcSec.Text = MRt.RSpcY
			cmbMidSpcMain.Text = MMdX.RSpcX
			cmbMidSpcSec.Text = MMdX.RSpcY
			' need an adjustment for X & Y direct
			cmbMidSpcSec.Text = MMdY.RSpcX
			cmbMidSpcMain.Text = MMdY.RSpcY
			' Clearing ReadData returns the type handlers and SetListType to normal behaviour for
			' later events.
			ReadData = False
		Catch ex As Exception
			calc.ProgramError(ex.Message , "ReloadReadData")
			MsgBox("Error: " & ex.Message, , "ReloadReadData")
		End Try
	End Sub
	
	''' <summary>
	''' Turning combined reinforcement on enables multiple size and spacing and ticks multiple size,
	''' unless auto design is ticked, in which case only multiple size is disabled. Turning it off
	''' unticks and disables both. chkBar_CheckedChanged handles the same checkbox with the same
	''' code, so each toggle runs this logic twice with the same result.
	''' </summary>
	Private Sub chkCombReinf_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCombReinf.CheckStateChanged
		Try
			If chkCombReinf.Checked = True Then
				If chkAutoDesign.Checked = True Then
					chkMultipleSize.Enabled = False
				Else
					chkMultipleSize.Enabled = True
					chkMultipleSize.Checked = True
					chkMultipleSpacing.Enabled = True
				End If
			Else
				chkMultipleSize.Enabled = False
				chkMultipleSize.Checked = False
				chkMultipleSpacing.Enabled = False
				chkMultipleSpacing.Checked = False
			End If
		Catch ex As Exception
			calc.ProgramError(ex.Message , "chkCombReinf_CheckStateChanged")
			MsgBox("Error: " & ex.Message, , "chkCombReinf_CheckStateChanged")
		End Try
	End Sub
	
	''' <summary>
	''' With multiple spacing on, a new main spacing in any region is passed to SetSpacingMain,
	''' which writes it into all five main spacing combos.
	''' </summary>
	Private Sub cmbMidSpcMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMidSpcMain.SelectedIndexChanged
		Try
			If chkMultipleSpacing.Checked = True Then SetSpacingMain(cmbMidSpcMain)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbMidSpcMain_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbMidSpcMain_SelectedIndexChanged")
		End Try
	End Sub
	
	Private Sub cmbRtSpcMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRtSpcMain.SelectedIndexChanged
		Try
			If chkMultipleSpacing.Checked = True Then SetSpacingMain(cmbRtSpcMain)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbRtSpcMain_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbRtSpcMain_SelectedIndexChanged")
		End Try
	End Sub
	
	Private Sub cmbBtmSpcMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBtmSpcMain.SelectedIndexChanged
		Try
			If chkMultipleSpacing.Checked = True Then SetSpacingMain(cmbBtmSpcMain)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbBtmSpcMain_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbBtmSpcMain_SelectedIndexChanged")
		End Try
	End Sub
	
	Private Sub cmbLeftSpcMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLeftSpcMain.SelectedIndexChanged
		Try
			If chkMultipleSpacing.Checked = True Then SetSpacingMain(cmbLeftSpcMain)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbLeftSpcMain_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbLeftSpcMain_SelectedIndexChanged")
		End Try
	End Sub
	
	Private Sub cmbTpSpcMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTpSpcMain.SelectedIndexChanged
		Try
			If chkMultipleSpacing.Checked = True Then SetSpacingMain(cmbTpSpcMain)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbTpSpcMain_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbTpSpcMain_SelectedIndexChanged")
		End Try
	End Sub
	
	''' <summary>
	''' With multiple spacing on, a new secondary spacing in any region is passed to SetSpacingSec,
	''' which writes it into all five secondary spacing combos.
	''' </summary>
	Private Sub cmbMidSpcSec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMidSpcSec.SelectedIndexChanged
		Try
			If chkMultipleSpacing.Checked = True Then SetSpacingSec(cmbMidSpcSec)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbMidSpcSec_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbMidSpcSec_SelectedIndexChanged")
		End Try
	End Sub
	
	Private Sub cmbRtSpcSec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRtSpcSec.SelectedIndexChanged
		Try
			If chkMultipleSpacing.Checked = True Then SetSpacingSec(cmbRtSpcSec)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbRtSpcSec_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbRtSpcSec_SelectedIndexChanged")
		End Try
	End Sub
	
	Private Sub cmbBtmSpcSec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBtmSpcSec.SelectedIndexChanged
		Try
			If chkMultipleSpacing.Checked = True Then SetSpacingSec(cmbBtmSpcSec)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbBtmSpcSec_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbBtmSpcSec_SelectedIndexChanged")
		End Try
	End Sub
	
	Private Sub cmbLeftSpcSec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLeftSpcSec.SelectedIndexChanged
		Try
			If chkMultipleSpacing.Checked = True Then SetSpacingSec(cmbLeftSpcSec)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbLeftSpcSec_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbLeftSpcSec_SelectedIndexChanged")
		End Try
	End Sub
	
	Private Sub cmbTpSpcSec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTpSpcSec.SelectedIndexChanged
		Try
			If chkMultipleSpacing.Checked = True Then SetSpacingSec(cmbTpSpcSec)
		Catch ex As Exception
			calc.ProgramError(ex.Message , "cmbTpSpcSec_SelectedIndexChanged")
			MsgBox("Error: " & ex.Message, , "cmbTpSpcSec_SelectedIndexChanged")
		End Try
	End Sub
	''' <summary>
	''' Converts the selected item to Integer. If it differs from the Static TypeSpcX, which keeps
	''' the last value handled, it assigns that value as the selection of all five main combos. It
	''' then copies C's text into all five regardless, so every main spacing box ends up showing the
	''' same text, even a value that was typed rather than picked.
	''' </summary>
	Private Sub SetSpacingMain(ByVal C As System.Windows.Forms.ComboBox)
		Static TypeSpcX As Integer
		Try
			Dim SpcMain As Integer = C.SelectedItem
			If SpcMain <> TypeSpcX Then
				cmbLeftSpcMain.SelectedItem = SpcMain
				cmbRtSpcMain.SelectedItem = SpcMain
				cmbTpSpcMain.SelectedItem = SpcMain
				cmbBtmSpcMain.SelectedItem = SpcMain
				cmbMidSpcMain.SelectedItem = SpcMain
				TypeSpcX = SpcMain
			End If
			cmbLeftSpcMain.Text = C.Text
			cmbRtSpcMain.Text = C.Text
			cmbTpSpcMain.Text = C.Text
			cmbBtmSpcMain.Text = C.Text
			cmbMidSpcMain.Text = C.Text
		Catch ex As Exception
			calc.ProgramError(ex.Message , "SetSpacingMain")
			MsgBox("Error: " & ex.Message, , "SetSpacingMain")
		End Try
	End Sub
	''' <summary>
	''' Secondary-spacing counterpart of SetSpacingMain: TypeSpcY holds the last value handled, and
	''' C's text is copied into all five secondary combos.
	''' </summary>
	Private Sub SetSpacingSec(ByVal C As System.Windows.Forms.ComboBox)
		Static TypeSpcY As Integer
		Try
			Dim SpcSec As Integer = C.SelectedItem
			If SpcSec <> TypeSpcY Then
				cmbLeftSpcSec.SelectedItem = SpcSec
				cmbRtSpcSec.SelectedItem = SpcSec
				cmbTpSpcSec.SelectedItem = SpcSec
				cmbBtmSpcSec.SelectedItem = SpcSec
				cmbMidSpcSec.SelectedItem = SpcSec
				TypeSpcY = SpcSec
			End If
			cmbLeftSpcSec.Text = C.Text
			cmbRtSpcSec.Text = C.Text
			cmbTpSpcSec.Text = C.Text
			cmbBtmSpcSec.Text = C.Text
			cmbMidSpcSec.Text = C.Text
		Catch ex As Exception
			calc.ProgramError(ex.Message , "SetSpacingSec")
			MsgBox("Error: " & ex.Message, , "SetSpacingSec")
		End Try
	End Sub
	
	''' <summary>
	''' Clears the region highlighting, then rejects the first empty spacing box with a message and
	''' leaves the form open. Otherwise it sets fy on all six records, runs MomentArea and
	''' RRun2Form, clears ReadData and closes with DialogResult OK.
	''' </summary>
	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            lblLf.BackColor = Me.BackColor
            lblRt.BackColor = Me.BackColor
            lblTp.BackColor = Me.BackColor
            lblBtm.BackColor = Me.BackColor
            shpMid.BackColor = Color.GreenYellow
            If cmbLeftSpcMain.Text = "" Then
                MsgBox("Main left spacing not set.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If cmbRtSpcMain.Text = "" Then
                MsgBox("Main right spacing not set.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If cmbTpSpcMain.Text = "" Then
                MsgBox("Main top spacing not set.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If cmbBtmSpcMain.Text = "" Then
                MsgBox("Main bottom spacing not set.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If cmbMidSpcMain.Text = "" Then
                MsgBox("Main mid span spacing not set.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            If cmbLeftSpcSec.Text = "" Then
                MsgBox("Secondary left spacing not set.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If cmbRtSpcSec.Text = "" Then
                MsgBox("Secondary right spacing not set.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If cmbTpSpcSec.Text = "" Then
                MsgBox("Secondary top spacing not set.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If cmbBtmSpcSec.Text = "" Then
                MsgBox("Secondary bottom spacing not set.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If cmbMidSpcSec.Text = "" Then
                MsgBox("Secondary mid span spacing not set.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            m_Calc = True
            m_DrawGraphic = False
            MLf.fy = SteelStrength(cmbLeftType)
            MRt.fy = SteelStrength(cmbRightType)
            MTp.fy = SteelStrength(cmbTopType)
            MBtm.fy = SteelStrength(cmbBottomType)
            MMdX.fy = SteelStrength(cmbMidType)
            MMdY.fy = SteelStrength(cmbMidType)
            MomentArea()
            RRun2Form()
            m_NextBtn = True
            ReadData = False
            ' DialogResult is set before Close, so a caller using ShowDialog gets OK. An early
            ' Exit Sub or an exception leaves the form open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' Errors here are logged and shown under the name btnNext_Click.
            calc.ProgramError(ex.Message, "btnNext_Click")
            MsgBox("Error: " & ex.Message, , "btnNext_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Second handler on chkCombReinf, this time on CheckedChanged, with the same body as
    ''' chkCombReinf_CheckStateChanged; its errors are logged under that handler's name.
    ''' </summary>
    Private Sub chkBar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCombReinf.CheckedChanged
        Try
            If chkCombReinf.Checked = True Then
                If chkAutoDesign.Checked = True Then
                    chkMultipleSize.Enabled = False
                Else
                    chkMultipleSize.Enabled = True
                    chkMultipleSize.Checked = True
                    chkMultipleSpacing.Enabled = True
                End If
            Else
                chkMultipleSize.Enabled = False
                chkMultipleSize.Checked = False
                chkMultipleSpacing.Enabled = False
                chkMultipleSpacing.Checked = False
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "chkCombReinf_CheckStateChanged")
            MsgBox("Error: " & ex.Message, , "chkCombReinf_CheckStateChanged")
        End Try
    End Sub
End Class
