' Prints a one-page summary of one slab design. The page has a header with the program name,
' version and file name, then text blocks for geometry, loading, a moment table, a shear table,
' effective depths and a deflection check. Below these is a plan diagram of the panel with
' dimensions, reinforcement labels for the edges and mid-span, optional shear breakdowns and edge
' hatching. Everything is drawn from values already held in M and in the objects MLf, MRt, MTp,
' MBtm, MMdX and MMdY, so those must be filled in before printing starts. One vertical cursor
' moves down the text block a line at a time, and its final value, RefY, becomes the origin for
' the diagram.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frmMainSlab
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per page of the PrintDoc job. Because it always sets HasMorePages to False at the
    ''' end, the job is always exactly one page, and all content must fit on it.
    ''' </summary>
    Private Sub PrintDoc_PrintPage( _
          ByVal sender As Object, _
          ByVal gra As System.Drawing.Printing.PrintPageEventArgs _
       ) Handles PrintDoc.PrintPage

        ' pageHiX and pageHiY define a virtual 300 by 450 box for the diagram. The box is shifted
        ' right by the left margin and down by RefY. With the printer graphics in its default
        ' hundredth-of-an-inch units, the box is about 3 by 4.5 inches, and centred items use
        ' pageHiX / 2 = 150.
        Dim pageHiX As Integer = 300
        Dim pageHiY As Integer = 450
        Dim X As Integer
        Dim y As Integer
        Dim barLx As Integer
        Dim barLY As Integer
        ' Visual Basic identifiers ignore case, so maxy/maxY, miny/minY and Y/y below are the same
        ' variables. maxY serves first as the text cursor and later as the bottom edge of the
        ' rectangle.
        Dim maxx As Integer
        Dim maxY As Integer
        Dim minx As Integer
        Dim minY As Integer
        Dim offset As Integer

        ' The executing assembly is read only to put its name and version into the header line.
        Dim ass As System.Reflection.Assembly
        ass = System.Reflection.Assembly.GetExecutingAssembly

        ' The fonts are typed as Object, so the dispose calls at the end are late-bound, which
        ' Option Strict Off permits. The 12 point font is used only for the title; every other
        ' line uses the 9 point font, and its measured height sets the line spacing.
        Dim ListFont As Object = New System.Drawing.Font("Tahoma", 12, FontStyle.Regular)
        Dim PrintFont As Object = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular)
        ' Black is used for normal text. Red marks a failing deflection check, blue marks section
        ' titles, and gray marks reinforcement on simply supported slabs and on the non-cantilever
        ' mid-span labels.
        Dim NormalCelBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        Dim ErrCelBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Red)
        Dim TitleCelBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Blue)
        Dim LineCelPen As New System.Drawing.Pen(System.Drawing.Color.Black)
        Dim ReinfCelBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Gray)
        Dim NewCelPen As New System.Drawing.Pen(System.Drawing.Color.Black)

        Dim RefY As Integer
        Dim middle As Integer
        ' sz1 is reused as scratch space for every measurement. All text after the title uses
        ' PrintFont, so sz1.Height stays the same single-line height whichever string was measured
        ' last. That is why later steps can advance by sz1.Height after measuring unrelated text.
        Dim sz1 As SizeF
        Dim tempX As Integer
        Dim tempY As Integer

        ' set the left margin
        maxY = gra.MarginBounds.Top
        ' Left-aligned text starts 5 units inside the left margin. This offset is reapplied before
        ' every new row.
        tempX = 5 + gra.MarginBounds.Left
        ' The title sits at the top margin and is built from the assembly's name and version.
        gra.Graphics.DrawString("BS8110 " & ass.GetName.Name.ToString & " V" & ass.GetName.Version.ToString & " .NET 2007", _
                              ListFont, NormalCelBrush, tempX, maxY)
        ' The file name is measured first so it can be drawn at Right minus its width, which
        ' right-aligns it on the title row. For example, with MarginBounds.Right = 750 and a width
        ' of 120, it starts at x = 630.
        sz1 = gra.Graphics.MeasureString("File name: " & Path.GetFileName(FileName), PrintFont)
        gra.Graphics.DrawString("File name: " & Path.GetFileName(FileName), PrintFont, NormalCelBrush, gra.MarginBounds.Right - sz1.Width, maxY)
        ' Two horizontal rules frame the header row, one line height apart. The cursor moves down
        ' between them.
        gra.Graphics.DrawLine(LineCelPen, gra.MarginBounds.Left, maxY, gra.MarginBounds.Right, maxY)
        maxY = CInt(maxY + sz1.Height)
        gra.Graphics.DrawLine(LineCelPen, gra.MarginBounds.Left, maxY, gra.MarginBounds.Right, maxY)



        'Detail
        sz1 = gra.Graphics.MeasureString("Slab reference:" & Trim(M.SlabRef), PrintFont)
        tempX = 5 + gra.MarginBounds.Left
        ' Moving down two line heights leaves a blank line before the detail block.
        maxY = CInt(maxY + sz1.Height * 2)
        ' Trim removes padding from the reference and type strings before they are joined into one
        ' blue title line.
        gra.Graphics.DrawString("Ref:" & Trim(M.SlabRef) & "   Type:" & Trim(m.TypeSlab), PrintFont, TitleCelBrush, tempX, maxY)
        maxY = CInt(maxY + sz1.Height)
        gra.Graphics.DrawString("Panel:" & Trim(M.TypeOfPanel), PrintFont, TitleCelBrush, tempX, maxY)
        maxY = CInt(maxY + sz1.Height)

        ' Str puts a leading space before non-negative numbers, so lx = 4.5 prints as "lx= 4.5m".
        ' The ly/lx ratio divides by lx, so a zero lx gives no meaningful ratio.
        gra.Graphics.DrawString("lx=" & Str(Math.Round(M.lx, 3)) & "m, ly=" & Str(Math.Round(M.ly, 3)) & "m," & " thick=" & Str(M.Thick) & "mm" & ", ly/lx=" & Str(Math.Round(M.ly / M.lx, 3)), PrintFont, NormalCelBrush, tempX, maxY)

        maxY = CInt(maxY + sz1.Height)
        ' Cover, fcu and the basic span/depth value are printed unrounded through Str.
        gra.Graphics.DrawString("Cover=" & Str(M.Cover) & "mm, fcu=" & Str(M.fcu) & "N/mm², " & "Basic l/d=" & Str(m.DBasic), PrintFont, NormalCelBrush, tempX, maxY)

        maxY = CInt(maxY + sz1.Height)
        gra.Graphics.DrawString("Loading:", PrintFont, TitleCelBrush, tempX, maxY)
        ' A loading line is printed only for these exact TypeSlab strings. Any other value leaves
        ' just the "Loading:" title. DL is shown as selfweight(density, Thick) plus M.DL, so the
        ' printed dead load includes the slab's own weight.
        If M.TypeSlab = "Restrainted Slab" Or M.TypeSlab = "Simply Supported Slab" Or M.TypeSlab = "Continuous Slab" Then
            maxY = CInt(maxY + sz1.Height)
            gra.Graphics.DrawString("DL=" & Str(Math.Round(selfweight(m.density, M.Thick) + M.DL, 3)) & "kN/m²" & _
            ", LL=" & Str(Math.Round(M.IL, 3)) & "kN/m², " _
            & "n=" & Str(Math.Round(m.n, 3)) & "kN/m²", PrintFont, NormalCelBrush, tempX, maxY)
        ElseIf M.TypeSlab = "Cantilever Slab" Then
            ' A cantilever prints the same distributed-load line, then adds a second line for the
            ' point load.
            maxY = CInt(maxY + sz1.Height)
            gra.Graphics.DrawString("DL=" & Str(Math.Round(selfweight(m.density, M.Thick) + M.DL, 3)) & "kN/m²" & _
            ", LL=" & Str(Math.Round(M.IL, 3)) & "kN/m², " _
            & "n=" & Str(Math.Round(m.n, 3)) & "kN/m²", PrintFont, NormalCelBrush, tempX, maxY)

            maxY = CInt(maxY + sz1.Height)
            ' The factored point load is LFDL × PtDL + LFIL × PtIL. For example, factors 1.4 and
            ' 1.6 with PtDL = 10 and PtIL = 5 give 14 + 8 = 22. PtX locates the load from the left
            ' end.
            gra.Graphics.DrawString("Pt DL=" & Str(Math.Round(m.PtDL, 3)) & _
                                    ", LL=" & Str(Math.Round(m.PtIL, 3)) & _
           ", n Pt=" & Str(Math.Round((m.LFDL * m.PtDL + m.LFIL * m.PtIL), 3)) & "kN/m run " & Str(m.PtX) & "m frm Left.", PrintFont, NormalCelBrush, tempX, maxY)
        End If

        'write moment

        maxY = CInt(maxY + sz1.Height)
        ' The moment section starts with a blue title, then a header row whose columns are placed
        ' by measuring each heading.
        gra.Graphics.DrawString("Moment:", PrintFont, TitleCelBrush, tempX, maxY)
        '--------+---------+---------+---------+---------+------
        '[ßs] XXXX,XX M XX,XXX,XXX fy  XXX Asreq XXXX AsPro XXXX
        '(TT-YYY/XXX cc)
        '-----+---------+---------+---------+---------+---------+
        maxY = CInt(maxY + sz1.Height)
        ' Each column heading starts at the previous x plus that heading's measured width plus a
        ' fixed gap: 5, 14, 11, 9, 5 and then 4 units. Header positions therefore depend on the
        ' font metrics, not on fixed tab stops.
        gra.Graphics.DrawString("Location", PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("Location", PrintFont)
        tempX = CInt(tempX + sz1.Width + 5)
        gra.Graphics.DrawString("ßs", PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("ßs", PrintFont)
        tempX = CInt(tempX + sz1.Width + 14)
        gra.Graphics.DrawString("M", PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("M", PrintFont)
        tempX = CInt(tempX + sz1.Width + 11)
        gra.Graphics.DrawString("fy", PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("fy", PrintFont)
        tempX = CInt(tempX + sz1.Width + 9)
        gra.Graphics.DrawString("Asreq", PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("Asreq", PrintFont)
        tempX = CInt(tempX + sz1.Width + 5)
        gra.Graphics.DrawString("Aspro", PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("Aspro", PrintFont)
        tempX = CInt(tempX + sz1.Width + 4)
        ' The last heading is drawn without a measurement, so sz1 still holds the "Aspro" size.
        ' Only its height is used for the next row step.
        gra.Graphics.DrawString("Reinf", PrintFont, NormalCelBrush, tempX, maxY)


        'Row Left
        maxY = CInt(maxY + sz1.Height)
        ' Each table row resets x to the indented margin and passes one location object to
        ' PaintRowM. Rows are always printed in the order Left, Right, Top, Btmp, MdX, MdY, and
        ' the cursor advances one line before each.
        tempX = 5 + gra.MarginBounds.Left
        PaintRowM("Left", MLf, tempX, maxY, PrintFont, NormalCelBrush, gra)
        'Row Right
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        PaintRowM("Right", MRt, tempX, maxY, PrintFont, NormalCelBrush, gra)
        'Row TOP
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        PaintRowM("Top", MTp, tempX, maxY, PrintFont, NormalCelBrush, gra)

        'Row BOTTOM
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        PaintRowM("Btmp", MBtm, tempX, maxY, PrintFont, NormalCelBrush, gra)
        'Row MidX
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        PaintRowM("MdX", MMdX, tempX, maxY, PrintFont, NormalCelBrush, gra)
        'Row MidY
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        PaintRowM("MdY", MMdY, tempX, maxY, PrintFont, NormalCelBrush, gra)
        ' After the last moment row, the cursor moves down one line for the shear title.
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        ' The shear section follows the same pattern. Its headings use gaps of 5 and then 20 units
        ' between columns.
        gra.Graphics.DrawString("Shear:", PrintFont, TitleCelBrush, tempX, maxY)
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        gra.Graphics.DrawString("Location", PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("Location", PrintFont)
        tempX = CInt(tempX + sz1.Width + 5)
        gra.Graphics.DrawString("ßv", PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("ßv", PrintFont)
        tempX = CInt(tempX + sz1.Width + 20)
        gra.Graphics.DrawString("Vs", PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("Vs", PrintFont)
        tempX = CInt(tempX + sz1.Width + 20)
        gra.Graphics.DrawString("v", PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("v", PrintFont)
        tempX = CInt(tempX + sz1.Width + 20)
        gra.Graphics.DrawString("vc", PrintFont, NormalCelBrush, tempX, maxY)

        'Row Left
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        ' The shear table has only the four edge rows, with no mid-span rows. PaintRowSF receives
        ' the same location objects that the moment rows use.
        PaintRowSF("Left", MLf, tempX, maxY, PrintFont, NormalCelBrush, gra)
        'Row Right
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        PaintRowSF("Right", MRt, tempX, maxY, PrintFont, NormalCelBrush, gra)
        'Row TOP
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        PaintRowSF("Top", MTp, tempX, maxY, PrintFont, NormalCelBrush, gra)

        'Row BOTTOM
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        PaintRowSF("Btmp", MBtm, tempX, maxY, PrintFont, NormalCelBrush, gra)

        'Effective Depth
        maxY = CInt(maxY + sz1.Height)
        'Row MidX
        tempX = 5 + gra.MarginBounds.Left
        ' The mid-span effective depths in the X and Y directions share one line. They come from
        ' MMdX.EffD and MMdY.EffD.
        gra.Graphics.DrawString("Mid dx=" & Str(MMdX.EffD) & " dy=" & Str(MMdY.EffD), PrintFont, NormalCelBrush, tempX, maxY)

        'write deflection
        maxY = CInt(maxY + sz1.Height)
        tempX = 5 + gra.MarginBounds.Left
        ' The deflection line is built horizontally: each item starts at the previous x plus that
        ' item's measured width, with a 5-unit gap after "Basic".
        gra.Graphics.DrawString("Deflection:", PrintFont, TitleCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("Deflection:", PrintFont)
        tempX = CInt(tempX + sz1.Width)
        gra.Graphics.DrawString("Basic:" & Str(m.DBasic), PrintFont, NormalCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString("Basic:" & Str(m.DBasic), PrintFont)
        ' The check uses strict greater-than, so equal allowable and actual values fail. For
        ' example, Allow 26.00 and Actual 22.50 print in black with "OK", while Allow 20 and
        ' Actual 20 print in red with "xOK".
        If M.DAllow > M.DActual Then
            tempX = CInt(tempX + sz1.Width + 5)
            gra.Graphics.DrawString("Allow:" & Str(Math.Round(M.DAllow, 2)), PrintFont, NormalCelBrush, tempX, maxY)
            sz1 = gra.Graphics.MeasureString("Allow:" & Str(Math.Round(M.DAllow, 2)), PrintFont)
            tempX = CInt(tempX + sz1.Width + 5)
            gra.Graphics.DrawString("Actual:" & Str(Math.Round(M.DActual, 2)), PrintFont, NormalCelBrush, tempX, maxY)
            sz1 = gra.Graphics.MeasureString("Actual:" & Str(Math.Round(M.DActual, 2)), PrintFont)
            tempX = CInt(tempX + sz1.Width + 5)
            gra.Graphics.DrawString("OK", PrintFont, NormalCelBrush, tempX, maxY)
        Else
            tempX = CInt(tempX + sz1.Width + 5)
            gra.Graphics.DrawString("Allow:" & Str(Math.Round(M.DAllow, 2)), PrintFont, ErrCelBrush, tempX, maxY)
            sz1 = gra.Graphics.MeasureString("Allow:" & Str(Math.Round(M.DAllow, 2)), PrintFont)
            tempX = CInt(tempX + sz1.Width + 5)
            gra.Graphics.DrawString("Actual:" & Str(Math.Round(M.DActual, 2)), PrintFont, ErrCelBrush, tempX, maxY)
            sz1 = gra.Graphics.MeasureString("Actual:" & Str(Math.Round(M.DActual, 2)), PrintFont)
            tempX = CInt(tempX + sz1.Width + 5)
            gra.Graphics.DrawString("xOK", PrintFont, ErrCelBrush, tempX, maxY)

        End If
        ' RefY marks the bottom of the text block. Every diagram y-coordinate below is offset by
        ' it, so adding text lines above moves the whole diagram down the page.
        RefY = maxY


        'Draw Work Name
        sz1 = gra.Graphics.MeasureString(M.TypeSlab, PrintFont)
        ' The slab type is centred in the 300-unit box at 150 - width / 2 + Left. A width of 80
        ' gives Left + 110. It sits two lines below RefY, and the panel type sits three lines
        ' below.
        tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
        maxY = CInt((sz1.Height * 2) + RefY)
        gra.Graphics.DrawString(M.TypeSlab, PrintFont, TitleCelBrush, tempX, maxY)
        sz1 = gra.Graphics.MeasureString(M.TypeOfPanel, PrintFont)
        tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
        maxY = CInt((sz1.Height * 3) + RefY)
        gra.Graphics.DrawString(M.TypeOfPanel, PrintFont, TitleCelBrush, tempX, maxY)

        sz1 = gra.Graphics.MeasureString("lx=" & Str(Math.Round(M.lx, 3)) & "m", PrintFont)
        tempX = CInt(tempX + middle / 2 - (sz1.Width / 2))
        maxY = CInt(maxY + sz1.Height + RefY)
        sz1 = gra.Graphics.MeasureString("ly=" & Str(Math.Round(M.ly, 3)) & "m", PrintFont)
        tempX = CInt(tempX + middle - (sz1.Width / 2))
        maxY = CInt(maxY + sz1.Height + RefY)

        '---------------------------------------------------------------------------------------------------------
        ' Position of member
        '---------------------------------------------------------------------------------------------------------
        'find point of rectangle

        X = CInt((pageHiX / 4) + 15 + gra.MarginBounds.Left)
        ' The rectangle spans X = 75 + 15 + Left to barLx = 225 - 15 + Left, which is 120 units
        ' wide and centred on 150. Vertically it runs from pageHiY / 4 to 3 × pageHiY / 4 below
        ' RefY. CInt rounds halves to even, so with RefY = 0 the top is at 112 and the bottom at
        ' 338.
        y = CInt((pageHiY / 4) + RefY)
        barLx = CInt((pageHiX / 4 * 3) - 15 + gra.MarginBounds.Left)
        barLY = y

        minx = X
        ' Setting miny also sets minY, and setting maxy overwrites the text cursor maxY. This is
        ' harmless because RefY already holds the text position.
        miny = CInt((pageHiY / 4 * 3) + RefY)
        maxx = barLx
        maxy = miny
        '
        ' Rectangle
        gra.Graphics.DrawLine(LineCelPen, X, y, barLx, barLY)
        ' The edges are drawn top, right, bottom, left. barLY equals y, so the top edge is
        ' horizontal.
        gra.Graphics.DrawLine(LineCelPen, barLx, barLY, maxx, maxy)
        gra.Graphics.DrawLine(LineCelPen, maxx, maxy, minx, miny)
        gra.Graphics.DrawLine(LineCelPen, minx, miny, X, y)

        '---------------------------------------------------------------------------------------------------------
        ' Dimension Caption
        '---------------------------------------------------------------------------------------------------------

        sz1 = gra.Graphics.MeasureString(Str(M.Thick) & "mm", PrintFont)
        ' The thickness caption is centred horizontally and placed one line above the vertical
        ' middle of the box.
        tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
        tempY = CInt(pageHiY / 2 - sz1.Height + RefY)
        gra.Graphics.DrawString(Str(M.Thick) & "mm", PrintFont, NormalCelBrush, tempX, tempY)

        ' This measurement of the lx caption stays in sz1 through the ly dimension lines at 277 to
        ' 283. The ly line's x offset therefore depends on the lx caption's width.
        sz1 = gra.Graphics.MeasureString("lx=" & Str(Math.Round(M.lx, 3)) & "m", PrintFont)

        tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
        ' The lx caption sits three lines above the top edge. Its dimension line runs two lines
        ' above, from X to barLx.
        tempY = CInt(Y - (sz1.Height * 3))
        gra.Graphics.DrawString("lx=" & Str(Math.Round(M.lx, 3)) & "m", PrintFont, NormalCelBrush, tempX, tempY)
        gra.Graphics.DrawLine(LineCelPen, X, Y - (sz1.Height * 2), barLx, barLY - (sz1.Height * 2))

        tempX = 5 + gra.MarginBounds.Left
        ' The ly caption is placed at the left margin, four lines above the vertical middle.
        tempY = CInt(pageHiY / 2 - (sz1.Height * 4) + RefY)
        gra.Graphics.DrawString("ly=" & Str(Math.Round(M.ly, 3)) & "m", PrintFont, NormalCelBrush, tempX, tempY)
        ' The vertical ly dimension line sits at X minus the lx caption width. It is drawn as two
        ' segments: from the top edge to four lines above the middle, and from two lines below the
        ' middle to the bottom edge. The gap between them is where the ly text sits.
        gra.Graphics.DrawLine(LineCelPen, calc.NCSng(X) - sz1.Width, calc.NCSng(Y), calc.NCSng(X) - sz1.Width, calc.NCSng(pageHiY / 2) - (sz1.Height * 4) + RefY)
        gra.Graphics.DrawLine(LineCelPen, calc.NCSng(X) - sz1.Width, calc.NCSng(pageHiY / 2) + sz1.Height * 2 + RefY, calc.NCSng(X) - sz1.Width, calc.NCSng(maxy))

        ' Short 5-unit strokes mark the ends of the lx dimension line, each pointing inward from
        ' its end.
        gra.Graphics.DrawLine(LineCelPen, X, Y - (sz1.Height * 2) - 1, X + 5, Y - (sz1.Height * 2) - 1)
        gra.Graphics.DrawLine(LineCelPen, barLx, Y - (sz1.Height * 2) - 1, barLx - 5, Y - (sz1.Height * 2) - 1)
        ' Short 5-unit strokes mark the ends of the ly line, one unit to its left, running inward
        ' from the top and bottom edges.
        gra.Graphics.DrawLine(LineCelPen, CSng(X) - sz1.Width - 1, Y, CSng(X) - sz1.Width - 1, Y + 5)
        gra.Graphics.DrawLine(LineCelPen, CSng(X) - sz1.Width - 1, maxy, CSng(X) - sz1.Width - 1, maxy - 5)

        'Write reinforcement
        If M.TypeSlab = "Simply Supported Slab" Then
            'Row TOP
            sz1 = gra.Graphics.MeasureString("[BOT BAR]", PrintFont)
            ' For a simply supported slab, every edge is labelled "[BOT BAR]" in gray. The
            ' top-edge label starts at pageHiX / 10 = 30 units inside the margin, two lines above
            ' the top edge.
            tempX = CInt(pageHiX / 10 + gra.MarginBounds.Left)
            tempY = CInt(Y - (sz1.Height * 2))
            gra.Graphics.DrawString("[BOT BAR]", PrintFont, ReinfCelBrush, tempX, tempY)
            ' The bar text is ReinfType, then size through Str, then spacing through Format "   0"
            ' and Trim. ReinfType "T", RSize 12 and RSpcX 200 give "(T 12-200c/c)".
            sz1 = gra.Graphics.MeasureString("(" & Trim(MTp.ReinfType) & Str(MTp.RSize) & "-" _
            & Trim(Format(MTp.RSpcX, "   0")) & "c/c)", PrintFont)
            tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
            tempY = CInt(Y - (sz1.Height * 2))
            gra.Graphics.DrawString("(" & Trim(MTp.ReinfType) & Str(MTp.RSize) & "-" _
            & Trim(Format(MTp.RSpcX, "   0")) & "c/c)", PrintFont, ReinfCelBrush, tempX, tempY)

            ' The shear breakdown appears only when the FormDefault option is checked. V.DL =
            ' BetaV × lx × (selfweight + DL), so BetaV 0.4, lx 4 and a total dead load of 6 give
            ' 9.60.
            If FormDefault.chkShowGraphicLoad.Checked = True Then
                sz1 = gra.Graphics.MeasureString("V.DL=" & Format((MTp.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont)
                tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                tempY = Y
                gra.Graphics.DrawString("V.DL=" & Format((MTp.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)
                ' V.IL uses the same BetaV and lx with the imposed load IL only, and is formatted
                ' to two decimals.
                sz1 = gra.Graphics.MeasureString("V.IL=" & Format((MTp.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont)
                tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                tempY = CInt(Y + sz1.Height)
                gra.Graphics.DrawString("V.IL=" & Format((MTp.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)
                ' Vs is printed from the stored V to three decimals. It is not recomputed from the
                ' two lines above.
                sz1 = gra.Graphics.MeasureString("Vs=" & Format(MTp.V, "##0.000") & "kN/m", PrintFont)
                tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                tempY = CInt(Y + (sz1.Height * 2))
                gra.Graphics.DrawString("Vs=" & Format(MTp.V, "##0.000") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)
            End If

            'Row BOTTOM
            sz1 = gra.Graphics.MeasureString("[BOT BAR]", PrintFont)
            tempX = CInt(pageHiX / 10 + gra.MarginBounds.Left)
            ' Bottom-edge labels start one line below the bottom edge. The optional breakdown
            ' follows two to four lines below.
            tempY = CInt(maxy + sz1.Height)
            gra.Graphics.DrawString("[BOT BAR]", PrintFont, ReinfCelBrush, tempX, tempY)
            sz1 = gra.Graphics.MeasureString("(" & Trim(MBtm.ReinfType) & Str(MBtm.RSize) & "-" _
            & Trim(Format(MBtm.RSpcX, "   0")) & "c/c)", PrintFont)
            tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
            tempY = CInt(maxy + sz1.Height)
            gra.Graphics.DrawString("(" & Trim(MBtm.ReinfType) & Str(MBtm.RSize) & "-" _
            & Trim(Format(MBtm.RSpcX, "   0")) & "c/c)", PrintFont, ReinfCelBrush, tempX, tempY)
            If FormDefault.chkShowGraphicLoad.Checked = True Then
                sz1 = gra.Graphics.MeasureString("V.DL=" & Format((MBtm.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont)
                tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                tempY = CInt(maxy + (sz1.Height * 2))
                gra.Graphics.DrawString("V.DL=" & Format((MBtm.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)
                sz1 = gra.Graphics.MeasureString("V.IL=" & Format((MBtm.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont)
                tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                tempY = CInt(maxy + (sz1.Height * 3))
                gra.Graphics.DrawString("V.IL=" & Format((MBtm.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)
                sz1 = gra.Graphics.MeasureString("Vs=" & Format(MBtm.V, "##0.000") & "kN/m", PrintFont)
                tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                tempY = CInt(maxy + (sz1.Height * 4))
                gra.Graphics.DrawString("Vs=" & Format(MBtm.V, "##0.000") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)
            End If

            'Row RIGHT
            sz1 = gra.Graphics.MeasureString("[BOT BAR]", PrintFont)
            ' Right-edge text is right-aligned to the box's right side at pageHiX - width + Left.
            ' It is stacked around the vertical middle: label 3 lines above, bar text 2 above,
            ' V.DL 1 above, V.IL at the middle and Vs 1 below.
            tempX = CInt(pageHiX - sz1.Width + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 - (sz1.Height * 3) + RefY)
            gra.Graphics.DrawString("[BOT BAR]", PrintFont, ReinfCelBrush, tempX, tempY)
            sz1 = gra.Graphics.MeasureString("(" & Trim(MRt.ReinfType) & Str(MRt.RSize) & "-" _
            & Trim(Format(MRt.RSpcX, "   0")) & "c/c)", PrintFont)
            tempX = CInt(pageHiX - sz1.Width + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 - (sz1.Height * 2) + RefY)
            gra.Graphics.DrawString("(" & Trim(MRt.ReinfType) & Str(MRt.RSize) & "-" _
            & Trim(Format(MRt.RSpcX, "   0")) & "c/c)", PrintFont, ReinfCelBrush, tempX, tempY)
            If FormDefault.chkShowGraphicLoad.Checked = True Then
                sz1 = gra.Graphics.MeasureString("V.DL=" & Format((MRt.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont)
                tempX = CInt(pageHiX - sz1.Width + gra.MarginBounds.Left)
                tempY = CInt(pageHiY / 2 - (sz1.Height) + RefY)
                gra.Graphics.DrawString("V.DL=" & Format((MRt.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)
                sz1 = gra.Graphics.MeasureString("V.IL=" & Format((MRt.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont)
                tempX = CInt(pageHiX - sz1.Width + gra.MarginBounds.Left)
                tempY = CInt(pageHiY / 2 + RefY)
                gra.Graphics.DrawString("V.IL=" & Format((MRt.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)
                sz1 = gra.Graphics.MeasureString("Vs=" & Format(MRt.V, "##0.000") & "kN/m", PrintFont)
                tempX = CInt(pageHiX - sz1.Width + gra.MarginBounds.Left)
                tempY = CInt(pageHiY / 2 + sz1.Height + RefY)
                gra.Graphics.DrawString("Vs=" & Format(MRt.V, "##0.000") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)
            End If

            'Row LEFT
            sz1 = gra.Graphics.MeasureString("[BOT BAR]", PrintFont)
            ' Left-edge text uses the same vertical stacking as the right edge, flush with the
            ' left margin.
            tempX = CInt(0 + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 - (sz1.Height * 3) + RefY)
            gra.Graphics.DrawString("[BOT BAR]", PrintFont, ReinfCelBrush, tempX, tempY)
            sz1 = gra.Graphics.MeasureString("(" & Trim(MLf.ReinfType) & Str(MLf.RSize) & "-" _
            & Trim(Format(MLf.RSpcX, "   0")) & "c/c)", PrintFont)
            tempX = CInt(0 + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 - (sz1.Height * 2) + RefY)
            gra.Graphics.DrawString("(" & Trim(MLf.ReinfType) & Str(MLf.RSize) & "-" _
            & Trim(Format(MLf.RSpcX, "   0")) & "c/c)", PrintFont, ReinfCelBrush, tempX, tempY)
            If FormDefault.chkShowGraphicLoad.Checked = True Then
                sz1 = gra.Graphics.MeasureString("V.DL=" & Format((MLf.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont)
                tempX = CInt(0 + gra.MarginBounds.Left)
                tempY = CInt(pageHiY / 2 - (sz1.Height) + RefY)
                gra.Graphics.DrawString("V.DL=" & Format((MLf.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)

                sz1 = gra.Graphics.MeasureString("V.IL=" & Format((MLf.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont)
                tempX = CInt(0 + gra.MarginBounds.Left)
                tempY = CInt(pageHiY / 2 + RefY)
                gra.Graphics.DrawString("V.IL=" & Format((MLf.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)

                sz1 = gra.Graphics.MeasureString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", PrintFont)
                tempX = CInt(0 + gra.MarginBounds.Left)
                tempY = CInt(pageHiY / 2 + sz1.Height + RefY)
                gra.Graphics.DrawString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", PrintFont, ReinfCelBrush, tempX, tempY)
            End If

        ElseIf M.TypeSlab = "Restrainted Slab" Or M.TypeSlab = "Continuous Slab" Or M.TypeSlab = "Cantilever Slab" Then

            ' Restrained and continuous slabs get black labels on the top, bottom and right edges.
            ' A cantilever skips all three and labels only the left edge.
            If M.TypeSlab <> "Cantilever Slab" Then
                'Row TOP
                tempX = CInt(pageHiX / 10 + gra.MarginBounds.Left)
                ' sz1 here still holds an earlier measurement. Only its line height is used, so
                ' the value is the same as for any PrintFont string.
                tempY = CInt(Y - (sz1.Height * 2))
                gra.Graphics.DrawString("[TOP BAR]", PrintFont, NormalCelBrush, tempX, tempY)
                sz1 = gra.Graphics.MeasureString("(" & Trim(MTp.ReinfType) & Str(MTp.RSize) & "-" _
                & Trim(Format(MTp.RSpcX, "   0")) & "c/c)", PrintFont)
                tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                tempY = CInt(Y - (sz1.Height * 2))
                gra.Graphics.DrawString("(" & Trim(MTp.ReinfType) & Str(MTp.RSize) & "-" _
                 & Trim(Format(MTp.RSpcX, "   0")) & "c/c)", PrintFont, NormalCelBrush, tempX, tempY)

                sz1 = gra.Graphics.MeasureString("[TOP BAR]", PrintFont)
                If FormDefault.chkShowGraphicLoad.Checked = True Then
                    ' The breakdown formulas match the simply supported case, but are drawn in
                    ' black.
                    sz1 = gra.Graphics.MeasureString("V.DL=" & Format((MTp.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont)
                    tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                    tempY = Y
                    gra.Graphics.DrawString("V.DL=" & Format((MTp.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                    sz1 = gra.Graphics.MeasureString("V.IL=" & Format((MTp.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont)
                    tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                    tempY = CInt(Y + sz1.Height)
                    gra.Graphics.DrawString("V.IL=" & Format((MTp.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                    sz1 = gra.Graphics.MeasureString("Vs=" & Format(MTp.V, "##0.000") & "kN/m", PrintFont)
                    tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                    tempY = CInt(Y + (sz1.Height * 2))
                    gra.Graphics.DrawString("Vs=" & Format(MTp.V, "##0.000") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                End If
                'Row BOTTOM
                sz1 = gra.Graphics.MeasureString("[BOT BAR]", PrintFont)
                tempX = CInt(pageHiX / 10 + gra.MarginBounds.Left)
                ' The bottom label and bar text sit one line below the bottom edge, with the
                ' breakdown stacked beneath them.
                tempY = CInt(maxy + sz1.Height)
                gra.Graphics.DrawString("[BOT BAR]", PrintFont, NormalCelBrush, tempX, tempY)
                sz1 = gra.Graphics.MeasureString("(" & Trim(MBtm.ReinfType) & Str(MBtm.RSize) & "-" _
                & Trim(Format(MBtm.RSpcX, "   0")) & "c/c)", PrintFont)
                tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                tempY = CInt(maxy + sz1.Height)
                gra.Graphics.DrawString("(" & Trim(MBtm.ReinfType) & Str(MBtm.RSize) & "-" _
                & Trim(Format(MBtm.RSpcX, "   0")) & "c/c)", PrintFont, NormalCelBrush, tempX, tempY)
                If FormDefault.chkShowGraphicLoad.Checked = True Then
                    sz1 = gra.Graphics.MeasureString("V.DL=" & Format((MBtm.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont)
                    tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                    tempY = CInt(maxy + (sz1.Height * 2))
                    gra.Graphics.DrawString("V.DL=" & Format((MBtm.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                    sz1 = gra.Graphics.MeasureString("V.IL=" & Format((MBtm.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont)
                    tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                    tempY = CInt(maxy + (sz1.Height * 3))
                    gra.Graphics.DrawString("V.IL=" & Format((MBtm.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                    sz1 = gra.Graphics.MeasureString("Vs=" & Format(MBtm.V, "##0.000") & "kN/m", PrintFont)
                    tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
                    tempY = CInt(maxy + (sz1.Height * 4))
                    gra.Graphics.DrawString("Vs=" & Format(MBtm.V, "##0.000") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                End If
                'Row RIGHT
                sz1 = gra.Graphics.MeasureString("[RIGHT BAR]", PrintFont)
                ' The right-edge label is measured first so the text can be right-aligned to the
                ' box edge.
                tempX = CInt(pageHiX - sz1.Width + gra.MarginBounds.Left)
                tempY = CInt(pageHiY / 2 - (sz1.Height * 3) + RefY)
                gra.Graphics.DrawString("[RIGHT BAR]", PrintFont, NormalCelBrush, tempX, tempY)
                sz1 = gra.Graphics.MeasureString("(" & Trim(MRt.ReinfType) & Str(MRt.RSize) & "-" _
                & Trim(Format(MRt.RSpcX, "   0")) & "c/c)", PrintFont)
                tempX = CInt(pageHiX - sz1.Width + gra.MarginBounds.Left)
                tempY = CInt(pageHiY / 2 - (sz1.Height * 2) + RefY)
                gra.Graphics.DrawString("(" & Trim(MRt.ReinfType) & Str(MRt.RSize) & "-" _
                & Trim(Format(MRt.RSpcX, "   0")) & "c/c)", PrintFont, NormalCelBrush, tempX, tempY)
                If FormDefault.chkShowGraphicLoad.Checked = True Then
                    sz1 = gra.Graphics.MeasureString("V.DL=" & Format((MRt.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont)
                    tempX = CInt(pageHiX - sz1.Width + gra.MarginBounds.Left)
                    tempY = CInt(pageHiY / 2 - (sz1.Height) + RefY)
                    gra.Graphics.DrawString("V.DL=" & Format((MRt.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                    sz1 = gra.Graphics.MeasureString("V.IL=" & Format((MRt.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont)
                    tempX = CInt(pageHiX - sz1.Width + gra.MarginBounds.Left)
                    tempY = CInt(pageHiY / 2 + RefY)
                    gra.Graphics.DrawString("V.IL=" & Format((MRt.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                    sz1 = gra.Graphics.MeasureString("Vs=" & Format(MRt.V, "##0.000") & "kN/m", PrintFont)
                    tempX = CInt(pageHiX - sz1.Width + gra.MarginBounds.Left)
                    tempY = CInt(pageHiY / 2 + sz1.Height + RefY)
                    gra.Graphics.DrawString("Vs=" & Format(MRt.V, "##0.000") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                End If
            End If

            'Row LEFT
            sz1 = gra.Graphics.MeasureString("[LEFT BAR]", PrintFont)
            ' The left edge is labelled for all three of these slab types.
            tempX = CInt(0 + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 - (sz1.Height * 3) + RefY)
            gra.Graphics.DrawString("[LEFT BAR]", PrintFont, NormalCelBrush, tempX, tempY)
            sz1 = gra.Graphics.MeasureString("(" & Trim(MLf.ReinfType) & Str(MLf.RSize) & "-" _
            & Trim(Format(MLf.RSpcX, "   0")) & "c/c)", PrintFont)
            tempX = CInt(0 + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 - (sz1.Height * 2) + RefY)
            gra.Graphics.DrawString("(" & Trim(MLf.ReinfType) & Str(MLf.RSize) & "-" _
            & Trim(Format(MLf.RSpcX, "   0")) & "c/c)", PrintFont, NormalCelBrush, tempX, tempY)
            If FormDefault.chkShowGraphicLoad.Checked = True Then
                ' Non-cantilever slabs scale the left-edge shear by MLf.BetaV, like the other
                ' edges.
                If M.TypeSlab <> "Cantilever Slab" Then
                    sz1 = gra.Graphics.MeasureString("V.DL=" & Format((MLf.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont)
                    tempX = CInt(0 + gra.MarginBounds.Left)
                    tempY = CInt(pageHiY / 2 - (sz1.Height) + RefY)
                    gra.Graphics.DrawString("V.DL=" & Format((MLf.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL)), "##0.00") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)

                    sz1 = gra.Graphics.MeasureString("V.IL=" & Format((MLf.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont)
                    tempX = CInt(0 + gra.MarginBounds.Left)
                    tempY = CInt(pageHiY / 2 + RefY)
                    gra.Graphics.DrawString("V.IL=" & Format((MLf.BetaV * M.lx * M.IL), "##0.00") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)

                    sz1 = gra.Graphics.MeasureString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", PrintFont)
                    tempX = CInt(0 + gra.MarginBounds.Left)
                    tempY = CInt(pageHiY / 2 + sz1.Height + RefY)
                    gra.Graphics.DrawString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                Else
                    ' A cantilever instead takes the full span load plus the point load, without
                    ' BetaV. With lx 1.5, a total dead load of 6 and PtDL 10, V.DL = 9 + 10 =
                    ' 19.00.
                    sz1 = gra.Graphics.MeasureString("V.DL=" & Format((M.lx * (selfweight(M.density, M.Thick) + M.DL) + M.PtDL), "##0.00") & "kN/m", PrintFont)
                    tempX = CInt(0 + gra.MarginBounds.Left)
                    tempY = CInt(pageHiY / 2 - (sz1.Height) + RefY)
                    gra.Graphics.DrawString("V.DL=" & Format((M.lx * (selfweight(M.density, M.Thick) + M.DL) + M.PtDL), "##0.00") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)

                    ' The cantilever's imposed shear is lx × IL + PtIL.
                    sz1 = gra.Graphics.MeasureString("V.IL=" & Format((M.lx * M.IL + M.PtIL), "##0.00") & "kN/m", PrintFont)
                    tempX = CInt(0 + gra.MarginBounds.Left)
                    tempY = CInt(pageHiY / 2 + RefY)
                    gra.Graphics.DrawString("V.IL=" & Format((M.lx * M.IL + M.PtIL), "##0.00") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)

                    ' Vs still comes from MLf.V in both branches.
                    sz1 = gra.Graphics.MeasureString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", PrintFont)
                    tempX = CInt(0 + gra.MarginBounds.Left)
                    tempY = CInt(pageHiY / 2 + sz1.Height + RefY)
                    gra.Graphics.DrawString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", PrintFont, NormalCelBrush, tempX, tempY)
                End If
            End If

        End If


        'Row MiddleX
        If M.TypeSlab = "Cantilever Slab" Then
            ' A cantilever's mid-panel label reads "[TOP BAR]" in black. The X and Y bar lines are
            ' stacked one and two lines below the vertical middle.
            sz1 = gra.Graphics.MeasureString("[TOP BAR]", PrintFont)
            tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 + RefY)
            gra.Graphics.DrawString("[TOP BAR]", PrintFont, NormalCelBrush, tempX, tempY)
            sz1 = gra.Graphics.MeasureString("X(" & Trim(MMdX.ReinfType) & Str(MMdX.RSize) & "-" _
            & Trim(Format(MMdX.RSpcX, "   0")) & "c/c)", PrintFont)
            tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 + sz1.Height + RefY)
            gra.Graphics.DrawString("X(" & Trim(MMdX.ReinfType) & Str(MMdX.RSize) & "-" _
             & Trim(Format(MMdX.RSpcX, "   0")) & "c/c)", PrintFont, NormalCelBrush, tempX, tempY)

            sz1 = gra.Graphics.MeasureString("Y(" & Trim(MMdY.ReinfType) & Str(MMdY.RSize) & "-" _
            & Trim(Format(MMdY.RSpcX, "   0")) & "c/c)", PrintFont)
            tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 + (sz1.Height * 2) + RefY)
            gra.Graphics.DrawString("Y(" & Trim(MMdY.ReinfType) & Str(MMdY.RSize) & "-" _
             & Trim(Format(MMdY.RSpcX, "   0")) & "c/c)", PrintFont, NormalCelBrush, tempX, tempY)
        Else
            ' All other slab types label the mid-panel "[BOT BAR]" in gray, with the same X and Y
            ' stacking.
            sz1 = gra.Graphics.MeasureString("[BOT BAR]", PrintFont)
            tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 + RefY)
            gra.Graphics.DrawString("[BOT BAR]", PrintFont, ReinfCelBrush, tempX, tempY)
            sz1 = gra.Graphics.MeasureString("X(" & Trim(MMdX.ReinfType) & Str(MMdX.RSize) & "-" _
            & Trim(Format(MMdX.RSpcX, "   0")) & "c/c)", PrintFont)
            tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 + sz1.Height + RefY)
            gra.Graphics.DrawString("X(" & Trim(MMdX.ReinfType) & Str(MMdX.RSize) & "-" _
             & Trim(Format(MMdX.RSpcX, "   0")) & "c/c)", PrintFont, ReinfCelBrush, tempX, tempY)
            '
            sz1 = gra.Graphics.MeasureString("Y(" & Trim(MMdY.ReinfType) & Str(MMdY.RSize) & "-" _
            & Trim(Format(MMdY.RSpcX, "   0")) & "c/c)", PrintFont)
            tempX = CInt(pageHiX / 2 - sz1.Width / 2 + gra.MarginBounds.Left)
            tempY = CInt(pageHiY / 2 + (sz1.Height * 2) + RefY)
            gra.Graphics.DrawString("Y(" & Trim(MMdY.ReinfType) & Str(MMdY.RSize) & "-" _
             & Trim(Format(MMdY.RSpcX, "   0")) & "c/c)", PrintFont, ReinfCelBrush, tempX, tempY)
        End If

        'write date
        tempY = CInt(pageHiY + sz1.Height + RefY)
        ' The date is printed one line below the bottom of the 450-unit box. tempX is left over
        ' from the last centred Y bar line, so it is not aligned to the margin.
        gra.Graphics.DrawString("Date:" & Now.Date, PrintFont, ReinfCelBrush, tempX, tempY)

        ' When the FormData top-edge box is unchecked, the top edge is hatched with short diagonal
        ' ticks rising 5 units. The step is (barLx - X) / 20 = 120 / 20 = 6, so offsets run from 0
        ' to 120 and give 21 ticks. X and barLx are fixed, so the step is never zero and the loop
        ' always ends.
        If FormData.chkTp.Checked = False Then
            offset = 0
            While X + offset <= barLx
                gra.Graphics.DrawLine(LineCelPen, X + offset, Y, X + offset + 5, CInt(Y - 5))
                offset = CInt(offset + (barLx - X) / 20)
            End While
        End If
        '
        If FormData.chkBtm.Checked = False Then
            offset = 0
            While X + offset <= barLx
                ' Bottom-edge ticks hang below the edge, with the same 6-unit spacing.
                gra.Graphics.DrawLine(LineCelPen, X + offset, maxy + 5, X + offset + 5, maxy)
                offset = CInt(offset + (barLx - X) / 20)
            End While
        End If

        If FormData.chkLf.Checked = False Then
            offset = 0
            ' Left-edge ticks use the same horizontal step of 6 along the vertical edge. With RefY
            ' = 0 the edge is 226 units tall, giving 38 ticks that point outward to the left.
            While Y + offset <= maxy
                gra.Graphics.DrawLine(LineCelPen, X, Y + offset, CInt(X - 5), CInt(Y + offset + 5))
                offset = CInt(offset + (barLx - X) / 20)
            End While
        End If

        If FormData.chkRt.Checked = False Then
            offset = 0
            While Y + offset <= maxy
                ' Right-edge ticks point outward to the right, with the same spacing as the left
                ' edge.
                gra.Graphics.DrawLine(LineCelPen, barLx, Y + offset, barLx + 5, CInt(Y + offset - 5))
                offset = CInt(offset + (barLx - X) / 20)
            End While
        End If

        ' Setting HasMorePages to False ends the job after this page.
        gra.HasMorePages = False
        ' These dispose calls are late-bound on the Object-typed fonts.
        ListFont.dispose()
        PrintFont.dispose()
        '
        ' dispose objects
        '
        NormalCelBrush.Dispose()
        ' Every brush and pen is created anew each time the handler runs, so all of them are
        ' released here before it returns.
        ErrCelBrush.Dispose()
        TitleCelBrush.Dispose()
        LineCelPen.Dispose()
        ReinfCelBrush.Dispose()
        NewCelPen.Dispose()

    End Sub
End Class
