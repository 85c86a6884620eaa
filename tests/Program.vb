Imports System.IO

''' <summary>
''' Drives the program as a user does, through its module forms: Data > Input with both dialogs,
''' and reads back what the main window shows.
''' </summary>
Module Program
    ''' <summary>Before each test: no queued answers, no user defaults, no open file name.</summary>
    Sub Reset()
        Ui.Reset()
        File.Delete(Path.Combine(Application.StartupPath, "userdefault.dft"))
        ModData.FileName = ""
    End Sub

    ''' <summary>A new folder under the temp folder for the files one test writes.</summary>
    Function TempFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "slab-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Data > Input: fills the Data form (type R, S, C or K for restrained, simply supported,
    ''' continuous or cantilever; edges ticked from "TBLR"), presses OK, then OK on the
    ''' reinforcement form.
    ''' </summary>
    Sub Design(ByVal type As String, ByVal lx As String, ByVal ly As String, Optional ByVal edges As String = "",
               Optional ByVal dl As String = "0.5", Optional ByVal il As String = "1.5")
        Ui.Answer(Of frmData)(Sub(f)
                                  f.cmblx.Text = lx : f.cmbly.Text = ly : f.cmbThick.Text = "125"
                                  f.cmbDL.Text = dl : f.cmbIL.Text = il
                                  f.txtPointDL.Text = "0" : f.txtPointIL.Text = "0" : f.txtDistPt.Text = "0"
                                  Select Case type
                                      Case "R" : f.rbRSlab.Checked = True
                                      Case "S" : f.rbSSlab.Checked = True
                                      Case "C" : f.rbContSlab.Checked = True
                                      Case "K" : f.rbCantSlab.Checked = True
                                  End Select
                                  If type = "R" Then
                                      f.chkTp.Checked = edges.Contains("T")
                                      f.chkBtm.Checked = edges.Contains("B")
                                  End If
                                  If type = "R" Or type = "C" Then
                                      f.chkLf.Checked = edges.Contains("L")
                                      f.chkRt.Checked = edges.Contains("R")
                                  End If
                                  f.cmdOK.PerformClick()
                              End Sub)
        Ui.Answer(Of frmReinfLayout)(Sub(f) f.btnOK.PerformClick())
        Ui.Run(Sub() FormMain.mnuDataInput.PerformClick())
    End Sub

    ''' <summary>What the main window's client area shows on the screen, once drawing is done.</summary>
    Function Capture() As Bitmap
        Dim shot As Bitmap = Nothing
        Ui.Run(Sub()
                   Application.DoEvents()
                   shot = Program.Screen()
               End Sub)
        Return shot
    End Function

    ''' <summary>What the main window's client area shows on the screen now (on the UI thread).</summary>
    Function Screen() As Bitmap
        Dim area = FormMain.RectangleToScreen(FormMain.ClientRectangle)
        Dim shot = New Bitmap(area.Width, area.Height)
        Using g = Graphics.FromImage(shot)
            g.CopyFromScreen(area.Location, Point.Empty, area.Size)
        End Using
        Return shot
    End Function

    ''' <summary>How many pixels of the picture are near the given colour.</summary>
    Function Pixels(ByVal shot As Bitmap, ByVal colour As Color) As Integer
        Dim count = 0
        For x = 0 To shot.Width - 1
            For y = 0 To shot.Height - 1
                Dim p = shot.GetPixel(x, y)
                If Math.Abs(CInt(p.R) - colour.R) + Math.Abs(CInt(p.G) - colour.G) + Math.Abs(CInt(p.B) - colour.B) < 120 Then count += 1
            Next
        Next
        Return count
    End Function
End Module
