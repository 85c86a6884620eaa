' Draws a slab design summary directly onto the form and writes the same moment and shear rows as
' text lines to a stream. display paints the heading, geometry, loading, moment table, shear table
' and deflection check from top to bottom, advancing a Y cursor by one text height per line. It
' delegates each table row to PaintRowM or PaintRowSF, while WriteRowM and WriteRowSF build the
' equivalent row as space-separated text for a StreamWriter. The column layout depends on the
' header strings measured in display and the same strings measured again in the row painters, so
' the two must change together.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMainSlab
    Inherits System.Windows.Forms.Form
    Public Sub display()
        Dim CurrentX As Integer
        Dim CurrentY As Integer
        Dim size As SizeF
        ' Declared as Object, so the later lowercase dispose call is late-bound, which Option
        ' Strict Off permits.
        Dim DrawFont As Object
        DrawFont = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular)
        Dim DrawBrush As New SolidBrush(Color.Black)
        Dim DrawBrushRed As New SolidBrush(Color.Red)
        Dim DrawBrushBlue As New SolidBrush(Color.Blue)
        Dim DrawPen As New Pen(Color.Black)
        ' Start drawing below the toolbar and menu so the text is not hidden behind them.
        CurrentY = ToolBar.Height + mnu.Height
        ' Draws straight onto the form surface rather than inside a Paint handler; this Graphics
        ' is disposed at the end of the method.
        Dim Gra As Graphics = CreateGraphics
        'If Flag or general command Redraw-Repaint - clear the screen
        If CurrentIsRepaint = True Then
            Gra.Clear(BackColor)
            CurrentIsRepaint = False
        End If
        ' Only the height of this measurement is used, as the line spacing until the moment table
        ' headers are measured.
        size = Gra.MeasureString("Slab reference:" & Trim(M.SlabRef), DrawFont)
        CurrentX = 5
        Gra.DrawString("Ref:" & Trim(M.SlabRef) & "   Type:" & Trim(M.TypeSlab), DrawFont, DrawBrushBlue, CurrentX, CurrentY)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        Gra.DrawString("Panel:" & Trim(M.TypeOfPanel), DrawFont, DrawBrushBlue, CurrentX, CurrentY)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        Gra.DrawString("lx=" & Str(Math.Round(M.lx, 3)) & "m, " & "ly=" & Str(Math.Round(M.ly, 3)) & "m, " & "thick=" & Str(M.thick) & "mm, " & "ly/lx=" & Str(Math.Round(M.ly / M.lx, 3)), DrawFont, DrawBrush, CurrentX, CurrentY)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        Gra.DrawString("Cover=" & Str(M.Cover) & "mm, " & "fcu=" & Str(M.Fcu) & "N/mm², " & "Basic l/d=" & Str(M.DBasic), DrawFont, DrawBrush, CurrentX, CurrentY)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        Gra.DrawString("Loading:", DrawFont, DrawBrushBlue, CurrentX, CurrentY)
        ' Any other slab type prints only the "Loading:" caption with no load values under it.
        If M.TypeSlab = "Restrainted Slab" Or M.TypeSlab = "Simply Supported Slab" Or M.TypeSlab = "Continuous Slab" Then
            CurrentY = CInt(CurrentY + size.Height)  ' new line
            ' Displayed DL is the self weight from density and thickness plus the separate dead
            ' load; n is shown as stored.
            Gra.DrawString("DL=" & Str(Math.Round(selfweight(M.density, M.thick) + M.DL, 3)) & "kN/m², " & "LL=" & Str(Math.Round(M.IL, 3)) & "kN/m², " & "n=" & Str(Math.Round(M.n, 3)) & "kN/m²", DrawFont, DrawBrush, CurrentX, CurrentY)
        ElseIf M.TypeSlab = "Cantilever Slab" Then
            CurrentY = CInt(CurrentY + size.Height)  ' new line
            Gra.DrawString("DL=" & Str(Math.Round(selfweight(M.density, M.thick) + M.DL, 3)) & "kN/m², " & "LL=" & Str(Math.Round(M.IL, 3)) & "kN/m², " & "n=" & Str(Math.Round(M.n, 3)) & "kN/m²", DrawFont, DrawBrush, CurrentX, CurrentY)
            CurrentY = CInt(CurrentY + size.Height)  ' new line
            ' The factored point load is LFDL*PtDL + LFIL*PtIL; for example, factors 1.4 and 1.6
            ' with PtDL=2 and PtIL=1.5 give 2.8+2.4 = 5.2.
            Gra.DrawString("Pt DL=" & Str(Math.Round(M.PtDL, 3)) & ", " & "LL=" & Str(Math.Round(M.PtIL, 3)) & ", " & "n Pt=" & Str(Math.Round(M.LFDL * M.PtDL + M.LFIL * M.PtIL, 3)) & "kN/m run " & Str(M.PtX) & "m frm Left.", DrawFont, DrawBrush, CurrentX, CurrentY)
        End If
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        Gra.DrawString("Moment:", DrawFont, DrawBrushBlue, CurrentX, CurrentY)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        Gra.DrawString("Location", DrawFont, DrawBrush, CurrentX, CurrentY)
        ' Each header is placed by measuring the previous header and adding a hand-tuned gap;
        ' PaintRowM measures these same strings, so the values sit under their headings.
        size = Gra.MeasureString("Location", DrawFont)
        CurrentX = CInt(CurrentX + size.Width + 5)
        Gra.DrawString("ßs", DrawFont, DrawBrush, CurrentX, CurrentY)
        size = Gra.MeasureString("ßs", DrawFont)
        CurrentX = CInt(CurrentX + size.Width + 14)
        Gra.DrawString("M", DrawFont, DrawBrush, CurrentX, CurrentY)
        size = Gra.MeasureString("M", DrawFont)
        CurrentX = CInt(CurrentX + size.Width + 11)
        Gra.DrawString("fy", DrawFont, DrawBrush, CurrentX, CurrentY)
        size = Gra.MeasureString("fy", DrawFont)
        CurrentX = CInt(CurrentX + size.Width + 9)
        Gra.DrawString("Asreq", DrawFont, DrawBrush, CurrentX, CurrentY)
        size = Gra.MeasureString("Asreq", DrawFont)
        CurrentX = CInt(CurrentX + size.Width + 5)
        Gra.DrawString("Aspro", DrawFont, DrawBrush, CurrentX, CurrentY)
        size = Gra.MeasureString("Aspro", DrawFont)
        CurrentX = CInt(CurrentX + size.Width + 4)
        Gra.DrawString("Reinf", DrawFont, DrawBrush, CurrentX, CurrentY)
        ' From here the line step is the height of "Aspro", the last string measured.
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        ' The row painters take the X position by value, so resetting CurrentX to 5 before each
        ' row is what starts every row at the left margin.
        PaintRowM("Left", MLf, CurrentX, CurrentY, DrawFont, DrawBrush, Gra)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        PaintRowM("Right", MRt, CurrentX, CurrentY, DrawFont, DrawBrush, Gra)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        PaintRowM("Top", MTp, CurrentX, CurrentY, DrawFont, DrawBrush, Gra)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        PaintRowM("Btmp", MBtm, CurrentX, CurrentY, DrawFont, DrawBrush, Gra)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        PaintRowM("MdX", MMdX, CurrentX, CurrentY, DrawFont, DrawBrush, Gra)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        PaintRowM("MdY", MMdY, CurrentX, CurrentY, DrawFont, DrawBrush, Gra)

        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        Gra.DrawString("Shear:", DrawFont, DrawBrushBlue, CurrentX, CurrentY)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        Gra.DrawString("Location", DrawFont, DrawBrush, CurrentX, CurrentY)
        ' Shear headers use the same measure-and-gap scheme as the moment headers, with gaps
        ' matched in PaintRowSF.
        size = Gra.MeasureString("Location", DrawFont)
        CurrentX = CInt(CurrentX + size.Width + 5)
        Gra.DrawString("ßv", DrawFont, DrawBrush, CurrentX, CurrentY)
        size = Gra.MeasureString("ßv", DrawFont)
        CurrentX = CInt(CurrentX + size.Width + 20)
        Gra.DrawString("Vs", DrawFont, DrawBrush, CurrentX, CurrentY)
        size = Gra.MeasureString("Vs", DrawFont)
        CurrentX = CInt(CurrentX + size.Width + 20)
        Gra.DrawString("v", DrawFont, DrawBrush, CurrentX, CurrentY)
        size = Gra.MeasureString("v", DrawFont)
        CurrentX = CInt(CurrentX + size.Width + 20)
        Gra.DrawString("vc", DrawFont, DrawBrush, CurrentX, CurrentY)
        ' The line step from here on is the height of "v", the last measurement made.
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        PaintRowSF("Left", MLf, CurrentX, CurrentY, DrawFont, DrawBrush, Gra)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        PaintRowSF("Right", MRt, CurrentX, CurrentY, DrawFont, DrawBrush, Gra)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        PaintRowSF("Top", MTp, CurrentX, CurrentY, DrawFont, DrawBrush, Gra)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        PaintRowSF("Btmp", MBtm, CurrentX, CurrentY, DrawFont, DrawBrush, Gra)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        ' The mid-span supports get no shear row; only their effective depths in each direction
        ' are listed.
        Gra.DrawString("Mid dx=" & Str(MMdX.EffD) & " dy=" & Str(MMdY.EffD), DrawFont, DrawBrush, CurrentX, CurrentY)
        CurrentY = CInt(CurrentY + size.Height)  ' new line
        CurrentX = 5
        Gra.DrawString("Deflection:", DrawFont, DrawBrushBlue, CurrentX, CurrentY)
        size = Gra.MeasureString("Deflection:", DrawFont)
        CurrentX = CInt(CurrentX + size.Width)
        Gra.DrawString("Basic:" & Str(M.DBasic), DrawFont, DrawBrush, CurrentX, CurrentY)
        size = Gra.MeasureString("Basic:" & Str(M.DBasic), DrawFont)
        ' The check passes only when the allowable value is strictly greater; an equal value takes
        ' the red "xOK" branch.
        If M.DAllow > M.DActual Then
            CurrentX = CInt(CurrentX + size.Width + 5)
            Gra.DrawString("Allow:" & Str(Math.Round(M.DAllow, 2)), DrawFont, DrawBrush, CurrentX, CurrentY)
            size = Gra.MeasureString("Allow:" & Str(Math.Round(M.DAllow, 2)), DrawFont)
            CurrentX = CInt(CurrentX + size.Width + 5)
            Gra.DrawString("Actual:" & Str(Math.Round(M.DActual, 2)), DrawFont, DrawBrush, CurrentX, CurrentY)
            size = Gra.MeasureString("Actual:" & Str(Math.Round(M.DActual, 2)), DrawFont)
            CurrentX = CInt(CurrentX + size.Width + 5)
            Gra.DrawString("OK", DrawFont, DrawBrush, CurrentX, CurrentY)
        Else
            CurrentX = CInt(CurrentX + size.Width + 5)
            Gra.DrawString("Allow:" & Str(Math.Round(M.DAllow, 2)), DrawFont, DrawBrushRed, CurrentX, CurrentY)
            size = Gra.MeasureString("Allow:" & Str(Math.Round(M.DAllow, 2)), DrawFont)
            CurrentX = CInt(CurrentX + size.Width + 5)
            Gra.DrawString("Actual:" & Str(Math.Round(M.DActual, 2)), DrawFont, DrawBrushRed, CurrentX, CurrentY)
            size = Gra.MeasureString("Actual:" & Str(Math.Round(M.DActual, 2)), DrawFont)
            CurrentX = CInt(CurrentX + size.Width + 5)
            Gra.DrawString("xOK", DrawFont, DrawBrushRed, CurrentX, CurrentY)
        End If
        ' Release every GDI object created in this method, including the form Graphics.
        DrawFont.dispose()
        DrawBrush.Dispose()
        DrawBrushRed.Dispose()
        DrawBrushBlue.Dispose()
        DrawPen.Dispose()
        Gra.Dispose()
    End Sub

    ''' <summary>
    ''' Inside this method M is the Support parameter, which hides the slab-level M used by display.
    ''' </summary>
    Private Sub WriteRowM(ByVal sw As System.IO.StreamWriter, ByVal Location As String, ByRef M As Support)
        Try
            ' The row is written as location, BetaM to three places, M to two places, fy, then
            ' Asreq and Aspro rounded to whole numbers, all separated by spaces.
            sw.Write(Location & " " & VB.Format(Math.Round(M.BetaM, 3), "0.000") & " " & VB.Format(Math.Round(M.M, 2), "0.00") & " " & M.fy & " " & Math.Round(M.Asreq, 0) & " " & Math.Round(M.Aspro, 0))
            If M.Asreq > M.Aspro Then
                ' Completes the line with the reinforcement type, bar size (Str adds a leading
                ' space for positive numbers) and spacing formatted with no decimals.
                sw.WriteLine("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"))
            Else
                sw.WriteLine("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"))
            End If
        Catch Ex As Exception
            calc.ProgramError(Ex.Message, "WriteRowM")
            MsgBox("Error: " & Ex.Message & " - " & Ex.Message, MsgBoxStyle.OkOnly, "WriteRowM")
        End Try
    End Sub
    Private Sub WriteRowSF(ByVal sw As System.IO.StreamWriter, ByVal Location As String, ByRef M As Support)
        Try
            ' v is V divided by the effective depth and printed to two places, followed by vc to
            ' three places.
            sw.Write(Location & " " & VB.Format(Math.Round(M.BetaV, 3), "0.000") & " " & VB.Format(Math.Round(M.V, 2), "0.00") & " " & VB.Format(Math.Round(((M.V * 1000.0) / 1000.0) / M.EffD, 2), "0.00") & " " & VB.Format(Math.Round(CDbl(M.vc), 3), "0.000"))
            ' The test rounds v to three places and vc to two; for V=50 and EffD=125, v=0.4, which
            ' against vc=0.55 gives "no links", while a rounded tie falls to the fail branch.
            If Math.Round(((M.V * 1000.0) / 1000.0) / M.EffD, 3) < Math.Round(CDbl(M.vc), 2) Then
                sw.WriteLine(" v<vc, no links")
            Else
                sw.WriteLine(" v>vc, fail")
            End If
        Catch Ex As Exception
            calc.ProgramError(Ex.Message, "WriteRowSF")
            MsgBox("Error: " & Ex.Message & " - " & Ex.Message, MsgBoxStyle.OkOnly, "WriteRowSF")
        End Try
    End Sub
    ''' <summary>
    ''' Paints one moment row starting at the given position; the position is passed by value, so
    ''' the caller's cursor is not moved.
    ''' </summary>
    Private Sub PaintRowM(ByVal Location As String, ByRef M As Support, ByVal CurrentX As Integer, ByVal CurrentY As Integer, ByVal Drawfont As System.Drawing.Font, ByVal DrawBrush As System.Drawing.Brush, ByVal Gra As Graphics)
        Dim MySize As SizeF
        Dim DrawBrushRed As New SolidBrush(Color.Red)
        Gra.DrawString(Location, Drawfont, DrawBrush, CurrentX, CurrentY)
        ' Offsets come from measuring the header strings, not this row's values, so the columns
        ' stay aligned whatever the label length.
        MySize = Gra.MeasureString("Location", Drawfont)
        CurrentX = CInt(CurrentX + MySize.Width - 10)
        Gra.DrawString(Format(Math.Round(M.BetaM, 3), "0.000"), Drawfont, DrawBrush, CurrentX, CurrentY)
        MySize = Gra.MeasureString("ßs", Drawfont)
        ' The gaps differ from those after the headers to shift each value under its heading; a
        ' change to one needs the matching change to the other.
        CurrentX = CInt(CurrentX + MySize.Width + 18)
        ' Numbers are passed straight to DrawString and converted to text implicitly under Option
        ' Strict Off.
        Gra.DrawString(Math.Round(M.M, 2), Drawfont, DrawBrush, CurrentX, CurrentY)
        MySize = Gra.MeasureString("M", Drawfont)
        CurrentX = CInt(CurrentX + MySize.Width + 19)
        Gra.DrawString(M.fy, Drawfont, DrawBrush, CurrentX, CurrentY)
        MySize = Gra.MeasureString("fy", Drawfont)
        CurrentX = CInt(CurrentX + MySize.Width + 18)
        Gra.DrawString(Math.Round(M.Asreq, 0), Drawfont, DrawBrush, CurrentX, CurrentY)
        MySize = Gra.MeasureString("Asreq", Drawfont)
        CurrentX = CInt(CurrentX + MySize.Width + 5)
        Gra.DrawString(Math.Round(M.Aspro, 0), Drawfont, DrawBrush, CurrentX, CurrentY)
        MySize = Gra.MeasureString("Aspro", Drawfont)
        CurrentX = CInt(CurrentX + MySize.Width - 4)
        ' The reinforcement text turns red when the required area exceeds the area provided.
        If M.Asreq > M.Aspro Then
            ' For the Y mid-span row with "BRC B" mesh, MMdX here is the form's X mid-span
            ' support, not the parameter.
            If Location = "MdY" Then
                If M.ReinfType = "BRC B" Then
                    If MMdX.RSize = 5 Or MMdX.RSize = 6 Then
                        ' With MMdX.RSize=6, M.RSize=8 and RSpcX=200 this prints "=>BRC B 6[
                        ' 8]-200", showing the X bar size first and this row's size in brackets.
                        Gra.DrawString("=>" & Trim(M.ReinfType) & Str(MMdX.RSize) & "[" & Str(M.RSize) & "]-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrushRed, CurrentX, CurrentY)
                    Else
                        Gra.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrushRed, CurrentX, CurrentY)
                    End If
                Else
                    Gra.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrushRed, CurrentX, CurrentY)
                End If
            Else
                Gra.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrushRed, CurrentX, CurrentY)
            End If
        Else
            ' The same text choices as above, drawn in the caller's brush when the area provided
            ' is enough.
            If Location = "MdY" Then
                If M.ReinfType = "BRC B" Then
                    If MMdX.RSize = 5 Or MMdX.RSize = 6 Then
                        Gra.DrawString("=>" & Trim(M.ReinfType) & Str(MMdX.RSize) & "[" & Str(M.RSize) & "]-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrush, CurrentX, CurrentY)
                    Else
                        Gra.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrush, CurrentX, CurrentY)
                    End If
                Else
                    Gra.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrush, CurrentX, CurrentY)
                End If
            Else
                Gra.DrawString("=>" & Trim(M.ReinfType) & Str(M.RSize) & "-" & Format(M.RSpcX, "##0"), Drawfont, DrawBrush, CurrentX, CurrentY)
            End If
        End If
        DrawBrushRed.Dispose()
    End Sub
    ''' <summary>
    ''' Paints one shear row in the same way as PaintRowM, with gaps tuned to the shear headers
    ''' drawn in display.
    ''' </summary>
    Private Sub PaintRowSF(ByVal Location As String, ByRef M As Support, ByVal CurrentX As Integer, ByVal CurrentY As Integer, ByVal Drawfont As System.Drawing.Font, ByVal DrawBrush As System.Drawing.Brush, ByVal Gra As Graphics)
        Dim MySize As SizeF
        Dim DrawBrushRed As New SolidBrush(Color.Red)
        Gra.DrawString(Location, Drawfont, DrawBrush, CurrentX, CurrentY)
        MySize = Gra.MeasureString("Location", Drawfont)
        CurrentX = CInt(CurrentX + MySize.Width - 7)
        Gra.DrawString(Format(Math.Round(M.BetaV, 3), "0.000"), Drawfont, DrawBrush, CurrentX, CurrentY)
        MySize = Gra.MeasureString("ßv", Drawfont)
        CurrentX = CInt(CurrentX + MySize.Width + 20)
        Gra.DrawString(Math.Round(M.V, 2), Drawfont, DrawBrush, CurrentX, CurrentY)
        MySize = Gra.MeasureString("V", Drawfont)
        CurrentX = CInt(CurrentX + MySize.Width + 24)
        ' v is V divided by the effective depth, rounded to two places for display.
        Gra.DrawString(Math.Round((M.V * 1000.0 / 1000.0) / M.EffD, 2), Drawfont, DrawBrush, CurrentX, CurrentY)
        MySize = Gra.MeasureString("v", Drawfont)
        CurrentX = CInt(CurrentX + MySize.Width + 22)
        Gra.DrawString(Math.Round(CDbl(M.vc), 3), Drawfont, DrawBrush, CurrentX, CurrentY)
        MySize = Gra.MeasureString("vc", Drawfont)
        CurrentX = CInt(CurrentX + MySize.Width + 16)
        ' Uses the same rounding as WriteRowSF so the screen and the written output reach the same
        ' verdict, drawing the fail message in red.
        If Math.Round(((M.V * 1000.0) / 1000.0) / M.EffD, 3) < Math.Round(CDbl(M.vc), 2) Then
            Gra.DrawString(" v<vc, no links", Drawfont, DrawBrush, CurrentX, CurrentY)
        Else
            Gra.DrawString(" v>vc, fail", Drawfont, DrawBrushRed, CurrentX, CurrentY)
        End If
        DrawBrushRed.Dispose()
    End Sub
End Class
