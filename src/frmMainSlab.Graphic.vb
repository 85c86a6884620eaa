' Draws a schematic of a slab panel straight onto the form surface, built from values read through
' M and the MTp, MBtm, MRt, MLf, MMdX and MMdY objects. DisplayGraphic draws in a fixed order. It
' writes the title lines, then the panel rectangle with lx and ly dimension lines and the
' thickness. Next come reinforcement texts around the edges and in the middle, chosen by
' M.TypeSlab, and finally short hatch marks along the edges. Checkboxes on FormDefault and
' FormData decide whether load texts and hatching appear. The shared CurrentIsRepaint flag
' controls whether the surface is cleared first; the method resets the flag after clearing.
Partial Public Class frmMainSlab
    Inherits Form

    ''' <summary>
    ''' Safe to call repeatedly, because each call creates and disposes its own Graphics, font, pens
    ''' and brushes. Coordinates come from Me.Width and Me.Height on every call, so a resized form
    ''' gets a rescaled drawing.
    ''' </summary>
    Sub DisplayGraphic()
        ' myFont is typed Object, so each MeasureString and DrawString call that receives it is
        ' resolved at run time, and so is the closing Dispose.
        Dim myFont As Object = New Font("Tahoma", 7, FontStyle.Regular)
        Dim myBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim myBrush2 As SolidBrush = New SolidBrush(Color.Blue)
        Dim MyPen As Pen = New Pen(Color.Black)
        ' This gray brush is used only for the thickness text and for the middle reinforcement
        ' block of non-cantilever slabs.
        Dim MyBrush1 As SolidBrush = New SolidBrush(Color.Gray)
        Dim myPen2 As Pen = New Pen(Color.Black)

        Dim myGraphic As Graphics
        Dim mySize As SizeF
        Dim I As Integer
        Dim POSY1 As Integer
        Dim POSY2 As Integer
        Dim POSX1 As Integer
        Dim POSX2 As Integer
        Dim MVolX As Integer
        ' Output from CreateGraphics is not retained by the form; anything that repaints the form
        ' erases it until DisplayGraphic runs again.
        myGraphic = Me.CreateGraphics()

        ' The surface is cleared only when CurrentIsRepaint is set, otherwise the new drawing
        ' lands on top of whatever pixels are already there. Resetting the flag means later calls
        ' overlay again until other code sets it.
        If CurrentIsRepaint Then
            myGraphic.Clear(Me.BackColor)
            CurrentIsRepaint = False
        End If

        'DRAW TYPE
        mySize = myGraphic.MeasureString(M.TypeSlab, myFont)

        ' POSY1 is still 0 here, so the type text sits at the top edge. Assigning the Double
        ' result to an Integer rounds it: a 400 px form and a 57.3 px text give 200 - 28.65 =
        ' 171.35, stored as 171.
        POSX1 = Me.Width / 2 - mySize.Width / 2
        myGraphic.DrawString(M.TypeSlab, myFont, myBrush2, POSX1, POSY1)

        'DRAW TYPEofPanel
        mySize = myGraphic.MeasureString(M.TypeOfPanel, myFont)
        POSX1 = Me.Width / 2 - mySize.Width / 2
        ' Each title line moves down by the height of the text just measured; every string uses
        ' the same font, so rows are evenly spaced.
        POSY1 = POSY1 + mySize.Height
        myGraphic.DrawString(M.TypeOfPanel, myFont, myBrush2, POSX1, POSY1)

        'DRAW PANEL SIZE
        mySize = myGraphic.MeasureString("lx=" & Str(Math.Round(M.lx, 3)) & "m", myFont)
        POSX1 = POSX1 + POSX2 / 2 - mySize.Width / 2
        POSY1 += mySize.Height
        mySize = myGraphic.MeasureString("ly=" & Str(Math.Round(M.ly, 3)) & "m", myFont)
        POSX1 = POSX1 + MVolX - mySize.Width / 2
        POSY1 += mySize.Height

        'RECTANLE DRAW
        POSX2 = Me.Width / 4 + 15
        ' Together with POSX2 set just above, the rectangle covers the middle half of the form,
        ' inset 15 px on each side horizontally. For example, a 400×300 form gives x from 115 to
        ' 285 and y from 75 to 225.
        Dim BtmX As Integer = Me.Width / 4 * 3 - 15
        POSY2 = Me.Height / 4
        Dim BtmY As Integer = Me.Height / 4 * 3

        ' The four sides are drawn top, right, bottom, left. POSX2, POSY2, BtmX and BtmY stay the
        ' edge coordinates for the labels and hatching further down.
        myGraphic.DrawLine(MyPen, POSX2, POSY2, BtmX, POSY2)
        myGraphic.DrawLine(MyPen, BtmX, POSY2, BtmX, BtmY)
        myGraphic.DrawLine(MyPen, BtmX, BtmY, POSX2, BtmY)
        myGraphic.DrawLine(MyPen, POSX2, BtmY, POSX2, POSY2)

        'DRAW SECTION DEPTH
        mySize = myGraphic.MeasureString(Str(M.Thick) & "mm", myFont)
        ' The thickness text ends at mid-height (its top is at Height/2 minus one text height), so
        ' it sits directly above the middle reinforcement block that starts at Height/2.
        POSX1 = Me.Width / 2 - mySize.Width / 2
        POSY1 = Me.Height / 2 - mySize.Height
        myGraphic.DrawString(Str(M.Thick) & "mm", myFont, MyBrush1, POSX1, POSY1)

        'LX
        mySize = myGraphic.MeasureString("lx=" & Str(Math.Round(M.lx, 3)) & "m", myFont)
        POSX1 = Me.Width / 2 - mySize.Width / 2
        ' The lx label goes three text heights above the rectangle and its dimension line two
        ' heights above. mySize keeps this label's size and is reused by the ly drawing and the
        ' [TOP BAR] placement below.
        POSY1 = POSY2 - (mySize.Height * 3)
        myGraphic.DrawString("lx=" & Str(Math.Round(M.lx, 3)) & "m", myFont, myBrush, POSX1, POSY1)

        'LINE LX
        myGraphic.DrawLine(MyPen, POSX2, POSY2 - (mySize.Height * 2), BtmX, POSY2 - (mySize.Height * 2))
        ' POSX2 is moved left temporarily so the ly dimension line sits left of the rectangle; it
        ' must be restored before the lx ticks and the hatch loops, which treat POSX2 as the
        ' rectangle's left edge.
        POSX2 = Me.Width / 8 + 15

        'LY
        POSX1 = 5
        ' The ly text is drawn at x = 5, while its dimension line's x is Width/8 + 15 minus the
        ' width of the lx label that mySize still holds.
        POSY1 = Me.Height / 2 - (mySize.Height * 4)
        myGraphic.DrawString("ly=" & Str(Math.Round(M.ly, 3)) & "m", myFont, myBrush, POSX1, POSY1)
        ' The vertical ly line is drawn as two segments, from the rectangle top down to Height/2 -
        ' 4h and from Height/2 + 2h down to the bottom edge, with h the lx text height, leaving a
        ' gap between them.
        myGraphic.DrawLine(MyPen, calc.NCSng(POSX2) - mySize.Width, calc.NCSng(POSY2), calc.NCSng(POSX2) - mySize.Width, calc.NCSng(Me.Height / 2) - (mySize.Height * 4))
        myGraphic.DrawLine(MyPen, calc.NCSng(POSX2) - mySize.Width, calc.NCSng(Me.Height / 2) + (mySize.Height * 2), calc.NCSng(POSX2) - mySize.Width, calc.NCSng(BtmY))
        ' These 5 px stubs run inward from the ends of the ly line, one pixel to its left, marking
        ' where the dimension starts and stops.
        myGraphic.DrawLine(MyPen, CSng(POSX2) - mySize.Width - 1, CSng(POSY2), CSng(POSX2) - mySize.Width - 1, CSng(POSY2 + 5))
        myGraphic.DrawLine(MyPen, CSng(POSX2) - mySize.Width - 1, CSng(BtmY), CSng(POSX2) - mySize.Width - 1, CSng(BtmY - 5))
        ' Restores the rectangle's left edge; without this the lx ticks and all hatching would
        ' start at Width/8 + 15.
        POSX2 = Me.Width / 4 + 15
        ' 5 px horizontal stubs at each end of the lx line, one pixel above it, pointing inward.
        myGraphic.DrawLine(MyPen, CSng(POSX2), CSng(POSY2) - (mySize.Height * 2) - 1, CSng(POSX2 + 5), CSng(POSY2) - (mySize.Height * 2) - 1)
        myGraphic.DrawLine(MyPen, CSng(BtmX), CSng(POSY2) - (mySize.Height * 2) - 1, CSng(BtmX - 5), CSng(POSY2) - (mySize.Height * 2) - 1)

        'SHOW VALUE REINFORCEMENT
        If M.TypeSlab = "Simply Supported Slab" Then
            'REINF TOP BAR

            mySize = myGraphic.MeasureString("[TOP BAR]", myFont)
            ' TypeSlab is compared to exact strings. For this type every edge gets a label row and
            ' a spec row, plus three load rows when chkShowGraphicLoad is checked.
            POSX1 = Me.Width / 10
            POSY1 = CSng(POSY2) - mySize.Height * 2
            myGraphic.DrawString("[TOP BAR]", myFont, myBrush, POSX1, POSY1)


            ' Str puts a leading space before a non-negative number and "###0" rounds to a whole
            ' number, so RSize 12 and RSpcX 199.6 give ReinfType followed by " 12-200c/c)".
            mySize = myGraphic.MeasureString("(" & Trim(MTp.ReinfType) & Str(MTp.RSize) & "-" & Trim(Format(MTp.RSpcX, "###0")) & "c/c)", myFont)
            POSX1 = Me.Width / 2 - mySize.Width / 2
            POSY1 = CSng(POSY2) - mySize.Height * 2
            myGraphic.DrawString("(" & Trim(MTp.ReinfType) & Str(MTp.RSize) & "-" & Trim(Format(MTp.RSpcX, "###0")) & "c/c)", myFont, myBrush, POSX1, POSY1)

            If FormDefault.chkShowGraphicLoad.Checked = True Then
                ' The dead-load text is BetaV × lx × (selfweight + DL). For example, BetaV 0.5, lx
                ' 4, selfweight 3.6 and DL 1.0 give 0.5 × 4 × 4.6 = 9.20 kN/m.
                mySize = myGraphic.MeasureString("V.DL=" & Format(MTp.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont)
                POSX1 = Me.Width / 2 - mySize.Width / 2
                ' The top edge's load rows are drawn inside the rectangle, starting at its top
                ' edge and going down one text height per row.
                POSY1 = POSY2
                myGraphic.DrawString("V.DL=" & Format(MTp.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("V.IL=" & Format(MTp.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont)
                POSX1 = Me.Width / 2 - mySize.Width / 2
                POSY1 = CSng(POSY2) + mySize.Height
                myGraphic.DrawString("V.IL=" & Format(MTp.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                ' Vs prints the stored V directly, with three decimals, rather than deriving it
                ' from the two loads above.
                mySize = myGraphic.MeasureString("Vs=" & Format(MTp.V, "##0.000") & "kN/m", myFont)
                POSX1 = Me.Width / 2 - mySize.Width / 2
                POSY1 = CSng(POSY2) + mySize.Height * 2
                myGraphic.DrawString("Vs=" & Format(MTp.V, "##0.000") & "kN/m", myFont, myBrush, POSX1, POSY1)
            End If

            'REINF BOT BAR
            mySize = myGraphic.MeasureString("[BOT BAR]", myFont)
            POSX1 = Me.Width / 10

            ' The bottom label and spec share the row one text height below the bottom edge; the
            ' load rows continue at two, three and four heights below.
            POSY1 = BtmY + mySize.Height
            myGraphic.DrawString("[BOT BAR]", myFont, myBrush, POSX1, POSY1)

            mySize = myGraphic.MeasureString("(" & Trim(MBtm.ReinfType) & Str(MBtm.RSize) & "-" & Trim(Format(MBtm.RSpcX, "###0")) & "c/c)", myFont)
            POSX1 = Me.Width / 2 - mySize.Width / 2
            POSY1 = BtmY + mySize.Height
            myGraphic.DrawString("(" & Trim(MBtm.ReinfType) & Str(MBtm.RSize) & "-" & Trim(Format(MBtm.RSpcX, "###0")) & "c/c)", myFont, myBrush, POSX1, POSY1)

            If FormDefault.chkShowGraphicLoad.Checked = True Then
                mySize = myGraphic.MeasureString("V.DL=" & Format(MBtm.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont)
                POSX1 = Me.Width / 2 - mySize.Width / 2
                POSY1 = BtmY + mySize.Height * 2
                myGraphic.DrawString("V.DL=" & Format(MBtm.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("V.IL=" & Format(MBtm.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont)
                POSX1 = Me.Width / 2 - mySize.Width / 2
                POSY1 = BtmY + mySize.Height * 3
                myGraphic.DrawString("V.IL=" & Format(MBtm.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("Vs=" & Format(MBtm.V, "##0.000") & "kN/m", myFont)
                POSX1 = Me.Width / 2 - mySize.Width / 2
                POSY1 = BtmY + mySize.Height * 4
                myGraphic.DrawString("Vs=" & Format(MBtm.V, "##0.000") & "kN/m", myFont, myBrush, POSX1, POSY1)
            End If

            'REINF RT BAR
            mySize = myGraphic.MeasureString("[RIGHT BAR]", myFont)
            ' Each right-side row is placed 1.5 of its own width from the right edge, so rows of
            ' different length do not line up. A 60 px text on a 400 px form starts at 310 and
            ' ends 30 px from the edge.
            POSX1 = Me.Width - mySize.Width * 1.5
            ' Right and left columns use the same five rows, from Height/2 - 3h to Height/2 + h.
            POSY1 = Me.Height / 2 - mySize.Height * 3
            myGraphic.DrawString("[RIGHT BAR]", myFont, myBrush, POSX1, POSY1)

            mySize = myGraphic.MeasureString("(" & Trim(MRt.ReinfType) & Str(MRt.RSize) & "-" & Trim(Format(MRt.RSpcX, "###0")) & "c/c)", myFont)
            POSX1 = Me.Width - mySize.Width * 1.5
            POSY1 = Me.Height / 2 - mySize.Height * 2
            myGraphic.DrawString("(" & Trim(MRt.ReinfType) & Str(MRt.RSize) & "-" & Trim(Format(MRt.RSpcX, "###0")) & "c/c)", myFont, myBrush, POSX1, POSY1)

            If FormDefault.chkShowGraphicLoad.Checked = True Then
                mySize = myGraphic.MeasureString("V.DL=" & Format(MRt.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont)
                POSX1 = Me.Width - mySize.Width * 1.5
                POSY1 = Me.Height / 2 - mySize.Height
                myGraphic.DrawString("V.DL=" & Format(MRt.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("V.IL=" & Format(MRt.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont)
                POSX1 = Me.Width - mySize.Width * 1.5
                POSY1 = Me.Height / 2
                myGraphic.DrawString("V.IL=" & Format(MRt.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("Vs=" & Format(MRt.V, "##0.000") & "kN/m", myFont)
                POSX1 = Me.Width - mySize.Width * 1.5
                POSY1 = Me.Height / 2 + mySize.Height
                myGraphic.DrawString("Vs=" & Format(MRt.V, "##0.000") & "kN/m", myFont, myBrush, POSX1, POSY1)
            End If

            'REINF LF BAR
            mySize = myGraphic.MeasureString("[LEFT BAR]", myFont)
            ' The left column starts at the form's left edge, so long texts may run over the ly
            ' dimension line.
            POSX1 = 0
            POSY1 = Me.Height / 2 - mySize.Height * 3
            myGraphic.DrawString("[LEFT BAR]", myFont, myBrush, POSX1, POSY1)

            mySize = myGraphic.MeasureString("(" & Trim(MLf.ReinfType) & Str(MLf.RSize) & "-" & Trim(Format(MLf.RSpcX, "###0")) & "c/c)", myFont)
            POSX1 = 0

            POSY1 = Me.Height / 2 - mySize.Height * 2

            myGraphic.DrawString("(" & Trim(MLf.ReinfType) & Str(MLf.RSize) & "-" & Trim(Format(MLf.RSpcX, "###0")) & "c/c)", myFont, myBrush, POSX1, POSY1)

            If FormDefault.chkShowGraphicLoad.Checked = True Then
                mySize = myGraphic.MeasureString("V.DL=" & Format(MLf.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont)
                POSX1 = 0
                POSY1 = Me.Height / 2 - mySize.Height
                myGraphic.DrawString("V.DL=" & Format(MLf.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("V.IL=" & Format(MLf.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont)
                POSX1 = 0
                POSY1 = Me.Height / 2
                myGraphic.DrawString("V.IL=" & Format(MLf.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", myFont)
                POSX1 = 0
                POSY1 = Me.Height / 2 + mySize.Height
                myGraphic.DrawString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", myFont, myBrush, POSX1, POSY1)

            End If

        ElseIf M.TypeSlab = "Restrainted Slab" Or M.TypeSlab = "Continuous Slab" Or M.TypeSlab = "Cantilever Slab" Then
            ' Restrainted and Continuous slabs get top, bottom and right texts, while Cantilever
            ' slabs skip them; all three types get the left texts. Any other TypeSlab value gets
            ' no edge texts at all.
            If M.TypeSlab <> "Cantilever Slab" Then
                'REINF TOP BAR
                POSX1 = Me.Width / 10
                ' mySize here still holds the lx label's size, not that of "[TOP BAR]"; since all
                ' strings share one font, only the height is used and it matches.
                POSY1 = CSng(POSY2) - mySize.Height * 2
                myGraphic.DrawString("[TOP BAR]", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("(" & Trim(MTp.ReinfType) & Str(MTp.RSize) & "-" & Trim(Format(MTp.RSpcX, "###0")) & "c/c)", myFont)
                POSX1 = Me.Width / 2 - mySize.Width / 2
                POSY1 = CSng(POSY2) - mySize.Height * 2
                myGraphic.DrawString("(" & Trim(MTp.ReinfType) & Str(MTp.RSize) & "-" & Trim(Format(MTp.RSpcX, "###0")) & "c/c)", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("[TOP BAR]", myFont)
                If FormDefault.chkShowGraphicLoad.Checked = True Then
                    mySize = myGraphic.MeasureString("V.DL=" & Format(MTp.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont)
                    POSX1 = Me.Width / 2 - mySize.Width / 2
                    POSY1 = POSY2
                    myGraphic.DrawString("V.DL=" & Format(MTp.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                    mySize = myGraphic.MeasureString("V.IL=" & Format(MTp.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont)
                    POSX1 = Me.Width / 2 - mySize.Width / 2
                    POSY1 = CSng(POSY2) + mySize.Height
                    myGraphic.DrawString("V.IL=" & Format(MTp.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                    mySize = myGraphic.MeasureString("Vs=" & Format(MTp.V, "##0.000") & "kN/m", myFont)
                    POSX1 = Me.Width / 2 - mySize.Width / 2
                    POSY1 = CSng(POSY2) + mySize.Height * 2
                    myGraphic.DrawString("Vs=" & Format(MTp.V, "##0.000") & "kN/m", myFont, myBrush, POSX1, POSY1)
                End If

                'REINF BOT BAR
                mySize = myGraphic.MeasureString("[BOTTOM BAR]", myFont)
                ' This branch labels the bottom edge "[BOTTOM BAR]", while the Simply Supported
                ' branch uses "[BOT BAR]".
                POSX1 = Me.Width / 10
                POSY1 = BtmY + mySize.Height
                myGraphic.DrawString("[BOTTOM BAR]", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("(" & Trim(MBtm.ReinfType) & Str(MBtm.RSize) & "-" & Trim(Format(MBtm.RSpcX, "###0")) & "c/c)", myFont)
                POSX1 = Me.Width / 2 - mySize.Width / 2
                POSY1 = BtmY + mySize.Height
                myGraphic.DrawString("(" & Trim(MBtm.ReinfType) & Str(MBtm.RSize) & "-" & Trim(Format(MBtm.RSpcX, "###0")) & "c/c)", myFont, myBrush, POSX1, POSY1)
                If FormDefault.chkShowGraphicLoad.Checked = True Then
                    mySize = myGraphic.MeasureString("V.DL=" & Format(MBtm.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont)
                    POSX1 = Me.Width / 2 - mySize.Width / 2
                    POSY1 = BtmY + mySize.Height * 2
                    myGraphic.DrawString("V.DL=" & Format(MBtm.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                    mySize = myGraphic.MeasureString("V.IL=" & Format(MBtm.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont)
                    POSX1 = Me.Width / 2 - mySize.Width / 2
                    POSY1 = BtmY + mySize.Height * 3
                    myGraphic.DrawString("V.IL=" & Format(MBtm.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                    mySize = myGraphic.MeasureString("Vs=" & Format(MBtm.V, "##0.000") & "kN/m", myFont)
                    POSX1 = Me.Width / 2 - mySize.Width / 2
                    POSY1 = BtmY + mySize.Height * 4
                    myGraphic.DrawString("Vs=" & Format(MBtm.V, "##0.000") & "kN/m", myFont, myBrush, POSX1, POSY1)

                End If


                'REINF RT BAR
                mySize = myGraphic.MeasureString("[RIGHT BAR]", myFont)
                POSX1 = Me.Width - mySize.Width * 1.5
                POSY1 = Me.Height / 2 - mySize.Height * 3
                myGraphic.DrawString("[RIGHT BAR]", myFont, myBrush, POSX1, POSY1)

                mySize = myGraphic.MeasureString("(" & Trim(MRt.ReinfType) & Str(MRt.RSize) & "-" & Trim(Format(MRt.RSpcX, "###0")) & "c/c)", myFont)
                POSX1 = Me.Width - mySize.Width * 1.5
                POSY1 = Me.Height / 2 - mySize.Height * 2
                myGraphic.DrawString("(" & Trim(MRt.ReinfType) & Str(MRt.RSize) & "-" & Trim(Format(MRt.RSpcX, "###0")) & "c/c)", myFont, myBrush, POSX1, POSY1)

                If FormDefault.chkShowGraphicLoad.Checked = True Then
                    mySize = myGraphic.MeasureString("V.DL=" & Format(MRt.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont)
                    POSX1 = Me.Width - mySize.Width * 1.5
                    POSY1 = Me.Height / 2 - mySize.Height
                    myGraphic.DrawString("V.DL=" & Format(MRt.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                    mySize = myGraphic.MeasureString("V.IL=" & Format(MRt.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont)
                    POSX1 = Me.Width - mySize.Width * 1.5
                    POSY1 = Me.Height / 2
                    myGraphic.DrawString("V.IL=" & Format(MRt.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                    mySize = myGraphic.MeasureString("Vs=" & Format(MRt.V, "##0.000") & "kN/m", myFont)
                    POSX1 = Me.Width - mySize.Width * 1.5
                    POSY1 = Me.Height / 2 + mySize.Height
                    myGraphic.DrawString("Vs=" & Format(MRt.V, "##0.000") & "kN/m", myFont, myBrush, POSX1, POSY1)
                End If
            End If
            'REINF LF BAR
            mySize = myGraphic.MeasureString("[LEFT BAR]", myFont)
            POSX1 = 0
            POSY1 = Me.Height / 2 - mySize.Height * 3
            myGraphic.DrawString("[LEFT BAR]", myFont, myBrush, POSX1, POSY1)

            mySize = myGraphic.MeasureString("(" & Trim(MLf.ReinfType) & Str(MLf.RSize) & "-" & Trim(Format(MLf.RSpcX, "###0")) & "c/c)", myFont)
            POSX1 = 0

            POSY1 = Me.Height / 2 - mySize.Height * 2

            myGraphic.DrawString("(" & Trim(MLf.ReinfType) & Str(MLf.RSize) & "-" & Trim(Format(MLf.RSpcX, "###0")) & "c/c)", myFont, myBrush, POSX1, POSY1)

            If FormDefault.chkShowGraphicLoad.Checked = True Then
                ' For cantilevers the left loads are not scaled by BetaV; they use the full lx and
                ' add the PtDL and PtIL terms.
                If M.TypeSlab <> "Cantilever Slab" Then
                    mySize = myGraphic.MeasureString("V.DL=" & Format(MLf.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont)
                    POSX1 = 0
                    POSY1 = Me.Height / 2 - mySize.Height
                    myGraphic.DrawString("V.DL=" & Format(MLf.BetaV * M.lx * (selfweight(M.density, M.Thick) + M.DL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                    mySize = myGraphic.MeasureString("V.IL=" & Format(MLf.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont)
                    POSX1 = 0
                    POSY1 = Me.Height / 2
                    myGraphic.DrawString("V.IL=" & Format(MLf.BetaV * M.lx * (M.IL), "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                    mySize = myGraphic.MeasureString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", myFont)
                    POSX1 = 0
                    POSY1 = Me.Height / 2 + mySize.Height
                    myGraphic.DrawString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", myFont, myBrush, POSX1, POSY1)
                Else
                    ' Example: lx 1.5, selfweight 3.6, DL 1.0 and PtDL 2 give 1.5 × 4.6 + 2 = 8.90
                    ' kN/m.
                    mySize = myGraphic.MeasureString("V.DL=" & Format(M.lx * (selfweight(M.density, M.Thick) + M.DL) + M.PtDL, "##0.00") & "kN/m", myFont)
                    POSX1 = 0
                    POSY1 = Me.Height / 2 - mySize.Height
                    myGraphic.DrawString("V.DL=" & Format(M.lx * (selfweight(M.density, M.Thick) + M.DL) + M.PtDL, "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                    mySize = myGraphic.MeasureString("V.IL=" & Format(M.lx * (M.IL) + M.PtIL, "##0.00") & "kN/m", myFont)
                    POSX1 = 0
                    POSY1 = Me.Height / 2
                    myGraphic.DrawString("V.IL=" & Format(M.lx * (M.IL) + M.PtIL, "##0.00") & "kN/m", myFont, myBrush, POSX1, POSY1)

                    ' Both branches show MLf.V as Vs, so only the DL and IL rows differ for
                    ' cantilevers.
                    mySize = myGraphic.MeasureString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", myFont)
                    POSX1 = 0
                    POSY1 = Me.Height / 2 + mySize.Height
                    myGraphic.DrawString("Vs=" & Format(MLf.V, "##0.000") & "kN/m", myFont, myBrush, POSX1, POSY1)

                End If
            End If
        End If

        'DRAW REINFORCEMENT ABOUT TOP BOT RT LF
        If M.TypeSlab = "Cantilever Slab" Then
            ' The middle block starts at Height/2, just below the thickness text, with a label row
            ' followed by X and Y spec rows. Cantilevers get a black "[TOP BAR]" block; every
            ' other type gets a gray "[BOT BAR]" block.
            mySize = myGraphic.MeasureString("[TOP BAR]", myFont)
            POSX1 = Me.Width / 2 - mySize.Width / 2
            POSY1 = Me.Height / 2
            myGraphic.DrawString("[TOP BAR]", myFont, myBrush, POSX1, POSY1)

            ' The X and Y prefixes tell apart the MMdX and MMdY specs, which are otherwise
            ' formatted like the edge specs.
            mySize = myGraphic.MeasureString("X(" & Trim(MMdX.ReinfType) & Str(MMdX.RSize) & "-" & Trim(Format(MMdX.RSpcX, "###0")) & "c/c)", myFont)
            POSX1 = Me.Width / 2 - mySize.Width / 2
            POSY1 = Me.Height / 2 + mySize.Height
            myGraphic.DrawString("X(" & Trim(MMdX.ReinfType) & Str(MMdX.RSize) & "-" & Trim(Format(MMdX.RSpcX, "###0")) & "c/c)", myFont, myBrush, POSX1, POSY1)

            mySize = myGraphic.MeasureString("Y(" & Trim(MMdY.ReinfType) & Str(MMdY.RSize) & "-" & Trim(Format(MMdY.RSpcX, "###0")) & "c/c)", myFont)
            POSX1 = Me.Width / 2 - mySize.Width / 2
            POSY1 = Me.Height / 2 + mySize.Height * 2
            myGraphic.DrawString("Y(" & Trim(MMdY.ReinfType) & Str(MMdY.RSize) & "-" & Trim(Format(MMdY.RSpcX, "###0")) & "c/c)", myFont, myBrush, POSX1, POSY1)
        Else
            ' This block is gray, unlike the black cantilever block, so it reads as bottom steel
            ' seen through the slab.
            mySize = myGraphic.MeasureString("[BOT BAR]", myFont)
            POSX1 = Me.Width / 2 - mySize.Width / 2
            POSY1 = Me.Height / 2
            myGraphic.DrawString("[BOT BAR]", myFont, MyBrush1, POSX1, POSY1)

            mySize = myGraphic.MeasureString("X(" & Trim(MMdX.ReinfType) & Str(MMdX.RSize) & "-" & Trim(Format(MMdX.RSpcX, "###0")) & "c/c)", myFont)
            POSX1 = Me.Width / 2 - mySize.Width / 2
            POSY1 = Me.Height / 2 + mySize.Height
            myGraphic.DrawString("X(" & Trim(MMdX.ReinfType) & Str(MMdX.RSize) & "-" & Trim(Format(MMdX.RSpcX, "###0")) & "c/c)", myFont, MyBrush1, POSX1, POSY1)

            mySize = myGraphic.MeasureString("Y(" & Trim(MMdY.ReinfType) & Str(MMdY.RSize) & "-" & Trim(Format(MMdY.RSpcX, "   0")) & "c/c)", myFont)
            POSX1 = Me.Width / 2 - mySize.Width / 2
            POSY1 = Me.Height / 2 + mySize.Height * 2
            myGraphic.DrawString("Y(" & Trim(MMdY.ReinfType) & Str(MMdY.RSize) & "-" & Trim(Format(MMdY.RSpcX, "###0")) & "c/c)", myFont, MyBrush1, POSX1, POSY1)

        End If

        'DRAW PATTERN REINFORCEMENT TOP
        If FormData.chkTp.Checked = False Then
            ' Hatching is drawn only when the matching FormData checkbox is not checked. The loops
            ' below step along the edges in about twentieths of the rectangle width.
            I = 0 'TOP & BOT REINFORCEMENT

            ' The loop includes the end point BtmX. It ends only if the rounded step is positive,
            ' which requires the rectangle to be wider than about 10 px.
            While POSX2 + I <= BtmX
                myGraphic.DrawLine(MyPen, POSX2 + I, POSY2, POSX2 + I + 5, POSY2 - 5)
                I += (BtmX - POSX2) / 20
            End While
        End If

        'BOT BAR
        If FormData.chkBtm.Checked = False Then
            I = 0
            While POSX2 + I <= BtmX
                ' Bottom marks run from 5 px below the bottom edge up to it, mirroring the top
                ' marks, which rise above the top edge.
                myGraphic.DrawLine(MyPen, POSX2 + I, BtmY + 5, POSX2 + I + 5, BtmY)
                I += (BtmX - POSX2) / 20
            End While

        End If

        'LEFT BAR
        If FormData.chkLf.Checked = False Then
            I = 0 'LEFT RIGHT REINFORCEMENT
            ' The vertical loops reuse the horizontal step, so marks on the left and right edges
            ' are spaced like those on the top and bottom, not by a twentieth of the height.
            While POSY2 + I <= BtmY
                myGraphic.DrawLine(MyPen, POSX2, POSY2 + I, POSX2 - 5, POSY2 + I + 5)
                I += (BtmX - POSX2) / 20
            End While
        End If

        'RIGHT BAR
        If FormData.chkRt.Checked = False Then
            I = 0
            While POSY2 + I <= BtmY
                ' Right marks rise outward from the right edge, mirroring the left marks, which
                ' drop outward to the left.
                myGraphic.DrawLine(MyPen, BtmX, POSY2 + I, BtmX + 5, POSY2 + I - 5)
                I += (BtmX - POSX2) / 20
            End While
        End If

        ' This Dispose is late-bound because myFont is typed Object.
        myFont.dispose()
        myBrush.Dispose()
        myBrush2.Dispose()
        MyPen.Dispose()
        MyBrush1.Dispose()
        myPen2.Dispose()
        ' The Graphics from CreateGraphics is disposed last, after all drawing with it is done.
        myGraphic.Dispose()
    End Sub

End Class
