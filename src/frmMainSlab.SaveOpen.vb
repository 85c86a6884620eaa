' Prints single result rows for a print page, switches the view between calculation and graphic
' modes, and saves and opens slab files. The shared FileName field holds the current file path.
' LoadSave, mnuFileSaveAs_Click and QuerySaveOldStructure write through WriteSlabData and
' WriteUserSetting. LoadOpen reads through ReadUserSetting and ReadSlabData, then redraws.
' FileData holds a short list of recently saved names that UpdateFileData keeps at four entries at
' most. Option Strict Off lets numbers passed to DrawString and Integer coordinates take implicit
' conversions.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frmMainSlab
    Inherits System.Windows.Forms.Form
	
	'Private methods
	Private Sub PaintRowM(ByVal Location As String, ByRef M As Support, ByVal CurrentX As Integer, ByVal CurrentY As Integer, ByVal Drawfont As System.Drawing.Font, ByVal DrawBrush As System.Drawing.Brush, ByVal Gra As System.Drawing.Printing.PrintPageEventArgs)
		' Draws one moment row across the page. Each next column starts at the previous x plus the
		' measured width of a heading text ("Location", "ßs", "M", "fy", "Asreq", "Aspro") plus a
		' fixed pixel adjustment. CurrentX is passed ByVal, so the caller's value is unchanged,
		' and each Single width is converted back to Integer on assignment.
		Dim MyBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Red)
		
		Gra.Graphics.DrawString(Location, Drawfont, DrawBrush, CurrentX, CurrentY)
		Dim oSize As SizeF
		oSize = Gra.Graphics.MeasureString("Location", Drawfont)
		CurrentX = CurrentX + oSize.Width - 10
		Gra.Graphics.DrawString(Format(Math.Round(M.BetaM, 3), "0.000"), Drawfont, DrawBrush, CurrentX, CurrentY)
		oSize = Gra.Graphics.MeasureString("ßs", Drawfont)
		CurrentX = CurrentX + oSize.Width + 18
		Gra.Graphics.DrawString(Math.Round(M.M, 2), Drawfont, DrawBrush, CurrentX, CurrentY)
		oSize = Gra.Graphics.MeasureString("M", Drawfont)
		CurrentX = CurrentX + oSize.Width + 19
		Gra.Graphics.DrawString(M.fy, Drawfont, DrawBrush, CurrentX, CurrentY)
		oSize = Gra.Graphics.MeasureString("fy", Drawfont)
		CurrentX = CurrentX + oSize.Width + 18
		Gra.Graphics.DrawString(Math.Round(M.Asreq, 0), Drawfont, DrawBrush, CurrentX, CurrentY)
		oSize = Gra.Graphics.MeasureString("Asreq", Drawfont)
		CurrentX = CurrentX + oSize.Width + 5
		Gra.Graphics.DrawString(Math.Round(M.Aspro, 0), Drawfont, DrawBrush, CurrentX, CurrentY)
		oSize = Gra.Graphics.MeasureString("Aspro", Drawfont)
		CurrentX = CurrentX + oSize.Width - 4
		
		' The reinforcement text is drawn with the red brush when the required area exceeds the
		' provided area, and with the caller's brush otherwise. Both branches build the same
		' strings.
		If M.Asreq > M.Aspro Then
			If Location = "MdY" Then
				If M.ReinfType = "BRC B" Then
					' For an MdY row of type "BRC B", the size of the form's MMdX row comes first
					' and this row's size goes in brackets. For example, MMdX.RSize 5, M.RSize 7
					' and RSpcX 200 give "=>BRC B 5[7]-200". Str keeps a leading space for
					' positive numbers, which Trim removes inside the brackets.
					If MMdX.RSize = 5 Or MMdX.RSize = 6 Then
						Gra.Graphics.DrawString("=>" & Trim(M.ReinfType) & Str(MMdX.RSize) & "[" & Trim(Str(M.RSize)) & "]" & "-" & Format(M.RSpcX, "##0"), Drawfont, MyBrush, CurrentX, CurrentY)
					Else
						Gra.Graphics.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, MyBrush, CurrentX, CurrentY)
					End If
				Else
					Gra.Graphics.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, MyBrush, CurrentX, CurrentY)
				End If
			Else
				Gra.Graphics.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, MyBrush, CurrentX, CurrentY)
			End If
		Else
			If Location = "MdY" Then
				If M.ReinfType = "BRC B" Then
					If MMdX.RSize = 5 Or MMdX.RSize = 6 Then
						Gra.Graphics.DrawString("=>" & Trim(M.ReinfType) & Str(MMdX.RSize) & "[" & Trim(Str(M.RSize)) & "]" & "-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrush, CurrentX, CurrentY)
					Else
						Gra.Graphics.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrush, CurrentX, CurrentY)
					End If
				Else
					Gra.Graphics.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrush, CurrentX, CurrentY)
				End If
			Else
				Gra.Graphics.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrush, CurrentX, CurrentY)
			End If
		End If
		' The red brush is created on every call, so it is released here once the row is drawn.
		MyBrush.Dispose()
	End Sub
	
	Private Sub PaintRowSF(ByVal Location As String, ByRef M As Support, ByVal CurrentX As Integer, ByVal CurrentY As Integer, ByVal Drawfont As System.Drawing.Font, ByVal DrawBrush As System.Drawing.Brush, ByVal Gra As System.Drawing.Printing.PrintPageEventArgs)
		' Draws one shear row, using the same column-stepping scheme as PaintRowM with its own
		' heading widths and offsets.
		Dim MyBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Red)
		
		Gra.Graphics.DrawString(Location, Drawfont, DrawBrush, CurrentX, CurrentY)
		Dim oSize As SizeF
		oSize = Gra.Graphics.MeasureString("Location", Drawfont)
		CurrentX = CurrentX + oSize.Width - 7
		Gra.Graphics.DrawString(Format(Math.Round(M.BetaV, 3), "0.000"), Drawfont, DrawBrush, CurrentX, CurrentY)
		oSize = Gra.Graphics.MeasureString("ßv", Drawfont)
		CurrentX = CurrentX + oSize.Width + 20
		Gra.Graphics.DrawString(Math.Round(M.V, 2), Drawfont, DrawBrush, CurrentX, CurrentY)
		oSize = Gra.Graphics.MeasureString("V", Drawfont)
		CurrentX = CurrentX + oSize.Width + 24
		' V*1000/1000 equals V, so this prints V divided by the effective depth, rounded to 2
		' places.
		Gra.Graphics.DrawString(Math.Round(M.V * 1000 / 1000 / M.EffD, 2), Drawfont, DrawBrush, CurrentX, CurrentY)
		oSize = Gra.Graphics.MeasureString("v", Drawfont)
		CurrentX = CurrentX + oSize.Width + 22
		Gra.Graphics.DrawString(Math.Round(CDbl(M.vc), 3), Drawfont, DrawBrush, CurrentX, CurrentY)
		oSize = Gra.Graphics.MeasureString("vc", Drawfont)
		CurrentX = CurrentX + oSize.Width + 16
		
		' A strictly smaller v prints "no links" in the normal brush. An equal or larger v prints
		' "fail" in red. For example, v 0.45 against vc 0.50 gives "no links".
		If Math.Round(M.V * 1000 / 1000 / M.EffD, 3) < Math.Round(CDbl(M.vc), 2) Then
			Gra.Graphics.DrawString(" v<vc, no links", Drawfont, DrawBrush, CurrentX, CurrentY)
		Else
			Gra.Graphics.DrawString(" v>vc, fail", Drawfont, MyBrush, CurrentX, CurrentY)
		End If
		MyBrush.Dispose()
	End Sub
	
	
	
	''' <summary>
	''' The calculation and graphic commands differ only in the m_DrawGraphic value they set before
	''' calling Draw.
	''' </summary>
	Private Sub mnuCalculation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalculation.Click, tbCalc.Click
		m_DrawGraphic = False
		CurrentIsRepaint = True
		Call Draw()
	End Sub
	
	Private Sub mnuGraphic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGraphic.Click, tbGraphic.Click
		m_DrawGraphic = True
		CurrentIsRepaint = True
		Call Draw()
	End Sub
	
	Private Sub frmMainSlab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim MyAssembly As Reflection.Assembly
		
		MyAssembly = Reflection.Assembly.GetExecutingAssembly
		' The title is the assembly name plus its version. Saving and opening later append the
		' file name in brackets.
		Text = MyAssembly.GetName.Name.ToString & " V" & MyAssembly.GetName.Version.ToString
		
		
		' Starts the recent list with two empty slots. UpdateFileData fills index 0 first and
		' grows the array by one slot for each new name.
		ReDim FileData(1)
		
		' The demo build keeps every print command disabled.
		If AppType = ProgType.Demo Then
			mnuFilePrint.Enabled = False
			mnuFilePrintPreview.Enabled = False
			tbPrint.Enabled = False
		End If
	End Sub
	
	Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tbSave.Click
		Try
			' LoadSave catches its own exceptions, so this handler only sees failures raised
			' outside its Try block.
			LoadSave()
		Catch ex As Exception
			calc.ProgramError(ex.Message, "mnuFileSave_Click")
			MsgBox("Error: " & ex.Message, , "mnuFileSave_Click")
		End Try
	End Sub
	
	
	Private Function LoadSave() As Boolean
		Dim dialog As New SaveFileDialog
		Dim Result As Boolean
		Dim FileNameTmp As String = ""
		Dim MyAssembly As Reflection.Assembly
		
		Try
			
			' When a current file exists, it is overwritten without a dialog. Otherwise the user
			' picks a path, and an existing file needs overwrite confirmation.
			If FileName <> "" Then
				' File name has been defined
				Result = WriteSlabData(FileName)
				' User settings are written for the path whether or not the slab data write
				' succeeded.
				Call WriteUserSetting(FileName, False)
				If Result = True Then
					FileNameTmp = FileName
					Call UpdateFileData(FileNameTmp)
				End If
			Else
				dialog.CreatePrompt = False
				dialog.OverwritePrompt = True
				dialog.ValidateNames = True
				dialog.DefaultExt = "slb"
				dialog.Filter = "slab files (*.slb)|*.slb|All files (*.*)|*.*"
				
				If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
					Result = WriteSlabData(dialog.FileName)
					Call WriteUserSetting(dialog.FileName, False)
					If Result = True Then
						FileNameTmp = dialog.FileName
						' FileName is set only after a successful write. After a failed or
						' cancelled first save, the next Save asks for a path again.
						FileName = FileNameTmp
						Call UpdateFileData(FileNameTmp)
					End If
				End If
			End If
			
			' A cancelled dialog leaves Result False, so the title and the confirmation message
			' stay unchanged.
			If Result = True Then 'File is saved
				MyAssembly = Reflection.Assembly.GetExecutingAssembly
				Text = MyAssembly.GetName.Name.ToString & " V" & MyAssembly.GetName.Version.ToString & " [" & Path.GetFileName(FileNameTmp) & "]"
				MsgBox("File " & FileNameTmp & " saved", MsgBoxStyle.Information, "Save File")
			End If
			
		Catch ex As Exception
			calc.ProgramError(ex.Message, "LoadSave")
			MsgBox("Error: " & ex.Message & " - " & ex.Source, , "LoadSave")
		End Try
		
	End Function
	
	''' <summary>
	''' Keeps up to four distinct names with one empty slot always at the end. Trace: ["",""] gets A
	''' giving [A,""], B giving [A,B,""], C giving [A,B,C,""] and D giving [A,B,C,D,""]. Then E
	''' shifts the list left and lands at index 3, giving [B,C,D,E,""].
	''' </summary>
	Private Sub UpdateFileData(ByVal StrFileName As String)
		Dim i As Integer
		
		Try
			' A name already in the list is ignored, so re-saving the same file does not add a
			' duplicate.
			If FileData(0) <> "" Then
				For i = 0 To UBound(FileData) - 1
					If FileData(i) = StrFileName Then
						Exit Sub
					End If
				Next i
			End If
			
			If FileData(0) = "" Then
				FileData(0) = StrFileName
				Exit Sub
			End If
			If FileData(1) = "" Then
				ReDim Preserve FileData(UBound(FileData) + 1)
				FileData(UBound(FileData) - 1) = StrFileName
				Exit Sub
			End If
			' Index 2 is read only after index 1 was filled, and filling index 1 grew the array to
			' three slots, so the index stays in range.
			If FileData(2) = "" Then
				ReDim Preserve FileData(UBound(FileData) + 1)
				FileData(UBound(FileData) - 1) = StrFileName
				Exit Sub
			End If
			If FileData(3) = "" Then
				ReDim Preserve FileData(UBound(FileData) + 1)
				FileData(UBound(FileData) - 1) = StrFileName
				Exit Sub
			End If
			
			For i = 0 To UBound(FileData) - 1
				If FileData(i) = StrFileName Then
					Exit Sub
				End If
			Next i
			
			' Dropping the oldest name moves every entry down one slot. This includes the trailing
			' empty slot, which keeps the array size at five.
			For i = 0 To UBound(FileData) - 1
				FileData(i) = FileData(i + 1)
			Next i
			FileData(3) = StrFileName
		Catch ex As Exception
			calc.ProgramError(ex.Message, "UpdateFileData")
			MsgBox("Error: " & ex.Message & " - " & ex.Source, , "UpdateFileData")
		End Try
	End Sub
	
	Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
		Dim dialog As New SaveFileDialog
		Dim Result As Boolean
		Dim FileNameTmp As String = ""
		Dim MyAssembly As Reflection.Assembly
		
		MyAssembly = Reflection.Assembly.GetExecutingAssembly
		
		Try
			dialog.CreatePrompt = False
			dialog.OverwritePrompt = True
			dialog.ValidateNames = True
			dialog.DefaultExt = "slb"
			dialog.Filter = "slab files (*.slb)|*.slb|All files (*.*)|*.*"
			
			If FileName <> "" Then
				' File name has been defined
				dialog.FileName = FileName
			End If
			
			' Only a confirmed dialog writes anything. The dialog opens on the current file name
			' when there is one.
			If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
				
				Result = WriteSlabData(dialog.FileName)
				Call WriteUserSetting(dialog.FileName, False)
				' Unlike LoadSave, this path sets FileName whenever the dialog is confirmed and
				' does not call UpdateFileData.
				FileNameTmp = dialog.FileName
				FileName = FileNameTmp
				
			End If
			
			If Result = True Then 'File is saved
				' The title here shows the assembly name and file without the version.
				Text = MyAssembly.GetName.Name & " [" & Path.GetFileName(FileNameTmp) & "]"
				MsgBox("File saved as " & FileNameTmp, MsgBoxStyle.Information, "Save File")
			End If
			
		Catch ex As Exception
			calc.ProgramError(ex.Message, "mnuFileSaveAs_Click")
			MsgBox("Error: " & ex.Message & " - " & ex.Source, , "mnuFileSaveAs_Click")
		End Try
		
	End Sub
	
	
	Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click, tbOpen.Click
		Try
			Call LoadOpen()
		Catch ex As Exception
			calc.ProgramError(ex.Message, "mnuFileOpen_Click")
			MsgBox("Error: " & ex.Message, , "mnuFileOpen_Click")
		End Try
	End Sub
	Public Sub LoadOpen()
		Dim dialog As New OpenFileDialog
		Dim NewFileName As String
		Dim NewName As String
		
		Try
			' The user is offered a save only when a file is already current. Choosing to save
			' writes to that path without a dialog.
			If FileName <> "" Then 'A file is being used on the screen
				Call QuerySaveOldStructure()
			End If
			
			dialog.RestoreDirectory = True
			dialog.CheckFileExists = True
			dialog.DefaultExt = "slb"
			dialog.Multiselect = False
			dialog.Filter = "slab files (*.slb)|*.slb"
			
			If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
				
				' ReadData is set before any file work, and it stays set even if a later step
				' throws.
				ReadData = True
				Dim SetName As String
				NewFileName = dialog.FileName
				' The companion .set file shares the opened file's folder and base name.
				SetName = Path.ChangeExtension(NewFileName, ".set")
				
				' An old-format .set file beside the opened file is converted only once. Both
				' files are backed up beside them with "old" added to the name, then converted, and
				' the .set is deleted so the next open skips this step. File.Copy does not
				' overwrite, so an existing backup throws and the open stops in the Catch.
				If File.Exists(SetName) = True Then 
					NewName = Path.GetFileNameWithoutExtension(NewFileName)
					NewName = NewName & "old.slb"
					File.Copy(NewFileName, Path.Combine(Path.GetDirectoryName(NewFileName), NewName))
					
					NewName = Path.GetFileNameWithoutExtension(SetName)
					NewName = NewName & "old.set"
					File.Copy(SetName, Path.Combine(Path.GetDirectoryName(SetName), NewName))
					
					Call ChangeDefaultFileFormat(SetName)
					'Delete file *.set
					File.Delete(SetName)
				End If
				
				' Read program settings
				Call ReadUserSetting(NewFileName, False)
				
				' userdefault.dft in the startup folder is replaced by the .dft beside the opened
				' file, but only when both exist. It is deleted first because File.Copy does not
				' overwrite.
				If File.Exists(Application.StartupPath & "\userdefault.dft") = True And File.Exists(Path.ChangeExtension(dialog.FileName, ".dft")) Then
					File.Delete(Application.StartupPath & "\userdefault.dft")
					
					NewName = Path.ChangeExtension(dialog.FileName, ".dft")
					
					File.Copy(NewName, Application.StartupPath & "\userdefault.dft")
				End If
				
				' Slab data is read only after the settings and the .dft copy are in place. If
				' ReadSlabData throws, the Catch runs and FileName keeps the previous path.
				Call ReadSlabData(NewFileName)
				FileName = NewFileName
				' The redraw uses the newly read data. Opening a file does not add it to the
				' recent list.
				m_Calc = True
				Call ShowMsg()
				Call Draw()
				
			End If
			
		Catch ex As Exception
			calc.ProgramError(ex.Message, "LoadOpen")
			MsgBox("Error: " & ex.Message & " - " & ex.Source, , "LoadOpen")
		End Try
	End Sub
	
	''' <summary>
	''' Asks whether to save the current file before another one is opened. Yes writes to FileName
	''' and adds it to the recent list. No leaves the file as it is.
	''' </summary>
	Private Sub QuerySaveOldStructure()
		Dim Result As Boolean
		Dim FileNameTmp As String
		Dim MyAssembly As Reflection.Assembly
		
		Try
			If System.Windows.Forms.MessageBox.Show("File not save!" & vbCrLf & "Do you want to save?", "File Data", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
				
				Result = WriteSlabData(FileName)
				FileNameTmp = FileName
				' The recent list is updated before Result is checked, so the name is added even
				' when the write reports failure.
				Call UpdateFileData(FileNameTmp)
				If Result = True Then 'File is saved
					MyAssembly = Reflection.Assembly.GetExecutingAssembly
					Text = MyAssembly.GetName.Name.ToString & " V" & MyAssembly.GetName.Version.ToString & " [" & Path.GetFileName(FileNameTmp) & "]"
					MsgBox("File " & FileNameTmp & " saved", MsgBoxStyle.Information, "Save File")
				End If
				
			End If
			
		Catch ex As Exception
			calc.ProgramError(ex.Message, "QuerySaveOldStructure")
			MsgBox("Error: " & ex.Message, , "QuerySaveOldStructure")
		End Try
	End Sub
	
End Class
