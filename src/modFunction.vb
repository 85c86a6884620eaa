Option Strict Off
Option Explicit On

Imports System.IO.StreamReader
Imports VB = Microsoft.VisualBasic
Imports System.Math


Module modFunction

    ''' <summary>
    ''' Returns density × Thick / 1000 and also stores that same value in M.sw, so each call
    ''' refreshes the slab record as a side effect. With density 24 and Thick 150, both the result
    ''' and M.sw are 3.6. The run procedures pass the result straight into N_DL.
    ''' </summary>
    Function selfweight(ByVal density As Single, ByVal Thick As Single) As Single
        ' Purpose      : To compute the self weight of concrete
        ' Function Call: selfweight = density x Thick
        ' Return       : value in N/mm2
        ' Calling Proc : ModData.Ac
        ' Proc Called  : None
        ' Update       :

        Try
            M.sw = density * Thick / 1000
            selfweight = density * Thick / 1000
        Catch ex As Exception
            calc.ProgramError(ex.Message, "selfweight")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "selfweight")
        End Try
    End Function

    ''' <summary>
    ''' Factored dead load, LF × (self weight + DL). With LF 1.4, self weight 3.6 and DL 1.0 this is
    ''' 1.4 × 4.6 = 6.44. The run procedures add N_IL to it to form M.n.
    ''' </summary>
    Function N_DL(ByVal LF As Single, ByVal selfweight As Single, ByVal DL As Single) As Single
        ' Purpose      : To compute the design uda of Dead Load case
        ' Function Call: N_DL = LF x (selfweight + DL)
        ' Return       : value in N/mm2
        ' Calling Proc : ModData.Ac
        ' Proc Called  : None
        ' Update       :

        Try
            N_DL = LF * (selfweight + DL)
        Catch ex As Exception
            calc.ProgramError(ex.Message, "N_DL")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "N_DL")
        End Try
    End Function

    ''' <summary>
    ''' Factored imposed load, LF × IL. For example 1.6 × 1.5 = 2.4, which added to the 6.44 above
    ''' gives M.n = 8.84.
    ''' </summary>
    Function N_IL(ByVal LF As Single, ByVal IL As Single) As Single
        ' Purpose      : To compute the design uda of Imposed Load case
        ' Function Call: N_IL = LF x IL
        ' Return       : value in N/mm2
        ' Calling Proc : ModData.Ac, ModData.Ad
        ' Proc Called  : None
        ' Update       :
        Try
            N_IL = LF * IL
        Catch ex As Exception
            calc.ProgramError(ex.Message, "N_IL")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "N_IL")
        End Try
    End Function

    ''' <summary>
    ''' Maps the combo text to a yield strength typed on FormDefault. There is one box for mild
    ''' steel, one for high yield, and one shared by all four mesh types. Text that matches no case
    ''' leaves the Short result at 0. CShort rounds a decimal entry to a whole number, and it raises
    ''' an error on non-numeric text; that error is caught, so the result is 0 then too.
    ''' </summary>
    Function SteelStrength(ByRef ctlname As ComboBox) As Short
        ' Purpose      : To assign steel yield and tensile strength
        ' Calling Proc : CAsmax , btnBar_Click
        ' Proc Called  : None
        ' Update       :

        Try
            Select Case ctlname.Text
                Case "Mild Steel"
                    SteelStrength = CShort(FormDefault.txtRfy.Text)
                Case "High Yield Steel"
                    SteelStrength = CShort(FormDefault.txtYfy.Text)
                Case "Sqr Mesh", "Rect Mesh", "Long Mesh", "Small Sqr Mesh"
                    SteelStrength = CShort(FormDefault.txtBRCfy.Text)
            End Select
        Catch ex As Exception
            calc.ProgramError(ex.Message, "SteelStrength")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "SteelStrength")
        End Try
    End Function

    ''' <summary>
    ''' Each location's effective depth is thickness less cover less half its own bar diameter.
    ''' RSize must already be set, by BarAssign, IterationSize or the file reader, because
    ''' AsCompute, DesignShear and deflection all read EffD. A change of cover or thickness takes
    ''' effect only when this runs again.
    ''' </summary>
    Public Sub EffecDepth()
        ' Purpose      : To compute the Effective Depth
        ' Function Call: M.EffD = M.Thick -M.Cover - RSize/2
        ' Return       : value in mm
        ' Calling Proc : Main Button (MomentArea)
        ' Proc Called  : none

        Try
            MTp.EffD = M.Thick - M.Cover - MTp.RSize / 2
            MBtm.EffD = M.Thick - M.Cover - MBtm.RSize / 2
            MLf.EffD = M.Thick - M.Cover - MLf.RSize / 2
            MRt.EffD = M.Thick - M.Cover - MRt.RSize / 2
            MMdX.EffD = M.Thick - M.Cover - MMdX.RSize / 2
            ' The Y mid-span depth also takes off the whole X diameter before half of its own.
            ' Thick 150, Cover 25 and 10 mm bars both ways give 120 for X and 150 − 25 − 10 − 5 =
            ' 110 for Y.
            MMdY.EffD = M.Thick - M.Cover - MMdX.RSize - MMdY.RSize / 2
        Catch ex As Exception
            calc.ProgramError(ex.Message, "EffecDepth")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "EffecDepth")
        End Try
    End Sub


    ''' <summary>
    ''' The order matters. Depths come first, because AsCompute divides by EffD squared, and the
    ''' minimum check runs last so that it sees the raw requirement. A location flagged as doubly
    ''' reinforced gets Asreq 0 from AsCompute, and AsminCheck then raises that to the minimum area
    ''' whenever the location's fy is one of the values it tests. All six locations are recomputed
    ''' on every call, and IterationSize relies on this after each trial size.
    ''' </summary>
    Public Sub MomentArea()
        ' Purpose      : To Compute Moment Area
        ' Calling Proc : RRun2, SRun, ContRun
        ' Proc Called  : EffecDepth, AsCompute, AsminCheck
        ' Update       :

        Try
            EffecDepth()
            ' The last argument only labels AsCompute's doubly-reinforced message.
            MTp.Asreq = AsCompute(MTp.EffD, MTp.M, MTp.fy, "Top Support")
            MBtm.Asreq = AsCompute(MBtm.EffD, MBtm.M, MBtm.fy, "Bottom Support")
            MLf.Asreq = AsCompute(MLf.EffD, MLf.M, MLf.fy, "Left Support")
            MRt.Asreq = AsCompute(MRt.EffD, MRt.M, MRt.fy, "Right Support")
            ' MMdX and MMdY both use "Mid Span" as the label, so AddErrMsg's duplicate test
            ' reports the mid span once even when both directions fail.
            MMdX.Asreq = AsCompute(MMdX.EffD, MMdX.M, MMdX.fy, "Mid Span")
            MMdY.Asreq = AsCompute(MMdY.EffD, MMdY.M, MMdY.fy, "Mid Span")

            'check for minum reinf area
            MTp.Asreq = AsminCheck(MTp.Asreq, MTp.fy, MTp)
            ' Each record is checked against the floor for its own type code and fy, so two edges
            ' with equal requirements can end with different Asreq values.
            MBtm.Asreq = AsminCheck(MBtm.Asreq, MBtm.fy, MBtm)
            MLf.Asreq = AsminCheck(MLf.Asreq, MLf.fy, MLf)
            MRt.Asreq = AsminCheck(MRt.Asreq, MRt.fy, MRt)
            MMdX.Asreq = AsminCheck(MMdX.Asreq, MMdX.fy, MMdX)
            MMdY.Asreq = AsminCheck(MMdY.Asreq, MMdY.fy, MMdY)
        Catch ex As Exception
            calc.ProgramError(ex.Message, "MomentArea")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "MomentArea")
        End Try
    End Sub


    ''' <summary>
    ''' Works on a 1000 mm width. K = Moment × 1000 / (d² × fcu), the lever arm Za = d(0.5 + √(0.25
    ''' − K/0.9)) capped at 0.95d, and As = Moment × 10⁶ / (0.87 fy Za). With Moment 10, d 120, fcu
    ''' 30 and fy 460: K ≈ 0.0231, Za ≈ 116.8 is capped to 114, and As ≈ 219. When K is above 0.156
    ''' no area is computed: a message is queued and 0 is returned.
    ''' </summary>
    Public Function AsCompute(ByVal d As Single, ByVal Moment As Single, ByVal fy As Short, ByVal direct As String) As Single
        ' Purpose      : To compute the required Moment Area for the given Moment
        ' Calling Proc : MomentArea
        ' Proc Called  : None
        ' Update       :

        Try
            Dim Kfactor, Za As Single
            'determine K factor
            Kfactor = (Moment * 1000) / (d * d * M.fcu)
            ' For K up to 0.156, K/0.9 stays at or below 0.173, under 0.25, so the square root
            ' below is always of a positive number on this branch.
            If Kfactor <= 0.156 Then
                Za = d * (0.5 + Sqrt(0.25 - (Kfactor / 0.9)))
                ' When the computed lever arm is longer than 0.95d it is replaced by 0.95d before
                ' the area is taken, which increases As. In the example, 116.8 becomes 114.
                If Za > 0.95 * d Then
                    Za = 0.95 * d
                    AsCompute = Moment / (0.87 * fy * Za) * 1000000
                Else
                    AsCompute = Moment / (0.87 * fy * Za) * 1000000
                End If
            Else
                ' Because the location name is in the text, each failing location is queued once
                ' by AddErrMsg, and repeated runs do not add copies.
                AddErrMsg("Doubly Reinf at " & direct & vbCrLf & "Please increase thickness.")
                AsCompute = 0
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "AsCompute")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "AsCompute")
        End Try
    End Function


    ''' <summary>
    ''' Reports too much steel but never changes it. The provided area is turned into a percentage
    ''' of the gross 1000 × Thick section and compared with the Asmax percentage on FormDefault for
    ''' the type chosen in the combo. Aspro 393 in a 150 mm slab is 39300 / 150000 = 0.262%. The
    ''' area passed in is returned unchanged, so callers can assign the result back.
    ''' </summary>
    Public Function AsmaxCheckForm(ByRef Aspro As Single, ByRef direct As String, ByRef ctlname As ComboBox) As Single
        ' Purpose      : To check the Moment Area required Maximum Moment Area at specific locatio
        ' Calling Proc : Form Data.Go button, Form Reinf.GoReinf button.
        ' Proc Called  : AddErrMsg
        ' Update       :

        Try
            Dim Asmax, Asp As Single
            ' The Select looks at SelectedItem, so a combo with typed text but nothing selected
            ' matches no case. Asmax then stays 0, and any positive area is reported.
            Select Case ctlname.SelectedItem
                Case "Mild Steel"
                    Asmax = calc.NCSng(FormDefault.txtRAsmax.Text)
                Case "High Yield Steel"
                    Asmax = calc.NCSng(FormDefault.txtYAsmax.Text)
                Case "Sqr Mesh", "Rect Mesh", "Long Mesh", "Small Sqr Mesh"
                    Asmax = calc.NCSng(FormDefault.txtBRCAsmax.Text)
            End Select

            ' This percentage is taken against the gross section. AsminCheck and AsminCheckForm
            ' divide by the section less the steel instead, so the two checks work on slightly
            ' different bases.
            Asp = (Aspro * 100) / (1000 * M.Thick)
            'check for maximum reinf area
            If Asp > Asmax Then
                AddErrMsg("Exceed Asmax =>" & Str(Asmax) & "%. at " & direct & vbCrLf & ". Please used larger size!")
            End If
            AsmaxCheckForm = Aspro
        Catch ex As Exception
            calc.ProgramError(ex.Message, "AsmaxCheckForm")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "AsmaxCheckForm")
        End Try
    End Function

    ''' <summary>
    ''' Same test as AsmaxCheckForm, but keyed on the stored type code rather than on combo text, so
    ''' it works from Support records loaded from a file. RRun2 uses this version. Asmax comes from
    ''' the same three FormDefault boxes.
    ''' </summary>
    Public Function AsmaxCheck(ByRef Aspro As Single, ByRef direct As String, ByRef Sup As Support) As Single
        ' Purpose      : To check the Moment Area required Maximum Moment Area at specific locatio
        ' Calling Proc : Abutment, Support, SlabSupport
        ' Proc Called  : AddErrMsg()
        ' Update       :

        Try
            Dim Asmax, Asp As Single
            ' The codes tested are the ones BarType stores and ReadSlabData loads. A record
            ' holding any other code leaves Asmax at 0, so any positive area is reported.
            Select Case Sup.ReinfType
                Case "R"
                    Asmax = calc.NCSng(FormDefault.txtRAsmax.Text)
                Case "T"
                    Asmax = calc.NCSng(FormDefault.txtYAsmax.Text)
                Case "BRC A", "BRC B", "BRC C", "BRC DA"
                    Asmax = calc.NCSng(FormDefault.txtBRCAsmax.Text)
            End Select


            Asp = (Aspro * 100) / (1000 * M.Thick)
            'check for maximum reinf area
            If Asp > Asmax Then
                AddErrMsg("Exceed Asmax =>" & Str(Asmax) & "%. at " & direct & vbCrLf & ". Please used larger size!")
            End If
            AsmaxCheck = Aspro
        Catch ex As Exception
            calc.ProgramError(ex.Message, "AsmaxCheck")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "AsmaxCheck")
        End Try
    End Function


    ''' <summary>
    ''' Raises a required area to the minimum percentage for its steel type, but only for the yield
    ''' strengths tested: 485 for mesh, 250 for mild steel, and 410 or 460 for high yield. Any other
    ''' fy returns Aspro unchanged. The raised value solves the percentage formula back for the
    ''' area, Asmin × 1000 Thick / (100 + Asmin). With Thick 150 and Asmin 0.13 the floor is 19500 /
    ''' 100.13 ≈ 194.7 mm², which gives exactly 0.13% again. A type code outside the listed ones
    ''' matches no case and returns 0.
    ''' </summary>
    Public Function AsminCheck(ByRef Aspro As Single, ByRef fy As Short, ByRef Sup As Support) As Single
        ' Purpose      : To check the Moment Area required Minimum Moment Area at specific location
        ' Calling Proc : Abutment, Main Button(Moment Area)
        ' Proc Called  :
        ' Update       :

        Try
            Dim Asmin, Asp As Single
            ' The denominator subtracts the steel area itself, so this is a percentage of the
            ' concrete net of steel. The floor formula in each branch is written to match this
            ' base.
            Asp = (Aspro * 100) / (1000 * M.Thick - Aspro)

            'check for miniminum reinf area
            Select Case Sup.ReinfType
                ' Each type reads its own Asmin box, so the floor differs between types even at
                ' the same thickness.
                Case "BRC A", "BRC B", "BRC C", "BRC DA"
                    Asmin = calc.NCSng(FormDefault.txtBRCAsmin.Text)

                    ' Asp <= Asmin sends a requirement that sits exactly at the minimum through
                    ' the floor formula; it returns the same area in that case.
                    If fy = 485 And Asp <= Asmin Then
                        AsminCheck = Asmin * 1000 * M.Thick / (100 + Asmin)
                    ElseIf fy = 485 And Asp > Asmin Then
                        AsminCheck = Aspro
                    Else
                        AsminCheck = Aspro
                    End If

                Case "R"
                    Asmin = calc.NCSng(FormDefault.txtRAsmin.Text)

                    If fy = 250 And Asp <= Asmin Then
                        AsminCheck = Asmin * 1000 * M.Thick / (100 + Asmin)
                    ElseIf fy = 250 And Asp > Asmin Then
                        AsminCheck = Aspro
                    Else
                        AsminCheck = Aspro
                    End If

                Case "T"
                    Asmin = calc.NCSng(FormDefault.txtYAsmin.Text)
                    ' High yield accepts two strengths. Each one has its own pair of branches, and
                    ' a third fy value drops through to the unchanged result.
                    If fy = 410 And Asp <= Asmin Then
                        AsminCheck = Asmin * 1000 * M.Thick / (100 + Asmin)
                    ElseIf fy = 460 And Asp <= Asmin Then
                        AsminCheck = Asmin * 1000 * M.Thick / (100 + Asmin)
                    ElseIf fy = 410 And Asp > Asmin Then
                        AsminCheck = Aspro
                    ElseIf fy = 460 And Asp > Asmin Then
                        AsminCheck = Aspro
                    Else
                        AsminCheck = Aspro
                    End If
            End Select
        Catch ex As Exception
            calc.ProgramError(ex.Message, "AsminCheck")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "AsminCheck")
        End Try
    End Function

    ''' <summary>
    ''' Same floor as AsminCheck, with the same fy gates and the same net-section percentage, but
    ''' chosen by the combo's display text instead of the stored code. Text that is not one of the
    ''' six names returns 0.
    ''' </summary>
    Public Function AsminCheckForm(ByRef Aspro As Single, ByRef fy As Short, ByRef ctlname As ComboBox) As Single
        ' Purpose      : To check the Moment Area required Minimum Moment Area at specific location
        ' Calling Proc : Form Reinf.Remove button, Form Reinf.GoReinf button.
        ' Proc Called  :
        ' Update       :

        Try
            Dim Asmin, Asp As Single
            ' With Thick 150, an Aspro of 194.7 gives 19470 / 149805.3 ≈ 0.13%.
            Asp = (Aspro * 100) / (1000 * M.Thick - Aspro)

            'check for miniminum reinf area
            Select Case ctlname.SelectedItem
                Case "Sqr Mesh", "Rect Mesh", "Long Mesh", "Small Sqr Mesh"
                    Asmin = calc.NCSng(FormDefault.txtBRCAsmin.Text)

                    If fy = 485 And Asp <= Asmin Then
                        AsminCheckForm = Asmin * 1000 * M.Thick / (100 + Asmin)
                    ElseIf fy = 485 And Asp > Asmin Then
                        AsminCheckForm = Aspro
                    Else
                        AsminCheckForm = Aspro
                    End If

                Case "Mild Steel"
                    Asmin = calc.NCSng(FormDefault.txtRAsmin.Text)

                    If fy = 250 And Asp <= Asmin Then
                        AsminCheckForm = Asmin * 1000 * M.Thick / (100 + Asmin)
                    ElseIf fy = 250 And Asp > Asmin Then
                        AsminCheckForm = Aspro
                    Else
                        AsminCheckForm = Aspro
                    End If

                Case "High Yield Steel"
                    Asmin = calc.NCSng(FormDefault.txtYAsmin.Text)
                    If fy = 410 And Asp <= Asmin Then
                        AsminCheckForm = Asmin * 1000 * M.Thick / (100 + Asmin)
                    ElseIf fy = 460 And Asp <= Asmin Then
                        AsminCheckForm = Asmin * 1000 * M.Thick / (100 + Asmin)
                    ElseIf fy = 410 And Asp > Asmin Then
                        AsminCheckForm = Aspro
                    ElseIf fy = 460 And Asp > Asmin Then
                        AsminCheckForm = Aspro
                    Else
                        AsminCheckForm = Aspro
                    End If
            End Select
        Catch ex As Exception
            calc.ProgramError(ex.Message, "AsminCheckForm")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "AsminCheckForm")
        End Try
    End Function

    ''' <summary>
    ''' Reads the diameter out of the selected list entry's text. It takes three characters from
    ''' position 2 for bar names and most mesh names, and from position 3 for Small Sqr Mesh, whose
    ''' names have a two-letter prefix, then trims them. "T16" gives 16, "A6.5(166mm²)" gives 6.5,
    ''' "B12 (1131/252mm²)" gives 12 and "DA10 (785mm²)" gives 10. These offsets depend on the item
    ''' formats built in ReturnBarSize, so the two must change together.
    ''' </summary>
    Public Sub BarSizeAssign(ByRef ReinfType As ComboBox, ByRef Size As ListBox, ByRef Locate As Support)
        ' Purpose      : assign the rebar size from the selection in the form
        ' Calling Proc : Form Reinf.GoReinf button.
        ' Proc Called  : None.
        ' Update       : None

        Try
            ' With Option Strict off, the selected item is compared as a string through late
            ' binding.
            If ReinfType.SelectedItem <> "Small Sqr Mesh" Then
                ' An empty selection leaves RSize at its previous value.
                If Size.SelectedItem <> "" Then
                    Locate.RSize = calc.NCSng(Trim(Mid(Size.SelectedItem, 2, 3)))
                End If
            Else
                If Size.SelectedItem <> "" Then
                    Locate.RSize = calc.NCSng(Trim(Mid(Size.SelectedItem, 3, 3)))
                End If
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "BarSizeAssign")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "BarSizeAssign")
        End Try
    End Sub

    ''' <summary>
    ''' Gives the cross-wire diameter of a mesh from its main diameter, using the same pairing that
    ''' IterationSize assigns to MMdY. Rect Mesh maps 8 to 12 to 8 and maps 5 to 7 to 7. Long Mesh
    ''' maps 9 and 10 to 6, and 5 to 8 to 5. Other sizes and all other types come back unchanged;
    ''' for example, Rect Mesh 11 or 6.5 stays as it is. After a caught error the result is 0.
    ''' </summary>
    Public Function CheckYDirectSize(ByRef ReinfType As ComboBox, ByRef dia As Single) As Single
        ' Purpose      : assign the rebar size from the selection in the form
        ' Calling Proc : Form Reinf.GoReinf button.
        ' Proc Called  : None.
        ' Update       : None

        Try
            Select Case ReinfType.SelectedItem
                Case "Rect Mesh"
                    Select Case dia
                        Case 12, 10, 9, 8
                            Return 8
                        Case 7, 6, 5
                            Return 7
                        Case Else
                            Return dia
                    End Select
                Case "Long Mesh"
                    Select Case dia
                        Case 10, 9
                            Return 6
                        Case 8, 7, 6, 5
                            Return 5
                        Case Else
                            Return dia
                    End Select
                Case Else
                    Return dia
            End Select
        Catch ex As Exception
            calc.ProgramError(ex.Message, "CheckYDirectSize")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "CheckYDirectSize")
        End Try
    End Function



    ''' <summary>
    ''' Area per metre width of bars of diameter dia at the given spacing: the number of bars in
    ''' 1000 mm times dia² / 4 times 22/7. Diameter 10 at 200 gives 100 × 1000 × 22 / 7 / 4 / 200 ≈
    ''' 392.9, and 4 at 200 gives ≈ 62.9. SpacingCount repeats this formula inline, so any change
    ''' here has to be made there as well.
    ''' </summary>
    Public Function AsCount(ByRef dia As Single, ByRef spacing As Single) As Single
        ' Purpose      : To count the reinf area provided from its diameter and spacing
        ' Calling Proc : ModFormData.GoSupport_Click, ModMomentShear.TwoWayOptimizeSpace, Form Reinf.GoReinf button
        ' Proc Called  : None
        ' Update       :

        Try
            ' A spacing of 0 gives positive infinity from Single division rather than an
            ' exception, so no error is raised for it.
            AsCount = dia * dia * 1000 * 22 / 7 / 4 / spacing
        Catch ex As Exception
            calc.ProgramError(ex.Message, "AsCount")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "AsCount")
        End Try
    End Function

    ''' <summary>
    ''' Returns the concrete shear resistance vc for a 1000 mm strip, or 0 when the shear stress is
    ''' over the cap. The cap is 0.8√fcu limited to 5; with fcu 30 it is ≈ 4.38. Otherwise vc = 0.79
    ''' × (fcu term) × ratio^(1/3) × (400/d)^(1/4) / 1.25. As 393, d 120 and fcu 30 give a ratio of
    ''' 0.3275 (cube root 0.689), a depth term of 1.351, an fcu term of 1.063, and vc ≈ 0.63. Only
    ''' the four edge records are passed in by RRun2 and RRun2Form.
    ''' </summary>
    Public Function DesignShear(ByRef Vpro As Single, ByRef Aspro As Single, ByRef deff As Single) As Single
        ' Purpose      : To provide link
        ' Calling Proc : Support, Abutment, Main Button(DesignShear)
        ' Proc Called  : AddErrMsg
        ' Update       :

        Try
            Dim v, Interm_A, Interm_B, vc, Atmp As Single
            ' The two 1000 factors cancel, so v is simply Vpro / deff.
            v = Vpro / deff * 1000 / 1000
            ' Get Table 3.8 - basic design concrete shear stress
            Interm_A = 0.8 * Sqrt(M.fcu)
            ' Interm_A holds the stress cap first. After the cap test it is reused for the depth
            ' factor.
            If Interm_A > 5 Then Interm_A = 5

            ' On this path vc is never assigned, so the function returns its initial 0 together
            ' with the queued message.
            If v > Interm_A Then
                AddErrMsg("v exceed vmax! Please try larger size!")
            Else
                ' Get value of rho
                Interm_B = 100 * Aspro / 1000 / deff
                ' The steel ratio 100 × As / (1000 × d) is limited to 3. As 393 and d 120 give
                ' 0.3275, well under that limit.
                If Interm_B > 3 Then Interm_B = 3
                ' 400/d falls below 1 once d is over 400, so the factor is held at 1 for deep
                ' sections. For d 120 it is 3.33, and its fourth root is ≈ 1.351.
                Interm_A = 400 / deff
                If Interm_A < 1 Then
                    Interm_A = 1
                Else
                    Interm_A = 400 / deff
                End If
                If M.fcu > 25 And M.fcu < 40 Then
                    ' Exp(Log(x)/3) is the cube root of x. For fcu between 25 and 40 this gives
                    ' (fcu/25)^(1/3); for fcu 30 that is 1.2^(1/3) ≈ 1.063. An fcu of 25 or less
                    ' uses 1.
                    Atmp = Exp(Log(M.fcu / 25) / 3)
                Else
                    Atmp = 1
                End If
                ' From fcu 40 upward the term is held at the value for 40, (1.6)^(1/3) ≈ 1.170.
                If M.fcu >= 40 Then
                    Atmp = Exp(Log(1.6) / 3)
                End If
                ' With Aspro 0 the ratio is 0, Log gives negative infinity and Exp of that is 0.
                ' So vc comes out as 0 without an exception.
                vc = 0.79 * Atmp * Exp(Log(Interm_B) / 3) * Exp(Log(Interm_A) / 4) / 1.25
                'design of concrete only
            End If
            DesignShear = vc
        Catch ex As Exception
            calc.ProgramError(ex.Message, "DesignShear")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "DesignShear")
        End Try
    End Function

    ''' <summary>
    ''' Returns the allowed span/depth ratio. As a side effect it stores the actual ratio, lx /
    ''' Depth × 1000, in M.DActual. Callers compare the two afterwards, so this call must come
    ''' first. Example: fy 460, As 219 required and 393 provided, M 10 and d 120 give fs ≈ 160 and a
    ''' factor ≈ 2.21, which is capped to 2, so DBasic 20 allows 40. With lx 4, DActual ≈ 33.3 and
    ''' the check passes.
    ''' </summary>
    Public Function deflection(ByRef Moment As Single, ByRef AsRequired As Single, ByRef AsProvided As Single, ByRef Depth As Single, ByRef fy As Short) As Single
        ' Purpose      : To check the deflection
        ' Calling Proc : ModFormData.GoRun_Click
        ' Proc Called  : None
        ' Update       :

        Try
            Dim fs, tmpMoment, Kcal, Kact As Single
            ' The service stress scales with required over provided area, so doubling the provided
            ' steel halves fs and raises the allowed ratio.
            fs = 0.625 * fy * AsRequired / AsProvided
            tmpMoment = 0.9 + (Moment * 1000) / (Depth * Depth)
            ' The modification factor is 0.55 + (477 − fs) / (120 × (0.9 + M × 1000 / d²)). A
            ' higher stress or a higher moment per d² lowers it.
            Kcal = 0.55 + (477 - fs) / 120 / tmpMoment
            ' The factor is capped at 2, so extra steel stops helping once the cap is reached.
            If Kcal > 2 Then Kcal = 2
            'calculate actual span/Depth
            If M.lx > 10 Then
                Kact = 10 / M.lx
                M.DActual = M.lx / Depth * 1000
                deflection = M.DBasic * Kcal * Kact
            Else
                Kact = 1
                M.DActual = M.lx / Depth * 1000
                deflection = M.DBasic * Kcal * Kact
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "deflection")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "deflection")
        End Try
    End Function


    ''' <summary>
    ''' Turns the combo's display name into the short type code stored in the Support record and
    ''' written to the slab file: Mild Steel gives R, High Yield Steel gives T, and the four meshes
    ''' give BRC A, BRC B, BRC C and BRC DA. ReturnBarNameFromBarType does the reverse mapping, so
    ''' the two tables must stay in step. A name not in the list leaves ReinfType untouched.
    ''' </summary>
    Public Sub BarType(ByRef SelectReinfType As ComboBox, ByRef BarofType As Support)
        ' Purpose      : match the rebar type chosen from selecttype combo box
        ' Calling Proc : Form Reinf.Go button
        ' Proc Called  : None
        ' Update       :

        Try
            Select Case SelectReinfType.SelectedItem
                Case "Mild Steel"
                    BarofType.ReinfType = "R"
                Case "High Yield Steel"
                    BarofType.ReinfType = "T"
                Case "Sqr Mesh"
                    BarofType.ReinfType = "BRC A"
                Case "Rect Mesh"
                    BarofType.ReinfType = "BRC B"
                Case "Long Mesh"
                    BarofType.ReinfType = "BRC C"
                Case "Small Sqr Mesh"
                    BarofType.ReinfType = "BRC DA"
            End Select
        Catch ex As Exception
            calc.ProgramError(ex.Message, "BarType")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "BarType")
        End Try
    End Sub

    ''' <summary>
    ''' Gives diameter 10 for either bar type and 7 for every mesh type. Combo text outside the
    ''' listed names returns 0.
    ''' </summary>
    Public Function DefaultDiameter(ByRef ctlname As ComboBox) As Integer
        ' Purpose      : to return the default diameter for each bar type assigned by user via
        '                form default input
        ' Calling Proc : Form Reinf.chkMultipleSize button, Form Reinf.cmbType selected = false..
        ' Proc Called  : None
        ' Update       :

        Try
            Select Case ctlname.SelectedItem
                Case "Mild Steel"
                    DefaultDiameter = 10
                Case "High Yield Steel"
                    DefaultDiameter = 10
                Case "Sqr Mesh"
                    DefaultDiameter = 7
                Case "Rect Mesh", "Long Mesh"
                    DefaultDiameter = 7
                Case "Small Sqr Mesh"
                    DefaultDiameter = 7
            End Select
        Catch ex As Exception
            calc.ProgramError(ex.Message, "DefaultDiameter")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "DefaultDiameter")
        End Try
    End Function

    ''' <summary>
    ''' Copies the sizes chosen on the reinforcement form into the six Support records. It does this
    ''' only when ReadData is false, so values loaded from a file stay in place. EffecDepth must run
    ''' after this, because it reads RSize.
    ''' </summary>
    Public Sub BarAssign()
        Try
            If Not ReadData Then
                ' Each edge has its own type combo and size list. Only the diameter is written
                ' into the record here; the type code is not changed.
                BarSizeAssign(FormReinf.cmbTopType, FormReinf.lstTopSup, MTp)
                BarSizeAssign(FormReinf.cmbBottomType, FormReinf.lstBottomSup, MBtm)
                BarSizeAssign(FormReinf.cmbLeftType, FormReinf.lstLeftSup, MLf)
                BarSizeAssign(FormReinf.cmbRightType, FormReinf.lstRightSup, MRt)
                BarSizeAssign(FormReinf.cmbMidType, FormReinf.lstMidSpan, MMdX)
                ' The mid span has a single type combo and size list for both directions, so MMdY
                ' first takes the X diameter.
                BarSizeAssign(FormReinf.cmbMidType, FormReinf.lstMidSpan, MMdY)
                ' MMdY is then reduced to the cross-wire size; for example, Rect Mesh B10 gives X
                ' 10 and Y 8. Bar types keep the same diameter in both directions.
                MMdY.RSize = CheckYDirectSize(FormReinf.cmbMidType, MMdY.RSize)
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "BarAssign")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "BarAssign")
        End Try
    End Sub

    ''' <summary>
    ''' Automatic sizing for one location. For meshes it walks up the type's available diameters at
    ''' that type's fixed spacings, and reruns MomentArea after each trial because the new diameter
    ''' changes the effective depth and so the required area. It stops at the first size whose area
    ''' covers the requirement, or queues "Bar size not available" at the largest. For bars it keeps
    ''' the chosen diameter and lets SpacingCount search for the spacing. MainBar False marks the
    ''' mid span, where MMdY is sized alongside Tempat and both must pass.
    ''' </summary>
    Public Sub IterationSize(ByRef TypeReinf As ComboBox, ByRef Tempat As Support, ByRef Asreq As Single, ByRef MainBar As Boolean, ByRef Location As String, ByRef spacingX As ComboBox)
        Dim loopvalue As Object
        ' FindMain is True, so Case Not FindMain selects MainBar = False (mid span, both
        ' directions) and Case FindMain selects MainBar = True (a single edge).
        Const FindMain As Boolean = True

        Try
            ' The Select is on the combo's display name. A name outside the six listed does
            ' nothing, and the record keeps its previous size, spacing and area.
            Select Case TypeReinf.SelectedItem
                Case "Sqr Mesh"
                    Select Case MainBar
                        Case Not FindMain
                            ' Square mesh uses the same diameter at 200 in both directions, so
                            ' MMdY mirrors Tempat. Size 4 gives ≈ 62.9 per metre and size 10 gives
                            ' ≈ 392.9.
                            For Each loopvalue In New Object() {4, 5, 6, 6.5, 7, 8, 9, 10}
                                Tempat.RSize = loopvalue
                                Tempat.RSpcX = 200
                                Tempat.RSpcY = 200
                                Tempat.Aspro = AsCount(Tempat.RSize, Tempat.RSpcX)

                                MMdY.RSize = loopvalue
                                MMdY.RSpcX = 200
                                MMdY.RSpcY = 200
                                MMdY.Aspro = AsCount(MMdY.RSize, MMdY.RSpcX)

                                ' Provided areas are set before MomentArea, which changes only the
                                ' required areas, so the test below compares fresh requirements
                                ' with this trial's areas.
                                MomentArea()
                                If Tempat.Aspro >= Tempat.Asreq And MMdY.Aspro >= MMdY.Asreq Then
                                    Exit Sub
                                ElseIf loopvalue = 10 And (Tempat.Aspro < Tempat.Asreq Or MMdY.Aspro < MMdY.Asreq) Then
                                    AddErrMsg("Bar size not available at " & Location)
                                    Exit Sub
                                End If
                            Next loopvalue

                        Case FindMain
                            For Each loopvalue In New Object() {4, 5, 6, 6.5, 7, 8, 9, 10}
                                Tempat.RSize = loopvalue
                                Tempat.RSpcX = 200
                                Tempat.RSpcY = 200
                                ' Here MomentArea runs before Aspro is set. The order does not
                                ' change the result, because AsCount depends only on diameter and
                                ' spacing.
                                MomentArea()

                                Tempat.Aspro = AsCount(Tempat.RSize, Tempat.RSpcX)
                                If Tempat.Aspro >= Tempat.Asreq Then
                                    Exit Sub
                                ElseIf loopvalue = 10 And Tempat.Aspro < Tempat.Asreq Then
                                    AddErrMsg("Bar size not available at " & Location)
                                    Exit Sub
                                End If
                            Next loopvalue
                    End Select

                Case "Rect Mesh"
                    Select Case MainBar
                        Case Not FindMain
                            ' Rectangular mesh has main wires at 100 and cross wires at 200. B8
                            ' gives ≈ 502.9 one way, and its 8 mm cross wire at 200 gives ≈ 251.4
                            ' for MMdY.
                            For Each loopvalue In New Object() {5, 6, 7, 8, 9, 10, 12}
                                Tempat.RSize = loopvalue
                                Tempat.RSpcX = 100
                                Tempat.RSpcY = 200
                                Tempat.Aspro = AsCount(Tempat.RSize, Tempat.RSpcX)

                                ' The cross-wire diameter follows the X trial size with the same
                                ' pairing as CheckYDirectSize.
                                Select Case loopvalue
                                    Case 5, 6, 7
                                        MMdY.RSize = 7
                                    Case 8, 9, 10, 12
                                        MMdY.RSize = 8
                                End Select
                                ' MMdY's spacings are set the opposite way round to Tempat's: its
                                ' X spacing takes the 200 cross-wire pitch.
                                MMdY.RSpcX = 200
                                MMdY.RSpcY = 100
                                MMdY.Aspro = AsCount(MMdY.RSize, MMdY.RSpcX)

                                MomentArea()
                                If Tempat.Aspro >= Tempat.Asreq And MMdY.Aspro >= MMdY.Asreq Then
                                    Exit Sub
                                ElseIf loopvalue = 12 And (Tempat.Aspro < Tempat.Asreq Or MMdY.Aspro < MMdY.Asreq) Then
                                    AddErrMsg("Bar size not available at " & Location)
                                    Exit Sub
                                End If
                            Next loopvalue

                        Case FindMain
                            For Each loopvalue In New Object() {5, 6, 7, 8, 9, 10, 12}
                                Tempat.RSize = loopvalue
                                Tempat.RSpcX = 100
                                Tempat.RSpcY = 200
                                MomentArea()

                                Tempat.Aspro = AsCount(Tempat.RSize, Tempat.RSpcX)
                                If Tempat.Aspro >= Tempat.Asreq Then
                                    Exit Sub
                                ElseIf loopvalue = 12 And Tempat.Aspro < Tempat.Asreq Then
                                    AddErrMsg("Bar size not available at " & Location)
                                    Exit Sub
                                End If
                            Next loopvalue
                    End Select

                Case "Long Mesh"
                    Select Case MainBar
                        Case Not FindMain
                            ' Long mesh cross wires are at 400, which gives small Y areas: 5 mm at
                            ' 400 ≈ 49.1, and 6 mm at 400 ≈ 70.7.
                            For Each loopvalue In New Object() {5, 6, 7, 8, 9, 10}
                                Tempat.RSize = loopvalue
                                Tempat.RSpcX = 100
                                Tempat.RSpcY = 200
                                Tempat.Aspro = AsCount(Tempat.RSize, Tempat.RSpcX)

                                ' Cross wires are 5 mm for main sizes up to 8 and 6 mm for 9 and
                                ' 10, matching CheckYDirectSize.
                                Select Case loopvalue
                                    Case 5, 6, 7, 8
                                        MMdY.RSize = 5
                                    Case 9, 10
                                        MMdY.RSize = 6
                                End Select
                                MMdY.RSpcX = 400
                                MMdY.RSpcY = 100
                                MMdY.Aspro = AsCount(MMdY.RSize, MMdY.RSpcX)

                                MomentArea()
                                If Tempat.Aspro >= Tempat.Asreq And MMdY.Aspro >= MMdY.Asreq Then
                                    Exit Sub
                                ElseIf loopvalue = 10 And (Tempat.Aspro < Tempat.Asreq Or MMdY.Aspro < MMdY.Asreq) Then
                                    AddErrMsg("Bar size not available at " & Location)
                                    Exit Sub
                                End If
                            Next loopvalue

                        Case FindMain
                            For Each loopvalue In New Object() {5, 6, 7, 8, 9, 10}
                                Tempat.RSize = loopvalue
                                Tempat.RSpcX = 100
                                Tempat.RSpcY = 200
                                MomentArea()

                                Tempat.Aspro = AsCount(Tempat.RSize, Tempat.RSpcX)
                                If Tempat.Aspro >= Tempat.Asreq Then
                                    Exit Sub
                                ElseIf loopvalue = 10 And Tempat.Aspro < Tempat.Asreq Then
                                    AddErrMsg("Bar size not available at " & Location)
                                    Exit Sub
                                End If
                            Next loopvalue
                    End Select

                Case "Small Sqr Mesh"
                    Select Case MainBar
                        Case Not FindMain
                            ' Small square mesh uses 100 in both directions with the same diameter
                            ' each way; 4 mm at 100 gives ≈ 125.7.
                            For Each loopvalue In New Object() {4, 5, 6, 7, 8, 9, 10}
                                Tempat.RSize = loopvalue
                                Tempat.RSpcX = 100
                                Tempat.RSpcY = 100
                                Tempat.Aspro = AsCount(Tempat.RSize, Tempat.RSpcX)

                                MMdY.RSize = loopvalue
                                MMdY.RSpcX = 100
                                MMdY.RSpcY = 100
                                MMdY.Aspro = AsCount(MMdY.RSize, MMdY.RSpcX)

                                MomentArea()
                                If Tempat.Aspro >= Tempat.Asreq And MMdY.Aspro >= MMdY.Asreq Then
                                    Exit Sub
                                ElseIf loopvalue = 10 And (Tempat.Aspro < Tempat.Asreq Or MMdY.Aspro < MMdY.Asreq) Then
                                    AddErrMsg("Bar size not available at " & Location)
                                    Exit Sub
                                End If
                            Next loopvalue

                        Case FindMain
                            For Each loopvalue In New Object() {4, 5, 6, 7, 8, 9, 10}
                                Tempat.RSize = loopvalue
                                Tempat.RSpcX = 100
                                Tempat.RSpcY = 100
                                Tempat.Aspro = AsCount(Tempat.RSize, Tempat.RSpcX)

                                ' Rerun for the trial size, as the other support branches do.
                                MomentArea()
                                If Tempat.Aspro >= Tempat.Asreq Then
                                    Exit Sub
                                ElseIf loopvalue = 10 And Tempat.Aspro < Tempat.Asreq Then
                                    AddErrMsg("Bar size not available at " & Location)
                                    Exit Sub
                                End If
                            Next loopvalue
                    End Select

                ' For bars, the diameter already in the record is kept and SpacingCount narrows
                ' the spacing from the combo value until the area is enough. No MomentArea is
                ' rerun here, so Asreq must already be current when this is reached.
                Case "Mild Steel"
                    Select Case MainBar
                        Case Not FindMain
                            SpacingCount(Tempat, spacingX)
                            ' The mid span takes its Y spacing from cmbMidSpcSec. Each direction's
                            ' secondary spacing is then set to the other direction's main spacing,
                            ' so X at 150 and Y at 200 give Tempat.RSpcY 200 and MMdY.RSpcY 150.
                            SpacingCount(MMdY, FormReinf.cmbMidSpcSec)
                            Tempat.RSpcY = MMdY.RSpcX
                            MMdY.RSpcY = Tempat.RSpcX

                        Case FindMain
                            SpacingCount(Tempat, spacingX)
                    End Select

                ' High yield bars follow the same spacing search as mild steel.
                Case "High Yield Steel"
                    Select Case MainBar
                        Case Not FindMain
                            SpacingCount(Tempat, spacingX)
                            SpacingCount(MMdY, FormReinf.cmbMidSpcSec)
                            Tempat.RSpcY = MMdY.RSpcX
                            MMdY.RSpcY = Tempat.RSpcX

                        Case FindMain
                            SpacingCount(Tempat, spacingX)
                    End Select
            End Select

        Catch ex As Exception
            calc.ProgramError(ex.Message, "IterationSize")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "IterationSize")
        End Try
    End Sub

    ''' <summary>
    ''' Starts from the combo spacing rounded to a multiple of 25 and capped at SpcMax. It then
    ''' narrows by 25 until the area exceeds Asreq or the spacing reaches SpcMin, which is tested
    ''' too; the area stored is that of the spacing stored. Round is round-half-to-even: 210 and
    ''' 212.5 give 200, and 237.5 gives 250.
    ''' </summary>
    Public Sub SpacingCount(ByRef Location As Support, ByRef Dist As ComboBox)
        ' Purpose      : Find the spacing
        ' Function Call: SpacingCount (&location As Locate, &dist As Combo)
        ' Return       : the required bar spacing
        ' Calling Proc : ModSupport.Go, ModAbutment.Go, frmBarType.btnSizeBar
        ' Proc Called  : none

        Try
            ' Example: combo 250, SpcMax 300, RSize 10 and Asreq 400. The areas at 250, 225 and
            ' 200 are ≈ 314, 349 and 393, none above 400, so 175 (≈ 449) is stored. The test is
            ' strictly greater, so an area exactly equal to Asreq keeps narrowing.
            Dim SpacingX, Aspro As Single

            SpacingX = Round(calc.NCSng(Dist.SelectedItem) / 25, 0) * 25
            ' The cap is applied after rounding, so an SpcMax that is not a multiple of 25, such
            ' as 290, makes the search step through 290, 265, 240 and so on.
            If SpacingX > calc.NCSng(FormDefault.txtSpcMax.Text) Then
                SpacingX = calc.NCSng(FormDefault.txtSpcMax.Text)
            End If

            ' A starting spacing at or below SpcMin is the only one tested.
            Do
                Aspro = (1000 / SpacingX) * Location.RSize * Location.RSize / 4 * 22 / 7
                ' If SpcMin is not a multiple of 25, the last spacing ends up below it: from 250
                ' with SpcMin 110, the search stops at 100.
                If Aspro > Location.Asreq Or SpacingX <= calc.NCSng(FormDefault.txtSpcMin.Text) Then
                    Exit Do
                End If
                SpacingX = SpacingX - 25
            Loop

            Location.Aspro = Aspro
            Location.RSpcX = SpacingX
            ' The chosen spacing is written back into the combo text. Str puts a leading space
            ' before a positive number.
            Dist.Text = Str(SpacingX)

        Catch ex As Exception
            calc.ProgramError(ex.Message, "SpacingCount")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "SpacingCount")
        End Try
    End Sub

    ''' <summary>
    ''' Applies only an upper limit, to both spacings of the record, in place. The cap is read from
    ''' the form text on every call.
    ''' </summary>
    Public Sub SpacingMax(ByRef space_Renamed As Support)
        ' Purpose      : Limit the Maxim Spacing
        ' Calling Proc : Main Button (RRun2Form, RRun2, SRun, etc)
        ' Proc Called  : none
        ' Update       :

        Try
            If space_Renamed.RSpcX > calc.NCSng(FormDefault.txtSpcMax.Text) Then
                space_Renamed.RSpcX = calc.NCSng(FormDefault.txtSpcMax.Text)
            End If

            If space_Renamed.RSpcY > calc.NCSng(FormDefault.txtSpcMax.Text) Then
                space_Renamed.RSpcY = calc.NCSng(FormDefault.txtSpcMax.Text)
            End If

        Catch ex As Exception
            calc.ProgramError(ex.Message, "SpacingMax")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "SpacingMax")
        End Try
    End Sub

    ''' <summary>
    ''' Restrained-slab run. It builds the factored load M.n. When ly / lx ≤ 2 it lets
    ''' ModMomentShear compute moments and shears; otherwise it warns and zeroes every moment and
    ''' shear coefficient. It then assigns moments and shears, sets bar sizes unless data is being
    ''' read, and computes the required areas. Provided areas and the checks come later, from RRun2
    ''' or RRun2Form.
    ''' </summary>
    Public Sub RRun()
        ' Purpose      : Initialize the main button and form reinf for restrainted slab
        '                one way slab is not considered here
        ' Calling Proc : Form Data
        ' Proc Called  : ModMomentShear.MomentShear, BarAssign, MomentArea
        ' Update       :

        Try
            ' Self weight, dead load and imposed load are combined here, and selfweight also
            ' refreshes M.sw. With the earlier figures, M.n = 6.44 + 2.4 = 8.84.
            M.n = N_DL(M.LFDL, selfweight(M.density, M.Thick), M.DL) + N_IL(M.LFIL, M.IL)
            ' ly 6 with lx 4 gives 1.5 and takes the two-way path; ly 9 gives 2.25 and takes the
            ' warning path. An lx of 0 gives infinity or NaN from Single division; both fail the
            ' test, so the warning path is taken.
            If M.ly / M.lx <= 2 Then
                'this mean two way slab
                'Sagging Moment
                ModMomentShear.MomentShear()
            Else
                MsgBox("One way slab detected" & vbCr & "Restrainted Slab Design for Two Way Slab Only")
                ' The coefficients are zeroed before MomentShearAssign, which runs on both paths.
                MLf.BetaM = 0
                MLf.BetaV = 0
                MRt.BetaM = 0
                MRt.BetaV = 0
                MTp.BetaM = 0
                MTp.BetaV = 0
                MBtm.BetaM = 0
                MBtm.BetaV = 0
                MMdX.BetaM = 0
                MMdY.BetaM = 0
            End If

            ModMomentShear.MomentShearAssign()

            'assign bars
            'If not reading data then assign size and others
            If Not ReadData Then BarAssign()
            ' MomentArea runs whether or not bars were assigned. When ReadData is set, it uses the
            ' sizes already in the records.
            MomentArea()

        Catch ex As Exception
            calc.ProgramError(ex.Message, "RRun")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "RRun")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the provided reinforcement and runs the checks, taking manual spacings from the form.
    ''' In manual mode each record's spacings come from its combos and are capped, and Aspro then
    ''' follows from size and spacing. In automatic mode IterationSize sizes each location, with the
    ''' mid-span call covering MMdY as well. After that come the maximum-area warnings, the concrete
    ''' shear at the four edges, and the deflection check. A run procedure must have set Asreq and
    ''' EffD first.
    ''' </summary>
    Public Sub RRun2Form()
        ' Purpose      : Initialize the Form Reinfciro for automatic design
        ' Calling Proc : Main Form (GoRun)
        ' Proc Called  : IterationSize
        ' Update       :

        Try
            If FormReinf.chkAutoDesign.CheckState = CheckState.Unchecked Then
                'not auto design
                MTp.RSpcX = calc.NCSng(FormReinf.cmbTpSpcMain.Text)
                MTp.RSpcY = calc.NCSng(FormReinf.cmbTpSpcSec.Text)
                SpacingMax(MTp)

                MBtm.RSpcX = calc.NCSng(FormReinf.cmbBtmSpcMain.Text)
                MBtm.RSpcY = calc.NCSng(FormReinf.cmbBtmSpcSec.Text)
                SpacingMax(MBtm)

                MLf.RSpcX = calc.NCSng(FormReinf.cmbLeftSpcMain.Text)
                MLf.RSpcY = calc.NCSng(FormReinf.cmbLeftSpcSec.Text)
                SpacingMax(MLf)

                MRt.RSpcX = calc.NCSng(FormReinf.cmbRtSpcMain.Text)
                MRt.RSpcY = calc.NCSng(FormReinf.cmbRtSpcSec.Text)
                SpacingMax(MRt)

                MMdX.RSpcX = calc.NCSng(FormReinf.cmbMidSpcMain.Text)
                MMdX.RSpcY = calc.NCSng(FormReinf.cmbMidSpcSec.Text)
                SpacingMax(MMdX)

                ' Mid-span Y reads the two mid combos the other way round: its main spacing comes
                ' from the secondary combo, and the reverse.
                MMdY.RSpcX = calc.NCSng(FormReinf.cmbMidSpcSec.Text)
                MMdY.RSpcY = calc.NCSng(FormReinf.cmbMidSpcMain.Text)
                SpacingMax(MMdY)

                ' Aspro is recomputed from the capped spacings, so a typed spacing above SpcMax is
                ' counted at SpcMax.
                MTp.Aspro = AsCount(MTp.RSize, MTp.RSpcX)
                MBtm.Aspro = AsCount(MBtm.RSize, MBtm.RSpcX)
                MLf.Aspro = AsCount(MLf.RSize, MLf.RSpcX)
                MRt.Aspro = AsCount(MRt.RSize, MRt.RSpcX)
                MMdX.Aspro = AsCount(MMdX.RSize, MMdX.RSpcX)
                MMdY.Aspro = AsCount(MMdY.RSize, MMdY.RSpcX)
            Else
                ' Only MMdX's call is made for the mid span. MainBar False makes IterationSize
                ' size MMdY as well.
                IterationSize(FormReinf.cmbLeftType, MLf, MLf.Asreq, True, "Left Support", FormReinf.cmbLeftSpcMain)
                IterationSize(FormReinf.cmbRightType, MRt, MRt.Asreq, True, "Right Support", FormReinf.cmbRtSpcMain)
                IterationSize(FormReinf.cmbTopType, MTp, MTp.Asreq, True, "Top Support", FormReinf.cmbTpSpcMain)
                IterationSize(FormReinf.cmbBottomType, MBtm, MBtm.Asreq, True, "Bottom Support", FormReinf.cmbBtmSpcMain)
                IterationSize(FormReinf.cmbMidType, MMdX, MMdX.Asreq, False, "Mid Span", FormReinf.cmbMidSpcMain)

            End If

            ' These checks only queue warnings and return the same area, so Aspro is unchanged by
            ' them.
            MTp.Aspro = AsmaxCheckForm(MTp.Aspro, "Top of slab", FormReinf.cmbTopType)
            MBtm.Aspro = AsmaxCheckForm(MBtm.Aspro, "Bottom of slab", FormReinf.cmbBottomType)
            MLf.Aspro = AsmaxCheckForm(MLf.Aspro, "Left of slab", FormReinf.cmbLeftType)
            MRt.Aspro = AsmaxCheckForm(MRt.Aspro, "Right of slab", FormReinf.cmbRightType)
            MMdX.Aspro = AsmaxCheckForm(MMdX.Aspro, "X direction of Mid span", FormReinf.cmbMidType)
            MMdY.Aspro = AsmaxCheckForm(MMdY.Aspro, "Y direction of Mid span", FormReinf.cmbMidType)


            ' Shear is checked only at the four edges. The mid-span records keep their previous
            ' vc.
            MTp.vc = DesignShear(MTp.V, MTp.Aspro, MTp.EffD)
            MBtm.vc = DesignShear(MBtm.V, MBtm.Aspro, MBtm.EffD)
            MLf.vc = DesignShear(MLf.V, MLf.Aspro, MLf.EffD)
            MRt.vc = DesignShear(MRt.V, MRt.Aspro, MRt.EffD)

            ' Deflection is checked in the direction with the larger mid-span moment, and a tie
            ' uses X. The call must come before the comparison below, because it also sets
            ' M.DActual.
            If MMdX.M < MMdY.M Then
                M.DAllow = deflection(MMdY.M, MMdY.Asreq, MMdY.Aspro, MMdY.EffD, MMdY.fy)
            Else
                M.DAllow = deflection(MMdX.M, MMdX.Asreq, MMdX.Aspro, MMdX.EffD, MMdX.fy)
            End If


            ' A failure queues one deflection warning; the run still finishes.
            If M.DActual > M.DAllow Then
                AddErrMsg("Deflection fail." & vbCrLf & "Please increase thickness")
            End If

        Catch ex As Exception
            calc.ProgramError(ex.Message, "RRun2Form")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "RRun2Form")
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as RRun2Form, except that manual mode uses the spacings already stored in the
    ''' records, as after loading a slab file, and the maximum-area check goes by the stored type
    ''' codes through AsmaxCheck. AssignSlabDatatoForm calls this after a file has been read.
    ''' </summary>
    Public Sub RRun2()
        ' Purpose      : Initialize the Abutment for automatic design
        ' Calling Proc : Main Form (GoRun)
        ' Proc Called  : IterationSize
        ' Update       :

        Try
            If FormReinf.chkAutoDesign.CheckState = CheckState.Unchecked Then
                ' Stored spacings are capped in place, so a file saved with a spacing above the
                ' current SpcMax is reduced to it.
                SpacingMax(MTp)
                SpacingMax(MBtm)
                SpacingMax(MLf)
                SpacingMax(MRt)
                SpacingMax(MMdX)
                SpacingMax(MMdY)

                MTp.Aspro = AsCount(MTp.RSize, MTp.RSpcX)
                MBtm.Aspro = AsCount(MBtm.RSize, MBtm.RSpcX)
                MLf.Aspro = AsCount(MLf.RSize, MLf.RSpcX)
                MRt.Aspro = AsCount(MRt.RSize, MRt.RSpcX)
                MMdX.Aspro = AsCount(MMdX.RSize, MMdX.RSpcX)
                MMdY.Aspro = AsCount(MMdY.RSize, MMdY.RSpcX)
            Else
                IterationSize(FormReinf.cmbLeftType, MLf, MLf.Asreq, True, "Left Support", FormReinf.cmbLeftSpcMain)
                IterationSize(FormReinf.cmbRightType, MRt, MRt.Asreq, True, "Right Support", FormReinf.cmbRtSpcMain)
                IterationSize(FormReinf.cmbTopType, MTp, MTp.Asreq, True, "Top Support", FormReinf.cmbTpSpcMain)
                IterationSize(FormReinf.cmbBottomType, MBtm, MBtm.Asreq, True, "Bottom Support", FormReinf.cmbBtmSpcMain)
                IterationSize(FormReinf.cmbMidType, MMdX, MMdX.Asreq, False, "Mid Span", FormReinf.cmbMidSpcMain)

            End If

            ' The records are passed both as the area and as the type source, so each location is
            ' checked against its own stored code.
            MTp.Aspro = AsmaxCheck(MTp.Aspro, "Top of slab", MTp)
            MBtm.Aspro = AsmaxCheck(MBtm.Aspro, "Bottom of slab", MBtm)
            MLf.Aspro = AsmaxCheck(MLf.Aspro, "Left of slab", MLf)
            MRt.Aspro = AsmaxCheck(MRt.Aspro, "Right of slab", MRt)
            MMdX.Aspro = AsmaxCheck(MMdX.Aspro, "X direction of Mid span", MMdX)
            MMdY.Aspro = AsmaxCheck(MMdY.Aspro, "Y direction of Mid span", MMdY)

            MTp.vc = DesignShear(MTp.V, MTp.Aspro, MTp.EffD)
            MBtm.vc = DesignShear(MBtm.V, MBtm.Aspro, MBtm.EffD)
            MLf.vc = DesignShear(MLf.V, MLf.Aspro, MLf.EffD)
            MRt.vc = DesignShear(MRt.V, MRt.Aspro, MRt.EffD)

            If MMdX.M < MMdY.M Then
                M.DAllow = deflection(MMdY.M, MMdY.Asreq, MMdY.Aspro, MMdY.EffD, MMdY.fy)
            Else
                M.DAllow = deflection(MMdX.M, MMdX.Asreq, MMdX.Aspro, MMdX.EffD, MMdX.fy)
            End If

            If M.DActual > M.DAllow Then
                AddErrMsg("Deflection fail." & vbCrLf & "Please increase thickness")
            End If

        Catch ex As Exception
            calc.ProgramError(ex.Message, "RRun2")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "RRun2")
        End Try
    End Sub

    ''' <summary>
    ''' Simply supported run: load, coefficients from ModMomentShear.DataAlfa, moment and shear
    ''' assignment, bar sizes unless data is being read, then required areas. MomentArea comes last
    ''' because it needs the moments assigned and the bar sizes set.
    ''' </summary>
    Public Sub SRun()
        ' Purpose      : Initialize the main button and form reinf for simply supported slab
        '                two way  is considered here
        ' Calling Proc : Form Data
        ' Proc Called  : ModMomentShear.DataAlfa, ModMomentShear.MomentShearAssign, BarAssign, MomentArea
        ' Update       :

        Try
            ' M.n must be current before the coefficient routine runs; the load is rebuilt on
            ' every run from M's inputs.
            M.n = N_DL(M.LFDL, selfweight(M.density, M.Thick), M.DL) + N_IL(M.LFIL, M.IL)
            ModMomentShear.DataAlfa()
            ModMomentShear.MomentShearAssign()
            If Not ReadData Then BarAssign()
            MomentArea()

        Catch ex As Exception
            calc.ProgramError(ex.Message, "SRun")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "SRun")
        End Try
    End Sub

    ''' <summary>
    ''' Same pipeline as SRun, with coefficients from ModMomentShear.DataCont. AssignSlabDatatoForm
    ''' chooses it for a Continuous Slab.
    ''' </summary>
    Public Sub ContRun()
        Try
            M.n = N_DL(M.LFDL, selfweight(M.density, M.Thick), M.DL) + N_IL(M.LFIL, M.IL)
            ModMomentShear.DataCont()
            ModMomentShear.MomentShearAssign()
            If Not ReadData Then BarAssign()
            MomentArea()

        Catch ex As Exception
            calc.ProgramError(ex.Message, "ContRun")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "ContRun")
        End Try
    End Sub

    ''' <summary>
    ''' Same pipeline again, with ModMomentShear.DataCant. AssignSlabDatatoForm chooses it for a
    ''' Cantilever Slab.
    ''' </summary>
    Public Sub CantRun()
        Try
            M.n = N_DL(M.LFDL, selfweight(M.density, M.Thick), M.DL) + N_IL(M.LFIL, M.IL)
            ModMomentShear.DataCant()
            ModMomentShear.MomentShearAssign()
            If Not ReadData Then BarAssign()
            MomentArea()
        Catch ex As Exception
            calc.ProgramError(ex.Message, "CantRun")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "CantRun")
        End Try
    End Sub


    ''' <summary>
    ''' Writes the slab as a line-based text file. It starts with a *VERSION line carrying the
    ''' running assembly's version, then two notice lines, a timestamp and the *SLAB DATA* marker.
    ''' KEY:value lines for the slab follow, then one KEY:fy,type,size,spacingX,spacingY line per
    ''' location, then the edge lines from WriteEdgeCondition. ReadSlabData parses only the lines
    ''' after the marker and matches keys exactly, so key names and the marker must stay the same in
    ''' both. Returns True unless an exception was caught.
    ''' </summary>
    Public Function WriteSlabData(ByRef strFileName As String) As Boolean
        ' Purpose      : write slab input data into data.vin file
        ' Calling Proc : forminit.saveinput
        ' Proc Called  : writeBeamProperty, WriteEdge
        ' Update       : version 4 - include pt as surcharge

        Dim PresentVersion As Reflection.Assembly
        'old version
        '*LEVEL:1 user not allar to do modificatio
        '*REF: VIN10/002 means slab no. 002 , v.10d - 0104
        '*NDX:2 means slab is bounded by 2 supports in x
        '*SLABDATA
        'SLABREF:VIN10/002
        'TYPE:RESTRAINTED SLAB
        'NDX:2
        'NDY:1
        'LX:=Input.lx (2 or more decim)
        'LY:=inputly (2 or more decim)
        'SWD:=Input.sw + Input.Dl (2 or more)
        'THK:=inputthick (2 dec)
        'FCU:= Input Fcu (integer)
        'BASIC_SPAN/DEPTH:=Span/detp (2or more)
        'DENSITY:=InputDens (2 or more)
        'DL:=input dl (3 or more)
        'LL:=input ll (3 or more)
        'N: =(n) (4 or more)
        'RFYLF:= Rebarfy,Barofty  diameter leftprovided, main and outer spacing(3 or more decimals)
        'RFYRT:= Rebarfy,Barofty  diameter rightprovided, main and outer spacing (3 or more decimals)
        'RFYTP:= Rebarfy,Barofty diameter top provided, main and outer spacing (3 or more decimals)
        'RFYBOT:= Rebarfy,Barofty diameter bottom provided, main and outer spacing (3 or more decimals)
        'RFYMIDX:= Rebarfy,Barofty diameter bottom provided, main and outer spacing(3 or more decimals)
        'RFYMIDY:= Rebarfy,Barofty diameter bottom provided, main and outer spacing (3 or more decimals)
        'EDGECONDITION:
        'TPEDGE:BOTTOM continue then write 3
        '0 = simply supported
        '1..3= continue support
        '....NA = no continue support

        'get present version
        PresentVersion = System.Reflection.Assembly.GetExecutingAssembly
        ' The writer is opened before the Try, so a path that cannot be opened raises to the
        ' caller instead of returning False. Once it is open, Finally closes it on both outcomes.
        Dim fsw As New IO.StreamWriter(strFileName)
        Try
            WriteSlabData = True

            'top bar
            '***********************************************************
            'pt as surcharge ver 5
            fsw.WriteLine("*VERSION " & PresentVersion.GetName.Version.ToString)
            fsw.WriteLine("*USER IS NOT ENCOURAGE TO MODIFY THIS FILE UNLESS USER KNOWS HOW TO EDIT MANUALLY*")
            fsw.WriteLine("*THIS IS A SLAB DATA FILE. ")
            ' The notice lines and the timestamp come before the marker, so the reader skips them.
            fsw.WriteLine(DateTime.Now)
            fsw.WriteLine("*SLAB DATA*")
            fsw.WriteLine("REF: " & Trim(M.SlabRef))
            fsw.WriteLine("PANEL_TYPE:" & M.TypeSlab)
            fsw.WriteLine("NDX:" & M.Ndx)
            fsw.WriteLine("NDY:" & M.Ndy)
            fsw.WriteLine("LX:" & M.lx)
            fsw.WriteLine("LY:" & M.ly)
            fsw.WriteLine("THK:" & M.Thick)
            ' Str puts a leading space before non-negative numbers, so COVER, FCU and the other
            ' Str lines have a space after the colon, while lines built with & alone have none.
            fsw.WriteLine("COVER:" & Str(M.Cover))
            fsw.WriteLine("FCU:" & Str(M.fcu))
            fsw.WriteLine("BASIC_SPAN/DEPTH:" & Str(M.DBasic))
            fsw.WriteLine("DENSITY:" & Str(M.density))
            fsw.WriteLine("DL:" & M.DL)
            fsw.WriteLine("LL:" & Str(M.IL))
            fsw.WriteLine("N:" & Str(M.n))
            fsw.WriteLine("PIL:" & M.PtIL)
            fsw.WriteLine("PDL:" & M.PtDL)
            fsw.WriteLine("PX:" & M.PtX)


            'writing bar data
            'REBAR LEFT SUP
            fsw.WriteLine("LF_BAR:" & Str(MLf.fy) & "," & Trim(MLf.ReinfType) & "," & Str(MLf.RSize) & "," & Format((MLf.RSpcX), "###0") & "," & Format((MLf.RSpcY), "###0"))
            ' Each bar line holds five comma-separated fields, in the order the reader takes them:
            ' fy, type code, diameter, spacing X, spacing Y. Format "###0" writes the spacings as
            ' whole numbers, so 187.5 is saved as 188.
            fsw.WriteLine("RT_BAR:" & Str(MRt.fy) & "," & Trim(MRt.ReinfType) & "," & Str(MRt.RSize) & "," & Format((MRt.RSpcX), "###0") & "," & Format((MRt.RSpcY), "###0"))
            fsw.WriteLine("TP_BAR:" & Str(MTp.fy) & "," & Trim(MTp.ReinfType) & "," & Str(MTp.RSize) & "," & Format((MTp.RSpcX), "###0") & "," & Format((MTp.RSpcY), "###0"))
            fsw.WriteLine("BOT_BAR:" & Str(MBtm.fy) & "," & Trim(MBtm.ReinfType) & "," & Str(MBtm.RSize) & "," & Format((MBtm.RSpcX), "###0") & "," & Format((MBtm.RSpcY), "###0"))
            fsw.WriteLine("MIDX_BAR:" & Str(MMdX.fy) & "," & Trim(MMdX.ReinfType) & "," & Str(MMdX.RSize) & "," & Format((MMdX.RSpcX), "###0") & "," & Format((MMdX.RSpcY), "###0"))
            fsw.WriteLine("MIDY_BAR:" & Str(MMdY.fy) & "," & Trim(MMdY.ReinfType) & "," & Str(MMdY.RSize) & "," & Format((MMdY.RSpcX), "###0") & "," & Format((MMdY.RSpcY), "###0"))
            'write edge condition
            WriteEdgeCondition(fsw)
            '*********************************************************************


        Catch ex As Exception
            calc.ProgramError(ex.Message, "WriteSlabData")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "WriteSlabData")
            WriteSlabData = False
        Finally
            fsw.Close()
        End Try

    End Function

    ''' <summary>
    ''' Writes the panel name and one line per edge from FormData's four check boxes. An unchecked
    ''' box writes 3 and a checked one writes 0. ReadSlabData only tells "3" apart from anything
    ''' else when it colours the edge images.
    ''' </summary>
    Public Sub WriteEdgeCondition(ByVal sw As IO.StreamWriter)
        Try

            sw.WriteLine("PANEL:" & M.TypeOfPanel)
            If Not FormData.chkTp.Checked Then
                sw.WriteLine("TP_EDGE:" & 3)
            Else
                sw.WriteLine("TP_EDGE:" & 0)
            End If

            If Not FormData.chkBtm.Checked Then
                sw.WriteLine("BOT_EDGE:" & 3)
            Else
                sw.WriteLine("BOT_EDGE:" & 0)
            End If

            If Not FormData.chkLf.Checked Then
                sw.WriteLine("LF_EDGE:" & 3)
            Else
                sw.WriteLine("LF_EDGE:" & 0)
            End If

            If Not FormData.chkRt.Checked Then
                sw.WriteLine("RT_EDGE:" & 3)
            Else
                sw.WriteLine("RT_EDGE:" & 0)
            End If

        Catch ex As Exception
            sw.Close()
            calc.ProgramError(ex.Message, "WriteEdgeCondition")
            MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "WriteEdgeCondition")

        End Try

    End Sub

    ''' <summary>
    ''' Reads a file written by WriteSlabData into M and the six Support records, then hands over to
    ''' AssignSlabDatatoForm to fill the forms and rerun the design. Each line has extra spaces
    ''' removed. A *VERSION line is checked first; from the line after *SLAB DATA* onward, each line
    ''' is dispatched on calc.Field(ST, ":", 1). Unknown keys are ignored, and keys are compared
    ''' case-sensitively.
    ''' </summary>
    Public Sub ReadSlabData(ByVal strFileName As String)
        Dim ST, BarString, SlabVersion As String
        Dim SlabColumn As Short
        Dim FirstColumn As Boolean
        Dim PresentVersion As Reflection.Assembly
        PresentVersion = System.Reflection.Assembly.GetExecutingAssembly
        Dim LoadFile As String = ""

        ' The reader is opened before the Try, so a missing file raises to the caller. Inside, it
        ' is closed on a version mismatch, after the loop, and in Catch.
        Dim fsr As New IO.StreamReader(strFileName)
        Try
            FirstColumn = False

            Do
                ' ReadLine returns Nothing at end of file; a blank line is read past.
                ST = fsr.ReadLine 'Read the current line
                'Read Until ReachEnd of File
                If (ST Is Nothing) Then Exit Do

                ' Cleaning happens before any test, so the marker and the keys are matched on the
                ' cleaned line.
                ST = calc.TrimExtraSpace(ST)
                ' Only the first space-separated field is tested for *VERSION, and that test
                ' ignores case.
                SlabVersion = calc.Field(ST, " ", 1)

                If UCase(SlabVersion) = "*VERSION" Then
                    '*VERSION " & PresentVersion.GetName.Version.ToString)
                    LoadFile = calc.Field(ST, " ", 2)
                    SlabVersion = ST

                    ' Only the text before the first dot is compared, so a file from the same
                    ' major version loads even if the later parts differ. A file with no *VERSION
                    ' line is not checked at all.
                    If calc.Field(LoadFile, ".", 1) <> calc.Field(PresentVersion.GetName.Version.ToString, ".", 1) Then 'version 5.1 
                        MessageBox.Show("Incompatiple version", "Version Error", MessageBoxButtons.OK, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        fsr.Close()
                        Exit Sub
                    End If


                ElseIf ST = "*SLAB DATA*" Then
                    ' Marker line: parsing is switched on here, but FirstColumn becomes True only
                    ' at the end of this pass. So the marker itself is not parsed, and the next
                    ' line is the first one read as data.
                    SlabColumn = 1
                    FirstColumn = False
                End If


                '*LEVEL:1 user not allar to do modificatio
                '*REF: VIN10/002 means slab no. 002 , v.10d - 0104
                '*NDX:2 means slab is bounded by 2 supports in x
                '*SLABDATA
                If SlabColumn = 1 Then 'first column
                    If FirstColumn Then
                        ' SlabRef takes the text after the colon untrimmed, while PANEL_TYPE and
                        ' PANEL are trimmed.
                        If calc.Field(ST, ":", 1) = "REF" Then
                            M.SlabRef = calc.Field(ST, ":", 2)
                            '*REF: VIN10/002 means slab no. 002 , v.10d - 0104
                        ElseIf calc.Field(ST, ":", 1) = "PANEL_TYPE" Then
                            M.TypeSlab = Trim(calc.Field(ST, ":", 2))
                            'variable for old version read data control
                            '*TYPE:RESTRAINTED SLAB
                        ElseIf calc.Field(ST, ":", 1) = "NDX" Then
                            ' NDX and NDY are assigned without calc.NCSng, so Option Strict Off
                            ' converts the text.
                            M.Ndx = calc.Field(ST, ":", 2)
                            '*NDX:2 means slab is bounded by 2 supports in x
                        ElseIf calc.Field(ST, ":", 1) = "NDY" Then
                            M.Ndy = calc.Field(ST, ":", 2)
                        ElseIf calc.Field(ST, ":", 1) = "LX" Then
                            ' Numeric slab values go through calc.NCSng before they are stored.
                            M.lx = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "LY" Then
                            M.ly = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "THK" Then
                            M.Thick = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "COVER" Then
                            M.Cover = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "FCU" Then
                            M.fcu = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "BASIC_SPAN/DEPTH" Then
                            M.DBasic = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "DENSITY" Then
                            M.density = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "DL" Then
                            M.DL = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "LL" Then
                            M.IL = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "N" Then
                            M.n = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "PIL" Then
                            M.PtIL = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "PDL" Then
                            M.PtDL = calc.NCSng(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "PX" Then
                            M.PtX = calc.NCSng(calc.Field(ST, ":", 2))

                            'FY,type,Rsize_renamed,space_Renamed
                            'RFYLF:= Rebarfy,Barofty  diameter leftprovided, main and outer spacing(3 or more decimals)
                            '******************************************
                            'pt as surcharge 
                            'version4 uses 6 spacing (mx,my,tx,ty,bx,by) to setup
                        ElseIf calc.Field(ST, ":", 1) = "LF_BAR" Then
                            ' Fields are taken by position after the colon: fy, type code,
                            ' diameter, spacing X, spacing Y. A line missing a field leaves that
                            ' value to whatever calc.Field returns for it.
                            BarString = calc.Field(ST, ":", 2)
                            MLf.fy = calc.NCSng(calc.Field(BarString, ",", 1))
                            MLf.ReinfType = calc.Field(BarString, ",", 2)
                            MLf.RSize = calc.NCSng(calc.Field(BarString, ",", 3))
                            MLf.RSpcX = calc.NCSng(calc.Field(BarString, ",", 4))
                            MLf.RSpcY = calc.NCSng(calc.Field(BarString, ",", 5))
                            'RFYRT:= Rebarfy,Barofty  diameter rightprovided, main and outer spacing (3 or more decimals)
                        ElseIf calc.Field(ST, ":", 1) = "RT_BAR" Then
                            BarString = calc.Field(ST, ":", 2)
                            MRt.fy = calc.NCSng(calc.Field(BarString, ",", 1))
                            MRt.ReinfType = calc.Field(BarString, ",", 2)
                            MRt.RSize = calc.NCSng(calc.Field(BarString, ",", 3))
                            MRt.RSpcX = calc.NCSng(calc.Field(BarString, ",", 4))
                            MRt.RSpcY = calc.NCSng(calc.Field(BarString, ",", 5))
                            'RFYTP:= Rebarfy,Barofty diameter top provided, main and outer spacing (3 or more decimals)
                        ElseIf calc.Field(ST, ":", 1) = "TP_BAR" Then
                            BarString = calc.Field(ST, ":", 2)
                            MTp.fy = calc.NCSng(calc.Field(BarString, ",", 1))
                            MTp.ReinfType = calc.Field(BarString, ",", 2)
                            MTp.RSize = calc.NCSng(calc.Field(BarString, ",", 3))
                            MTp.RSpcX = calc.NCSng(calc.Field(BarString, ",", 4))
                            MTp.RSpcY = calc.NCSng(calc.Field(BarString, ",", 5))
                            'RFYBOT:= Rebarfy,Barofty diameter bottom provided, main and outer spacing (3 or more decimals)
                        ElseIf calc.Field(ST, ":", 1) = "BOT_BAR" Then
                            BarString = calc.Field(ST, ":", 2)
                            MBtm.fy = calc.NCSng(calc.Field(BarString, ",", 1))
                            MBtm.ReinfType = calc.Field(BarString, ",", 2)
                            MBtm.RSize = calc.NCSng(calc.Field(BarString, ",", 3))
                            MBtm.RSpcX = calc.NCSng(calc.Field(BarString, ",", 4))
                            MBtm.RSpcY = calc.NCSng(calc.Field(BarString, ",", 5))
                            'RFYMIDX:= Rebarfy,Barofty diameter bottom provided, main and outer spacing(3 or more decimals)
                        ElseIf calc.Field(ST, ":", 1) = "MIDX_BAR" Then
                            BarString = calc.Field(ST, ":", 2)
                            MMdX.fy = calc.NCSng(calc.Field(BarString, ",", 1))
                            MMdX.ReinfType = calc.Field(BarString, ",", 2)
                            MMdX.RSize = calc.NCSng(calc.Field(BarString, ",", 3))
                            MMdX.RSpcX = calc.NCSng(calc.Field(BarString, ",", 4))
                            MMdX.RSpcY = calc.NCSng(calc.Field(BarString, ",", 5))
                            'RFYMIDY:= Rebarfy,Barofty diameter bottom provided, main and outer spacing (3 or more decimals)
                        ElseIf calc.Field(ST, ":", 1) = "MIDY_BAR" Then
                            BarString = calc.Field(ST, ":", 2)
                            MMdY.fy = calc.NCSng(calc.Field(BarString, ",", 1))
                            MMdY.ReinfType = calc.Field(BarString, ",", 2)
                            MMdY.RSize = calc.NCSng(calc.Field(BarString, ",", 3))
                            MMdY.RSpcX = calc.NCSng(calc.Field(BarString, ",", 4))
                            MMdY.RSpcY = calc.NCSng(calc.Field(BarString, ",", 5))
                            'EDGECONDITION:
                            'TPEDGE:BOTTOM continue then write 3
                            '0 = simply supported
                            '1..3= continue support
                            '....NA = no continue support
                            'TPEDGE:A,TYPE,VALUE,SPAN
                        ElseIf calc.Field(ST, ":", 1) = "PANEL" Then
                            ' The panel name is stored only; it reaches the form later, through
                            ' FormData.TypePanel in AssignSlabDatatoForm.
                            M.TypeOfPanel = Trim(calc.Field(ST, ":", 2))
                        ElseIf calc.Field(ST, ":", 1) = "TP_EDGE" Then
                            ' An edge saved as 3 (unchecked when it was written) gets the form's
                            ' own back colour, and any other value colours the edge image green.
                            ' The check boxes themselves are not set here.
                            If calc.Field(ST, ":", 2) = "3" Then
                                FormData.ImgTplx.BackColor = FormData.BackColor
                            Else
                                FormData.ImgTplx.BackColor = Color.Green
                            End If
                            'BTMEDGE:A,TYPE,VALUE,SPAN
                        ElseIf calc.Field(ST, ":", 1) = "BOT_EDGE" Then
                            If calc.Field(ST, ":", 2) = "3" Then
                                FormData.ImgBtnlx.BackColor = FormData.BackColor
                            Else
                                FormData.ImgBtnlx.BackColor = Color.Green
                            End If
                            'LFEDGE:A,TYPE,VALUE,SPAN
                        ElseIf calc.Field(ST, ":", 1) = "LF_EDGE" Then
                            If calc.Field(ST, ":", 2) = "3" Then
                                FormData.ImgLfly.BackColor = FormData.BackColor
                            Else
                                FormData.ImgLfly.BackColor = Color.Green
                            End If
                            'RTEDGE:A,TYPE,VALUE,SPAN
                        ElseIf calc.Field(ST, ":", 1) = "RT_EDGE" Then
                            If calc.Field(ST, ":", 2) = "3" Then
                                FormData.ImgRtly.BackColor = FormData.BackColor
                            Else
                                FormData.ImgRtly.BackColor = Color.Green
                            End If
                        End If
                    End If
                    ' Set at the end of the pass so that the line after the marker is the first
                    ' one parsed.
                    If ST = "*SLAB DATA*" Then FirstColumn = True
                End If

            Loop Until ST Is Nothing

            ' AssignSlabDatatoForm is reached only when the loop ends normally, not after a
            ' version mismatch or an error.
            fsr.Close()
            'Open the input form
            AssignSlabDatatoForm()

        Catch ex As Exception
            fsr.Close()
            calc.ProgramError(ex.Message, "ReadSlabData")
            MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "ReadSlabData")
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the loaded values onto FormData and FormReinf, then recomputes the whole design. The
    ''' order is: input boxes, slab type, spacing combos, type combos, size lists, the run procedure
    ''' for the type, MomentArea, then RRun2 for provided areas, shear and deflection. Last, the
    ''' calculation, display and graphic menus are enabled.
    ''' </summary>
    Public Sub AssignSlabDatatoForm()
        '1)Input data
        'Temporary variable
        Dim TempSup As Support
        Try
            ' Moments and shears are cleared first, so no result from the previous slab survives
            ' when the run procedure for the type sets nothing.
            MLf.M = 0
            MRt.M = 0
            MTp.M = 0
            MBtm.M = 0
            MMdX.M = 0
            MMdY.M = 0
            MLf.V = 0
            MRt.V = 0
            MTp.V = 0
            MBtm.V = 0
            MMdX.V = 0
            MMdY.V = 0
            ' The support counts are set before the form is touched and again just before
            ' TypePanel.
            frmData.Ndlx = M.Ndx
            frmData.Ndly = M.Ndy

            'assign input data
            FormData.txtSlabRef.Text = M.SlabRef
            ' CSng values are assigned to Text properties, and Option Strict Off converts them to
            ' strings.
            FormData.cmbIL.Text = CSng(M.IL)
            FormData.cmbDL.Text = CSng(M.DL)
            FormData.cmblx.Text = CSng(M.lx)
            FormData.cmbly.Text = CSng(M.ly)
            FormData.cmbThick.Text = CSng(M.Thick)
            FormData.txtPointIL.Text = CSng(M.PtIL)
            FormData.txtPointDL.Text = CSng(M.PtDL)
            FormData.txtDistPt.Text = CSng(M.PtX)

            ' The radio buttons need the exact text, while the run selection below compares
            ' trimmed upper case. An unlisted type sets no button and runs no analysis, but
            ' MomentArea and RRun2 still run.
            ' A newly checked type button resets the edge boxes, so the edges read from the file
            ' are kept and ticked again after it.
            Dim Edges() As Boolean = {FormData.chkTp.Checked, FormData.chkBtm.Checked, FormData.chkLf.Checked, FormData.chkRt.Checked}
            Select Case M.TypeSlab
                Case "Restrainted Slab"
                    FormData.rbRSlab.Checked = True
                Case "Simply Supported Slab"
                    FormData.rbSSlab.Checked = True
                Case "Cantilever Slab"
                    FormData.rbCantSlab.Checked = True
                Case "Continuous Slab"
                    FormData.rbContSlab.Checked = True
            End Select
            FormData.chkTp.Checked = Edges(0) : FormData.chkBtm.Checked = Edges(1)
            FormData.chkLf.Checked = Edges(2) : FormData.chkRt.Checked = Edges(3)

            'barreinf
            FormReinf.cmbTpSpcMain.Text = MTp.RSpcX
            FormReinf.cmbTpSpcSec.Text = MTp.RSpcY
            FormReinf.cmbBtmSpcMain.Text = MBtm.RSpcX
            FormReinf.cmbBtmSpcSec.Text = MBtm.RSpcY
            FormReinf.cmbLeftSpcMain.Text = MLf.RSpcX
            FormReinf.cmbLeftSpcSec.Text = MLf.RSpcY
            FormReinf.cmbRtSpcMain.Text = MRt.RSpcX
            FormReinf.cmbRtSpcSec.Text = MRt.RSpcY
            ' The mid-span combo texts are overwritten twice. The MMdY lines below replace them,
            ' and last of all ReturnBarSize for the mid span writes MMdX's spacings again.
            FormReinf.cmbMidSpcMain.Text = MMdX.RSpcX
            FormReinf.cmbMidSpcSec.Text = MMdX.RSpcY
            'for MMdY
            FormReinf.cmbMidSpcSec.Text = MMdY.RSpcX
            FormReinf.cmbMidSpcMain.Text = MMdY.RSpcY

            ' FY,type,Rsize_renamed,space_Renamed
            TempSup = MLf
            ' Each type combo is set from its stored code. The record is held in TempSup across
            ' that change and assigned back afterwards. The mid span has one type combo, which is
            ' set from MMdX only.
            ReturnBarNameFromBarType(FormReinf.cmbLeftType, MLf)
            MLf = TempSup


            'RFYRT:= Rebarfy,Barofty  diameter rightprovided, main and outer spacing (3 or more decimals)
            TempSup = MRt
            ReturnBarNameFromBarType(FormReinf.cmbRightType, MRt)
            MRt = TempSup
            'RFYTP:= Rebarfy,Barofty diameter top provided, main and outer spacing (3 or more decimals)
            TempSup = MTp
            ReturnBarNameFromBarType(FormReinf.cmbTopType, MTp)
            MTp = TempSup
            'RFYBOT:= Rebarfy,Barofty diameter bottom provided, main and outer spacing (3 or more decimals)
            TempSup = MBtm
            ReturnBarNameFromBarType(FormReinf.cmbBottomType, MBtm)
            MBtm = TempSup
            'RFYMID:= Rebarfy,Barofty diameter bottom provided, main and outer spacing (3 or more decimals)
            TempSup = MMdX
            ReturnBarNameFromBarType(FormReinf.cmbMidType, MMdX)
            MMdX = TempSup

            ' ReturnBarSize rebuilds each size list for the stored type, selects the stored
            ' diameter and sets the spacing combos from the record. MMdY has no list of its own.
            ReturnBarSize(FormReinf.lstLeftSup, FormReinf.cmbLeftSpcMain, FormReinf.cmbLeftSpcSec, MLf)

            ReturnBarSize(FormReinf.lstRightSup, FormReinf.cmbRtSpcMain, FormReinf.cmbRtSpcSec, MRt)

            ReturnBarSize(FormReinf.lstTopSup, FormReinf.cmbTpSpcMain, FormReinf.cmbTpSpcSec, MTp)
            ReturnBarSize(FormReinf.lstBottomSup, FormReinf.cmbBtmSpcMain, FormReinf.cmbBtmSpcSec, MBtm)

            ReturnBarSize(FormReinf.lstMidSpan, FormReinf.cmbMidSpcMain, FormReinf.cmbMidSpcSec, MMdX)

            frmData.Ndlx = M.Ndx
            frmData.Ndly = M.Ndy

            ' TypePanel runs after the loaded edge boxes have been restored, and before the
            ' analysis.
            FormData.TypePanel()
            ' When ReadData is true, each run procedure skips BarAssign and works from the
            ' diameters loaded from the file.
            Select Case Trim(UCase(M.TypeSlab))
                Case UCase("Restrainted Slab")
                    Call RRun()
                Case UCase("Simply Supported Slab")
                    Call SRun()
                Case UCase("Cantilever Slab")
                    CantRun()
                Case UCase("Continuous Slab")
                    Call ContRun()
            End Select

            'write and assign to form moment/area
            Call MomentArea()

            'assign the area for main and outer area of slab
            'design shear
            Call RRun2()
            ' The result menus are enabled only after the full recompute. An exception earlier
            ' goes to Catch and leaves them as they were.
            FormMain.mnuCalculation.Enabled = True
            FormMain.mnuDisplay.Enabled = True
            FormMain.mnuGraphic.Enabled = True
        Catch ex As Exception
            calc.ProgramError(ex.Message, "AssignSlabDatatoForm")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "AssignSlabDatatoForm")
        End Try
    End Sub

    ''' <summary>
    ''' Reverse of BarType: finds the first combo item whose text equals the display name for the
    ''' stored code and selects it. If the item is missing, or the code is not one of the six, the
    ''' selection is left unchanged. Setting SelectedIndex to a new value raises the combo's
    ''' SelectedIndexChanged event.
    ''' </summary>
    Public Sub ReturnBarNameFromBarType(ByRef SelectReinfType As ComboBox, ByRef BarofType As Support)
        ' Purpose      : Match alfanumeric bartype from frmlayout combobox function
        ' Calling Proc : forminit.assigndatatoform
        ' Proc Called  : none
        ' Update       : version 4
        Dim i As Integer
        Try
            Select Case BarofType.ReinfType
                Case "R"
                    ' Items are compared with the display name through late binding, and Exit Sub
                    ' stops at the first match.
                    For i = 0 To SelectReinfType.Items.Count - 1
                        If SelectReinfType.Items(i) = "Mild Steel" Then
                            SelectReinfType.SelectedIndex = i
                            Exit Sub
                        End If
                    Next

                Case "T"
                    For i = 0 To SelectReinfType.Items.Count - 1
                        If SelectReinfType.Items(i) = "High Yield Steel" Then
                            SelectReinfType.SelectedIndex = i
                            Exit Sub
                        End If
                    Next

                Case "BRC A"
                    For i = 0 To SelectReinfType.Items.Count - 1
                        If SelectReinfType.Items(i) = "Sqr Mesh" Then
                            SelectReinfType.SelectedIndex = i
                            Exit Sub
                        End If
                    Next

                Case "BRC B"
                    For i = 0 To SelectReinfType.Items.Count - 1
                        If SelectReinfType.Items(i) = "Rect Mesh" Then
                            SelectReinfType.SelectedIndex = i
                            Exit Sub
                        End If
                    Next

                Case "BRC C"
                    For i = 0 To SelectReinfType.Items.Count - 1
                        If SelectReinfType.Items(i) = "Long Mesh" Then
                            SelectReinfType.SelectedIndex = i
                            Exit Sub
                        End If
                    Next

                Case "BRC DA"
                    For i = 0 To SelectReinfType.Items.Count - 1
                        If SelectReinfType.Items(i) = "Small Sqr Mesh" Then
                            SelectReinfType.SelectedIndex = i
                            Exit Sub
                        End If
                    Next
            End Select
        Catch ex As Exception
            calc.ProgramError(ex.Message, "ReturnBarNameFromBarType")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "ReturnBarNameFromBarType")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds a size list for the stored type code and selects the entry for the stored diameter
    ''' by position, so the item order here and each Select Case must match. A diameter with no
    ''' matching entry leaves nothing selected after the Clear. Bar types enable the spacing combos
    ''' and refill them through FormReinf.AddSpacing; mesh types disable them and clear multiple
    ''' spacing. The record's spacings are written into the combo texts last, after any refill.
    ''' </summary>
    Public Sub ReturnBarSize(ByRef d As ListBox, ByRef MainBar As ComboBox, ByRef SecBar As ComboBox, ByRef BarofType As Support)
        ' Purpose      : Match bar dia with the bar size list function
        ' Calling Proc : forminit.assigndatatoform
        ' Proc Called  : none
        ' Update       :

        Try
            d.Items.Clear()
            'FY,type,Rsize_renamed,space_Renamed
            Select Case BarofType.ReinfType
                Case "R"
                    d.Items.Add("R10")
                    d.Items.Add("R12")
                    d.Items.Add("R16")
                    d.Items.Add("R20")
                    d.Items.Add("R25")
                    d.Items.Add("R32")
                    ' The Select matches exact values only, so a diameter such as 11 selects
                    ' nothing.
                    Select Case calc.NCSng(BarofType.RSize)
                        Case 10
                            d.SelectedIndex = 0
                        Case 12
                            d.SelectedIndex = 1
                        Case 16
                            d.SelectedIndex = 2
                        Case 20
                            d.SelectedIndex = 3
                        Case 25
                            d.SelectedIndex = 4
                        Case 32
                            d.SelectedIndex = 5
                    End Select

                    MainBar.Enabled = True
                    SecBar.Enabled = True

                    ' The spacing lists are refilled before the record's spacings are written into
                    ' their Text at the end.
                    FormReinf.AddSpacing(MainBar)
                    FormReinf.AddSpacing(SecBar)
                    If FormReinf.chkCombReinf.CheckState = CheckState.Checked Then
                        FormReinf.chkMultipleSize.Enabled = True
                        FormReinf.chkMultipleSpacing.Enabled = True
                    End If

                Case "T"
                    d.Items.Add("T10")
                    d.Items.Add("T12")
                    d.Items.Add("T16")
                    d.Items.Add("T20")
                    d.Items.Add("T25")
                    d.Items.Add("T32")
                    Select Case calc.NCSng(BarofType.RSize)
                        Case 10
                            d.SelectedIndex = 0
                        Case 12
                            d.SelectedIndex = 1
                        Case 16
                            d.SelectedIndex = 2
                        Case 20
                            d.SelectedIndex = 3
                        Case 25
                            d.SelectedIndex = 4
                        Case 32
                            d.SelectedIndex = 5
                    End Select

                    MainBar.Enabled = True
                    SecBar.Enabled = True

                    FormReinf.AddSpacing(MainBar)
                    FormReinf.AddSpacing(SecBar)
                    If FormReinf.chkCombReinf.CheckState = CheckState.Checked Then
                        FormReinf.chkMultipleSize.Enabled = True
                        FormReinf.chkMultipleSpacing.Enabled = True
                    End If

                Case "BRC A"
                    ' Mesh labels put the diameter after the letter prefix and the area after
                    ' that. BarSizeAssign reads the diameter back from characters 2 to 4, or 3 to
                    ' 5 for the DA labels, so the spacing inside these strings matters.
                    d.Items.Add("A4  (63mm²)")
                    d.Items.Add("A5  (98mm²)")
                    d.Items.Add("A6  (142mm²)")
                    d.Items.Add("A6.5(166mm²)")
                    d.Items.Add("A7  (193mm²)")
                    d.Items.Add("A8  (252mm²)")
                    d.Items.Add("A9  (318mm²)")
                    d.Items.Add("A10 (393mm²)")
                    Select Case calc.NCSng(BarofType.RSize)
                        Case 4
                            d.SelectedIndex = 0
                        Case 5
                            d.SelectedIndex = 1
                        Case 6
                            d.SelectedIndex = 2
                        Case 6.5
                            d.SelectedIndex = 3
                        Case 7
                            d.SelectedIndex = 4
                        Case 8
                            d.SelectedIndex = 5
                        Case 9
                            d.SelectedIndex = 6
                        Case 10
                            d.SelectedIndex = 7
                    End Select

                    'in case user change from another reinf to BRC A
                    'lower form is active
                    'main bar
                    MainBar.Enabled = False
                    SecBar.Enabled = False
                    ' Multiple size stays available for a mesh only when combined reinforcement is
                    ' checked. Multiple spacing is always disabled and unchecked.
                    If FormReinf.chkCombReinf.CheckState = CheckState.Unchecked Then
                        FormReinf.chkMultipleSize.Enabled = False
                    End If
                    'multiple check is always false
                    FormReinf.chkMultipleSpacing.Enabled = False
                    FormReinf.chkMultipleSpacing.CheckState = CheckState.Unchecked

                Case "BRC B"
                    d.Items.Add("B5  (196/193mm²)")
                    d.Items.Add("B6  (283/193mm²)")
                    d.Items.Add("B7  (385/193mm²)")
                    d.Items.Add("B8  (503/252mm²)")
                    d.Items.Add("B9  (636/252mm²)")
                    d.Items.Add("B10 (785/252mm²)")
                    d.Items.Add("B12 (1131/252mm²)")
                    Select Case calc.NCSng(BarofType.RSize)
                        Case 5
                            d.SelectedIndex = 0
                        Case 6
                            d.SelectedIndex = 1
                        Case 7
                            d.SelectedIndex = 2
                        Case 8
                            d.SelectedIndex = 3
                        Case 9
                            d.SelectedIndex = 4
                        Case 10
                            d.SelectedIndex = 5
                        Case 12
                            d.SelectedIndex = 6
                    End Select

                    'in case user change from another reinf to BRC A
                    'lower form is active
                    'main bar
                    MainBar.Enabled = False
                    SecBar.Enabled = False
                    If FormReinf.chkCombReinf.CheckState = CheckState.Unchecked Then
                        FormReinf.chkMultipleSize.Enabled = False
                    End If
                    'multiple check is always false
                    FormReinf.chkMultipleSpacing.Enabled = False
                    FormReinf.chkMultipleSpacing.CheckState = CheckState.Unchecked

                Case "BRC C"
                    d.Items.Add("C5  (196/49mm²)")
                    d.Items.Add("C6  (283/49mm²)")
                    d.Items.Add("C7  (385/49mm²)")
                    d.Items.Add("C8  (503/49mm²)")
                    d.Items.Add("C9  (636/71mm²)")
                    d.Items.Add("C10 (785/71mm²)")
                    Select Case calc.NCSng(BarofType.RSize)
                        Case 5
                            d.SelectedIndex = 0
                        Case 6
                            d.SelectedIndex = 1
                        Case 7
                            d.SelectedIndex = 2
                        Case 8
                            d.SelectedIndex = 3
                        Case 9
                            d.SelectedIndex = 4
                        Case 10
                            d.SelectedIndex = 5
                    End Select

                    'in case user change from another reinf to BRC A
                    'lower form is active
                    'main bar
                    MainBar.Enabled = False
                    SecBar.Enabled = False
                    If FormReinf.chkCombReinf.CheckState = CheckState.Unchecked Then
                        FormReinf.chkMultipleSize.Enabled = False
                    End If
                    'multiple check is always false
                    FormReinf.chkMultipleSpacing.Enabled = False
                    FormReinf.chkMultipleSpacing.CheckState = CheckState.Unchecked

                Case "BRC DA"
                    d.Items.Add("DA4  (126mm²)")
                    d.Items.Add("DA5  (196mm²)")
                    d.Items.Add("DA6  (283mm²)")
                    d.Items.Add("DA7  (385mm²)")
                    d.Items.Add("DA8  (503mm²)")
                    d.Items.Add("DA9  (636mm²)")
                    d.Items.Add("DA10 (785mm²)")
                    Select Case calc.NCSng(BarofType.RSize)
                        Case 4
                            d.SelectedIndex = 0
                        Case 5
                            d.SelectedIndex = 1
                        Case 6
                            d.SelectedIndex = 2
                        Case 7
                            d.SelectedIndex = 3
                        Case 8
                            d.SelectedIndex = 4
                        Case 9
                            d.SelectedIndex = 5
                        Case 10
                            d.SelectedIndex = 6
                    End Select

                    'in case user change from another reinf to BRC A
                    'lower form is active
                    'main bar
                    MainBar.Enabled = False
                    SecBar.Enabled = False
                    If FormReinf.chkCombReinf.CheckState = CheckState.Unchecked Then
                        FormReinf.chkMultipleSize.Enabled = False
                    End If
                    'multiple check is always false
                    FormReinf.chkMultipleSpacing.Enabled = False
                    FormReinf.chkMultipleSpacing.CheckState = CheckState.Unchecked

            End Select

            'main spacing combo
            MainBar.Text = BarofType.RSpcX
            'secondary rebar
            SecBar.Text = BarofType.RSpcY

        Catch ex As Exception
            calc.ProgramError(ex.Message, "ReturnBarSize")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "ReturnBarSize")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the sixteen default values from FormDefault, one per line, in the order that
    ''' ReadUserSetting and ReadUserSetting_RunMode read them back by line number: spacing min and
    ''' max, cover, density, fcu, the two load factors, then Asmin, Asmax and fy for mild steel,
    ''' high yield and mesh. With ReadDefault set, the file is created in the application's startup
    ''' folder under the name as passed. Otherwise the name's extension is changed to .dft first.
    ''' </summary>
    Public Sub WriteUserSetting(ByVal FileName As String, ByVal ReadDefault As Boolean)
        Try
            Dim writer As IO.TextWriter
            If ReadDefault Then
                writer = New IO.StreamWriter(Application.StartupPath & "\" & FileName)
                FileName = Fileinfo.ChangeFileExtension(Application.StartupPath & "\" & FileName, ".dft")
                'need to add dir,filename.dat
                writer.WriteLine(FormDefault.txtSpcMin.Text)
                writer.WriteLine(FormDefault.txtSpcMax.Text)
                writer.WriteLine(FormDefault.txtCover.Text)
                writer.WriteLine(FormDefault.txtDensity.Text)
                writer.WriteLine(FormDefault.txtfcu.Text)
                writer.WriteLine(FormDefault.txtLFDL.Text)
                writer.WriteLine(FormDefault.txtLFIL.Text)

                writer.WriteLine(FormDefault.txtRAsmin.Text)
                writer.WriteLine(FormDefault.txtRAsmax.Text)
                writer.WriteLine(FormDefault.txtRfy.Text)

                writer.WriteLine(FormDefault.txtYAsmin.Text)
                writer.WriteLine(FormDefault.txtYAsmax.Text)
                writer.WriteLine(FormDefault.txtYfy.Text)

                writer.WriteLine(FormDefault.txtBRCAsmin.Text)
                writer.WriteLine(FormDefault.txtBRCAsmax.Text)
                writer.WriteLine(FormDefault.txtBRCfy.Text)

                writer.Close()
                Exit Sub
            End If

            ' Without ReadDefault, the path is used as given apart from its extension, so a bare
            ' name lands in the current working directory.
            FileName = Fileinfo.ChangeFileExtension(FileName, ".dft")
            writer = New IO.StreamWriter(FileName)

            writer.WriteLine(FormDefault.txtSpcMin.Text)
            writer.WriteLine(FormDefault.txtSpcMax.Text)
            writer.WriteLine(FormDefault.txtCover.Text)
            writer.WriteLine(FormDefault.txtDensity.Text)
            writer.WriteLine(FormDefault.txtfcu.Text)
            writer.WriteLine(FormDefault.txtLFDL.Text)
            writer.WriteLine(FormDefault.txtLFIL.Text)

            writer.WriteLine(FormDefault.txtRAsmin.Text)
            writer.WriteLine(FormDefault.txtRAsmax.Text)
            writer.WriteLine(FormDefault.txtRfy.Text)

            writer.WriteLine(FormDefault.txtYAsmin.Text)
            writer.WriteLine(FormDefault.txtYAsmax.Text)
            writer.WriteLine(FormDefault.txtYfy.Text)

            writer.WriteLine(FormDefault.txtBRCAsmin.Text)
            writer.WriteLine(FormDefault.txtBRCAsmax.Text)
            writer.WriteLine(FormDefault.txtBRCfy.Text)

            writer.Close()
        Catch ex As Exception
            calc.ProgramError(ex.Message, "WriteUserSetting")
            MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "WriteUserSetting")
        End Try
    End Sub


    ''' <summary>
    ''' Same layout as WriteUserSetting.
    ''' </summary>
    Public Sub WriteOldUserSetting(ByVal FileName As String, ByVal ReadDefault As Boolean)
        Try
            Dim Writer As IO.TextWriter
            If ReadDefault Then
                Writer = New IO.StreamWriter(Application.StartupPath & "\" & FileName)
                FileName = Fileinfo.ChangeFileExtension(Application.StartupPath & "\" & FileName, ".dft")
                'need to add dir,filename.dat
                Writer.WriteLine(FormDefault.txtSpcMin.Text)
                Writer.WriteLine(FormDefault.txtSpcMax.Text)
                Writer.WriteLine(FormDefault.txtCover.Text)
                Writer.WriteLine(FormDefault.txtDensity.Text)
                Writer.WriteLine(FormDefault.txtfcu.Text)
                Writer.WriteLine(FormDefault.txtLFDL.Text)
                Writer.WriteLine(FormDefault.txtLFIL.Text)

                Writer.WriteLine(FormDefault.txtRAsmin.Text)
                Writer.WriteLine(FormDefault.txtRAsmax.Text)
                Writer.WriteLine(FormDefault.txtRfy.Text)

                Writer.WriteLine(FormDefault.txtYAsmin.Text)
                Writer.WriteLine(FormDefault.txtYAsmax.Text)
                Writer.WriteLine(FormDefault.txtYfy.Text)

                Writer.WriteLine(FormDefault.txtBRCAsmin.Text)
                Writer.WriteLine(FormDefault.txtBRCAsmax.Text)
                Writer.WriteLine(FormDefault.txtBRCfy.Text)

                Writer.Close()
                Exit Sub
            End If

            FileName = Fileinfo.ChangeFileExtension(FileName, ".dft")
            Writer = New IO.StreamWriter(FileName)

            Writer.WriteLine(FormDefault.txtSpcMin.Text)
            Writer.WriteLine(FormDefault.txtSpcMax.Text)
            Writer.WriteLine(FormDefault.txtCover.Text)
            Writer.WriteLine(FormDefault.txtDensity.Text)
            Writer.WriteLine(FormDefault.txtfcu.Text)
            Writer.WriteLine(FormDefault.txtLFDL.Text)
            Writer.WriteLine(FormDefault.txtLFIL.Text)

            Writer.WriteLine(FormDefault.txtRAsmin.Text)
            Writer.WriteLine(FormDefault.txtRAsmax.Text)
            Writer.WriteLine(FormDefault.txtRfy.Text)

            Writer.WriteLine(FormDefault.txtYAsmin.Text)
            Writer.WriteLine(FormDefault.txtYAsmax.Text)
            Writer.WriteLine(FormDefault.txtYfy.Text)

            Writer.WriteLine(FormDefault.txtBRCAsmin.Text)
            Writer.WriteLine(FormDefault.txtBRCAsmax.Text)
            Writer.WriteLine(FormDefault.txtBRCfy.Text)

            Writer.Close()
        Catch ex As Exception
            calc.ProgramError(ex.Message, "WriteOldUserSetting")
            MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "WriteOldUserSetting")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the sixteen defaults into FormDefault and sets M.fcu and the two load factors. The
    ''' file is the given name, resolved in the startup folder with a .dft extension when
    ''' ReadDefault is set. If it is missing, userdefault.dft and then slabdefault.dft are tried in
    ''' the current working directory; if neither exists, the form is left unchanged. Lines are
    ''' taken by position, so a short file leaves the remaining values empty and extra lines are
    ''' ignored.
    ''' </summary>
    Public Sub ReadUserSetting(ByVal FileName As String, ByVal ReadDefault As Boolean)
        Dim MinSpacing, MaxSpacing, Cover As String
        Dim Density, fcu As String
        Dim LDL, LIL As String

        Dim RAsmin, RAsmax As String
        Dim Rfy As String
        Dim YAsmin, YAsmax As String
        Dim Yfy As String
        Dim BRCAsmin, BRCAsmax As String
        Dim BRCfy As String
        Dim i As Short
        Dim temp1 As String

        ' Every value starts empty, so any line the file lacks ends up as an empty box.
        MinSpacing = ""
        MaxSpacing = ""
        Cover = ""
        Density = ""
        fcu = ""
        LDL = ""
        LIL = ""
        RAsmin = ""
        RAsmax = ""
        Rfy = ""
        YAsmin = ""
        YAsmax = ""
        Yfy = ""
        BRCAsmin = ""
        BRCAsmax = ""
        BRCfy = ""

        Try
            If ReadDefault Then
                FileName = Fileinfo.ChangeFileExtension(Application.StartupPath & "\" & FileName, ".dft")
            End If

            If Not System.IO.File.Exists(FileName) Then
                'UserSetting file not saved. need to create new one.
                If System.IO.File.Exists("userdefault.dft") = True Then
                    'if file doesnotexist, default variable is selected
                    Dim reader As IO.TextReader
                    Try
                        reader = New IO.StreamReader("userdefault.dft")
                        ' i counts the lines read. The loop ends on the read that returns Nothing,
                        ' and when that read falls on a position from 1 to 16, that value is left
                        ' empty.
                        Do
                            i = CShort(i + 1)
                            temp1 = reader.ReadLine
                            Select Case i
                                Case 1
                                    MinSpacing = Trim(temp1)
                                Case 2
                                    MaxSpacing = Trim(temp1)
                                Case 3
                                    Cover = Trim(temp1)
                                Case 4
                                    Density = Trim(temp1)
                                Case 5
                                    fcu = Trim(temp1)
                                Case 6
                                    LDL = Trim(temp1)
                                Case 7
                                    LIL = Trim(temp1)

                                Case 8
                                    RAsmin = Trim(temp1)
                                Case 9
                                    RAsmax = Trim(temp1)
                                Case 10
                                    Rfy = Trim(temp1)

                                Case 11
                                    YAsmin = Trim(temp1)
                                Case 12
                                    YAsmax = Trim(temp1)
                                Case 13
                                    Yfy = Trim(temp1)

                                Case 14
                                    BRCAsmin = Trim(temp1)
                                Case 15
                                    BRCAsmax = Trim(temp1)
                                Case 16
                                    BRCfy = Trim(temp1)
                            End Select
                        Loop Until temp1 Is Nothing
                        reader.Close()
                    Catch ex As Exception
                        calc.ProgramError(ex.Message, "ReadUserSetting")
                        MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "ReadUserSetting")
                    End Try

                    ' These assignments run even if reading failed part way, so the form shows
                    ' whatever was read before the error.
                    FormDefault.txtSpcMin.Text = MinSpacing
                    FormDefault.txtSpcMax.Text = MaxSpacing
                    FormDefault.txtCover.Text = Cover
                    FormDefault.txtDensity.Text = Density
                    FormDefault.txtfcu.Text = fcu
                    FormDefault.txtLFDL.Text = LDL
                    FormDefault.txtLFIL.Text = LIL

                    FormDefault.txtRAsmin.Text = RAsmin
                    FormDefault.txtRAsmax.Text = RAsmax
                    FormDefault.txtRfy.Text = Rfy

                    FormDefault.txtYAsmin.Text = YAsmin
                    FormDefault.txtYAsmax.Text = YAsmax
                    FormDefault.txtYfy.Text = Yfy

                    FormDefault.txtBRCAsmin.Text = BRCAsmin
                    FormDefault.txtBRCAsmax.Text = BRCAsmax
                    FormDefault.txtBRCfy.Text = BRCfy

                    ' fcu goes through calc.NCByte while the load factors use calc.NCSng. Only
                    ' these three reach M; the other values stay on the form, where the design
                    ' routines read them.
                    M.fcu = calc.NCByte(fcu)
                    M.LFDL = calc.NCSng(LDL)
                    M.LFIL = calc.NCSng(LIL)

                    Exit Sub
                End If

                ' The second fallback is tried only when userdefault.dft is absent.
                If System.IO.File.Exists("slabdefault.dft") = True Then
                    Dim reader As IO.TextReader
                    Try
                        reader = New IO.StreamReader("slabdefault.dft")
                        Do
                            i = CShort(i + 1)
                            temp1 = reader.ReadLine
                            Select Case i
                                Case 1
                                    MinSpacing = Trim(temp1)
                                Case 2
                                    MaxSpacing = Trim(temp1)
                                Case 3
                                    Cover = Trim(temp1)
                                Case 4
                                    Density = Trim(temp1)
                                Case 5
                                    fcu = Trim(temp1)
                                Case 6
                                    LDL = Trim(temp1)
                                Case 7
                                    LIL = Trim(temp1)

                                Case 8
                                    RAsmin = Trim(temp1)
                                Case 9
                                    RAsmax = Trim(temp1)
                                Case 10
                                    Rfy = Trim(temp1)

                                Case 11
                                    YAsmin = Trim(temp1)
                                Case 12
                                    YAsmax = Trim(temp1)
                                Case 13
                                    Yfy = Trim(temp1)

                                Case 14
                                    BRCAsmin = Trim(temp1)
                                Case 15
                                    BRCAsmax = Trim(temp1)
                                Case 16
                                    BRCfy = Trim(temp1)
                            End Select
                        Loop Until temp1 Is Nothing
                        reader.Close()
                    Catch ex As Exception
                        calc.ProgramError(ex.Message, "ReadUserSetting")
                        MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "ReadUserSetting")
                    End Try

                    FormDefault.txtSpcMin.Text = MinSpacing
                    FormDefault.txtSpcMax.Text = MaxSpacing
                    FormDefault.txtCover.Text = Cover
                    FormDefault.txtDensity.Text = Density
                    FormDefault.txtfcu.Text = fcu
                    FormDefault.txtLFDL.Text = LDL
                    FormDefault.txtLFIL.Text = LIL

                    FormDefault.txtRAsmin.Text = RAsmin
                    FormDefault.txtRAsmax.Text = RAsmax
                    FormDefault.txtRfy.Text = Rfy

                    FormDefault.txtYAsmin.Text = YAsmin
                    FormDefault.txtYAsmax.Text = YAsmax
                    FormDefault.txtYfy.Text = Yfy

                    FormDefault.txtBRCAsmin.Text = BRCAsmin
                    FormDefault.txtBRCAsmax.Text = BRCAsmax
                    FormDefault.txtBRCfy.Text = BRCfy

                    M.fcu = calc.NCByte(fcu)
                    M.LFDL = calc.NCSng(LDL)
                    M.LFIL = calc.NCSng(LIL)

                    Exit Sub
                End If
                ' Neither the named file nor either fallback exists, so nothing is changed.
                Exit Sub
            End If

            ' then userSetting file is open
            Dim reader2 As IO.TextReader
            Try
                reader2 = New IO.StreamReader(FileName)

                Do
                    i = CShort(i + 1)
                    temp1 = reader2.ReadLine
                    Select Case i
                        Case 1
                            MinSpacing = Trim(temp1)
                        Case 2
                            MaxSpacing = Trim(temp1)
                        Case 3
                            Cover = Trim(temp1)
                        Case 4
                            Density = Trim(temp1)
                        Case 5
                            fcu = Trim(temp1)
                        Case 6
                            LDL = Trim(temp1)
                        Case 7
                            LIL = Trim(temp1)

                        Case 8
                            RAsmin = Trim(temp1)
                        Case 9
                            RAsmax = Trim(temp1)
                        Case 10
                            Rfy = Trim(temp1)

                        Case 11
                            YAsmin = Trim(temp1)
                        Case 12
                            YAsmax = Trim(temp1)
                        Case 13
                            Yfy = Trim(temp1)

                        Case 14
                            BRCAsmin = Trim(temp1)
                        Case 15
                            BRCAsmax = Trim(temp1)
                        Case 16
                            BRCfy = Trim(temp1)
                    End Select
                Loop Until temp1 Is Nothing
                reader2.Close()
            Catch ex As Exception
                calc.ProgramError(ex.Message, "ReadUserSetting")
                MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "ReadUserSetting")
            End Try

            FormDefault.txtSpcMin.Text = MinSpacing
            FormDefault.txtSpcMax.Text = MaxSpacing
            FormDefault.txtCover.Text = Cover
            FormDefault.txtDensity.Text = Density
            FormDefault.txtfcu.Text = fcu
            FormDefault.txtLFDL.Text = LDL
            FormDefault.txtLFIL.Text = LIL

            FormDefault.txtRAsmin.Text = RAsmin
            FormDefault.txtRAsmax.Text = RAsmax
            FormDefault.txtRfy.Text = Rfy

            FormDefault.txtYAsmin.Text = YAsmin
            FormDefault.txtYAsmax.Text = YAsmax
            FormDefault.txtYfy.Text = Yfy

            FormDefault.txtBRCAsmin.Text = BRCAsmin
            FormDefault.txtBRCAsmax.Text = BRCAsmax
            FormDefault.txtBRCfy.Text = BRCfy

            ' Reached only when the named file exists. Its values replace both the form boxes and
            ' the three M fields.
            M.fcu = calc.NCByte(fcu) 'must be careful with existing . 
            M.LFDL = calc.NCSng(LDL)
            M.LFIL = calc.NCSng(LIL) 'file writenacademic but in new unit. must be take
            'care when launching from previous version. Solution add ln or unit function
        Catch ex As Exception
            calc.ProgramError(ex.Message, "ReadUserSetting")
            MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "ReadUserSetting")
        End Try
    End Sub

    ''' <summary>
    ''' Same file search and line layout as ReadUserSetting, but the name is placed in a fixed
    ''' folder under Program Files at the root of the current drive, and the values go only into M
    ''' (density, cover, fcu and the two load factors). FormDefault is not touched, so the limits
    ''' the design routines read from its boxes keep whatever they hold.
    ''' </summary>
    Public Sub ReadUserSetting_RunMode(ByVal FileName As String)
        Dim MinSpacing, MaxSpacing, Cover As String
        Dim Density, fcu As String
        Dim LDL, LIL As String

        Dim RAsmin, RAsmax As String
        Dim Rfy As String
        Dim YAsmin, YAsmax As String
        Dim Yfy As String
        Dim BRCAsmin, BRCAsmax As String
        Dim BRCfy As String
        Dim i As Short
        Dim temp1 As String

        MinSpacing = ""
        MaxSpacing = ""
        Cover = ""
        Density = ""
        fcu = ""
        LDL = ""
        LIL = ""
        RAsmin = ""
        RAsmax = ""
        Rfy = ""
        YAsmin = ""
        YAsmax = ""
        Yfy = ""
        BRCAsmin = ""
        BRCAsmax = ""
        BRCfy = ""

        Try
            FileName = Fileinfo.ChangeFileExtension("\Program Files\garvanex Slab\" & FileName, ".dft")


            ' The fallback files are looked up in the current working directory, not in the fixed
            ' folder.
            If Not System.IO.File.Exists(FileName) Then
                'UserSetting file not saved. need to create new one.
                If System.IO.File.Exists("userdefault.dft") = True Then
                    'if file doesnotexist, default variable is selected
                    Dim reader As IO.TextReader
                    Try
                        reader = New IO.StreamReader("userdefault.dft")
                        Do
                            i = CShort(i + 1)
                            temp1 = reader.ReadLine
                            Select Case i
                                Case 1
                                    MinSpacing = Trim(temp1)
                                Case 2
                                    MaxSpacing = Trim(temp1)
                                Case 3
                                    Cover = Trim(temp1)
                                Case 4
                                    Density = Trim(temp1)
                                Case 5
                                    fcu = Trim(temp1)
                                Case 6
                                    LDL = Trim(temp1)
                                Case 7
                                    LIL = Trim(temp1)

                                Case 8
                                    RAsmin = Trim(temp1)
                                Case 9
                                    RAsmax = Trim(temp1)
                                Case 10
                                    Rfy = Trim(temp1)

                                Case 11
                                    YAsmin = Trim(temp1)
                                Case 12
                                    YAsmax = Trim(temp1)
                                Case 13
                                    Yfy = Trim(temp1)

                                Case 14
                                    BRCAsmin = Trim(temp1)
                                Case 15
                                    BRCAsmax = Trim(temp1)
                                Case 16
                                    BRCfy = Trim(temp1)
                            End Select
                        Loop Until temp1 Is Nothing
                        reader.Close()
                    Catch ex As Exception
                        calc.ProgramError(ex.Message, "ReadUserSetting_RunMode")
                        MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "ReadUserSetting_RunMode")
                    End Try

                    ' Density and cover are set here as well, unlike in ReadUserSetting, so
                    ' selfweight and EffecDepth pick up the file's values.
                    M.density = calc.NCSng(Density)
                    M.Cover = calc.NCSng(Cover)
                    M.fcu = calc.NCByte(fcu)
                    M.LFDL = calc.NCSng(LDL)
                    M.LFIL = calc.NCSng(LIL)

                    Exit Sub
                End If

                If System.IO.File.Exists("slabdefault.dft") = True Then
                    Dim reader As IO.TextReader
                    Try
                        reader = New IO.StreamReader("slabdefault.dft")
                        Do
                            i = CShort(i + 1)
                            temp1 = reader.ReadLine
                            Select Case i
                                Case 1
                                    MinSpacing = Trim(temp1)
                                Case 2
                                    MaxSpacing = Trim(temp1)
                                Case 3
                                    Cover = Trim(temp1)
                                Case 4
                                    Density = Trim(temp1)
                                Case 5
                                    fcu = Trim(temp1)
                                Case 6
                                    LDL = Trim(temp1)
                                Case 7
                                    LIL = Trim(temp1)

                                Case 8
                                    RAsmin = Trim(temp1)
                                Case 9
                                    RAsmax = Trim(temp1)
                                Case 10
                                    Rfy = Trim(temp1)

                                Case 11
                                    YAsmin = Trim(temp1)
                                Case 12
                                    YAsmax = Trim(temp1)
                                Case 13
                                    Yfy = Trim(temp1)

                                Case 14
                                    BRCAsmin = Trim(temp1)
                                Case 15
                                    BRCAsmax = Trim(temp1)
                                Case 16
                                    BRCfy = Trim(temp1)
                            End Select
                        Loop Until temp1 Is Nothing
                        reader.Close()
                    Catch ex As Exception
                        calc.ProgramError(ex.Message, "ReadUserSetting_RunMode")
                        MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "ReadUserSetting_RunMode")
                    End Try


                    M.density = calc.NCSng(Density)
                    M.Cover = calc.NCSng(Cover)
                    M.fcu = calc.NCByte(fcu)


                    M.LFDL = calc.NCSng(LDL)
                    M.LFIL = calc.NCSng(LIL)

                    Exit Sub
                End If
                Exit Sub
            End If

            ' then userSetting file is open
            Dim reader2 As IO.TextReader
            Try
                reader2 = New IO.StreamReader(FileName)

                Do
                    i = CShort(i + 1)
                    temp1 = reader2.ReadLine
                    Select Case i
                        Case 1
                            MinSpacing = Trim(temp1)
                        Case 2
                            MaxSpacing = Trim(temp1)
                        Case 3
                            Cover = Trim(temp1)
                        Case 4
                            Density = Trim(temp1)
                        Case 5
                            fcu = Trim(temp1)
                        Case 6
                            LDL = Trim(temp1)
                        Case 7
                            LIL = Trim(temp1)

                        Case 8
                            RAsmin = Trim(temp1)
                        Case 9
                            RAsmax = Trim(temp1)
                        Case 10
                            Rfy = Trim(temp1)

                        Case 11
                            YAsmin = Trim(temp1)
                        Case 12
                            YAsmax = Trim(temp1)
                        Case 13
                            Yfy = Trim(temp1)

                        Case 14
                            BRCAsmin = Trim(temp1)
                        Case 15
                            BRCAsmax = Trim(temp1)
                        Case 16
                            BRCfy = Trim(temp1)
                    End Select
                Loop Until temp1 Is Nothing
                reader2.Close()
            Catch ex As Exception
                calc.ProgramError(ex.Message, "ReadUserSetting_RunMode")
                MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "ReadUserSetting_RunMode")
            End Try


            ' The same five fields are set on every successful path, whichever file supplied them.
            M.density = calc.NCSng(Density)
            M.Cover = calc.NCSng(Cover)
            M.fcu = calc.NCByte(fcu) 'must be careful with existing . 
            M.LFDL = calc.NCSng(LDL)
            M.LFIL = calc.NCSng(LIL) 'file writenacademic but in new unit. must be take
            'care when launching from previous version. Solution add ln or unit function
        Catch ex As Exception
            calc.ProgramError(ex.Message, "ReadUserSetting_RunMode")
            MsgBox("Error: " & ex.Message & " - " & ex.Message, MsgBoxStyle.OkOnly, "ReadUserSetting_RunMode")
        End Try
    End Sub


    ''' <summary>
    ''' Single-location version of MomentArea: the required area from the record's own EffD and
    ''' moment, followed by the minimum floor. The Support string is both the doubly-reinforced
    ''' label and the switch: "MID" also computes MMdY, so the mid-span call covers both directions.
    ''' EffD must be current, for example from SingleEffecDepth with the same location name.
    ''' </summary>
    Public Sub SingleMomentArea(ByRef Sup As Support, ByVal Support As String)
        ' Purpose      : To Compute Moment Area
        ' Calling Proc : RRun2, SRun, ContRun
        ' Proc Called  : EffecDepth, AsCompute, AsminCheck
        ' Update       :

        Try
            Sup.Asreq = AsCompute(Sup.EffD, Sup.M, Sup.fy, Support)
            'check for minum reinf area
            Sup.Asreq = AsminCheck(Sup.Asreq, Sup.fy, Sup)
            ' The text comparison is exact, so "Mid" or "mid" does not compute MMdY.
            If Support = "MID" Then
                MMdY.Asreq = AsCompute(MMdY.EffD, MMdY.M, MMdY.fy, Support)
                'check for minum reinf area
                MMdY.Asreq = AsminCheck(MMdY.Asreq, MMdY.fy, MMdY)
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "SingleMomentArea")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "SingleMomentArea")
        End Try
    End Sub

    ''' <summary>
    ''' All four edge names and MID use the same formula on Sup. Names are matched exactly, in upper
    ''' case, and any other name leaves EffD unchanged.
    ''' </summary>
    Public Sub SingleEffecDepth(ByVal Location As String, ByRef Sup As Support)
        ' Purpose      : To compute the Effective Depth
        ' Function Call: EffecDepth (Location)
        ' Return       : value in mm
        ' Calling Proc : Main Button (MomentArea), ModSupport.btnGo, ModAbutment.btnGo
        ' Proc Called  : none
        ' Update       :

        Try
            Select Case Location
                Case "LEFT"
                    Sup.EffD = M.Thick - M.Cover - Sup.RSize / 2
                Case "RIGHT"
                    Sup.EffD = M.Thick - M.Cover - Sup.RSize / 2
                Case "TOP"
                    Sup.EffD = M.Thick - M.Cover - Sup.RSize / 2
                Case "BOTTOM"
                    Sup.EffD = M.Thick - M.Cover - Sup.RSize / 2
                Case "MID"
                    Sup.EffD = M.Thick - M.Cover - Sup.RSize / 2
                    ' MMdY's depth is taken from MMdX's diameter, as in EffecDepth: 150 − 25 − 10
                    ' − 5 = 110 for 10 mm bars both ways.
                    MMdY.EffD = M.Thick - M.Cover - MMdX.RSize - MMdY.RSize / 2
            End Select
        Catch ex As Exception
            calc.ProgramError(ex.Message, "SingleEffecDepth")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "SingleEffecDepth")
        End Try
    End Sub

    ''' <summary>
    ''' Puts M back to a blank restrained slab with four continuous edges. Geometry, loads and
    ''' results are zeroed; the load factors become 1.4 for dead and 1.6 for imposed load, density
    ''' 24, basic span/depth 20 and cover 25. The six Support records, the error list and
    ''' FormDefault are not reset here.
    ''' </summary>
    Public Sub ResetData()
        ' Purpose      : RESET slab data
        ' Calling Proc : FormInit.menu reset
        ' Proc Called  :
        ' Update       : version 4

        Try
            M.TypeSlab = "Restrainted Slab"
            M.TypeOfPanel = "Four edge continuous"
            M.Thick = 0
            M.sw = 0
            M.SlabRef = ""
            M.PtX = 0
            M.PtIL = 0
            M.PtDL = 0
            M.Ndy = 0
            M.Ndx = 0
            M.n = 0
            M.ly = 0
            M.lx = 0
            M.LFIL = 1.6
            M.LFDL = 1.4
            M.IL = 0
            M.DL = 0
            M.density = 24
            M.DBasic = 20
            M.DAllow = 0
            M.DActual = 0
            M.Cover = 25
        Catch ex As Exception
            calc.ProgramError(ex.Message, "ResetData")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "ResetData")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a list of distinct warnings in ErrorMsg. Messages occupy indexes 0 to UBound − 1 and
    ''' the top slot stays empty, which is the layout ShowMsg reads. The first message goes into
    ''' slot 0 without growing the array. Each later message is compared with the stored ones and
    ''' dropped if already present; otherwise the array grows by one and the message fills the slot
    ''' below the new top. This needs ErrorMsg to start with at least two slots. Example: A, B, A
    ''' stores A in slot 0, B in slot 1, and ignores the second A.
    ''' </summary>
    Public Sub AddErrMsg(ByVal Msg As String)
        Dim I As Integer
        Try
            If ErrorMsg(0) = "" Then
                ErrorMsg(0) = Msg
            Else
                'Check error have not been added
                For I = 0 To UBound(ErrorMsg) - 1
                    ' The comparison is exact and case-sensitive, so messages that differ only in
                    ' their location name are all kept.
                    If ErrorMsg(I) = Msg Then Exit Sub
                Next
                ReDim Preserve ErrorMsg(0 To UBound(ErrorMsg) + 1)
                ErrorMsg(UBound(ErrorMsg) - 1) = Msg
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "AddErrMsg")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "AddErrMsg")
        End Try
    End Sub

    ''' <summary>
    ''' Shows each queued message in its own box, reading indexes 0 to UBound − 1 as AddErrMsg lays
    ''' them out. The list is not cleared here, so clearing it before the next run is up to the
    ''' caller.
    ''' </summary>
    Public Sub ShowMsg()
        Dim I As Integer
        Try
            ' An empty slot 0 means nothing has been queued, and no box appears.
            If ErrorMsg(0) = "" Then Exit Sub
            For I = 0 To UBound(ErrorMsg) - 1
                MsgBox(ErrorMsg(I))
            Next
        Catch ex As Exception
            calc.ProgramError(ex.Message, "ShowMsg")
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly, "ShowMsg")
        End Try
    End Sub

    ''' <summary>
    ''' Checks a text box with IsNumeric. On failure it shows the entered text, moves focus back to
    ''' the box and returns False; otherwise it returns True.
    ''' </summary>
    Function CheckValid(ByRef CheckTextBox As TextBox) As Boolean
        CheckValid = True
        If IsNumeric(CheckTextBox.Text) = False Then
            MsgBox("Invalid data for valid " & CheckTextBox.Text & vbCrLf & "Please reinput", MsgBoxStyle.Critical)
            CheckTextBox.Focus()

            CheckValid = False
        End If
    End Function

    ''' <summary>
    ''' Same check for a combo box, whose Text covers both a typed value and a selected item.
    ''' </summary>
    Function CheckValid(ByRef CheckTextBox As ComboBox) As Boolean
        CheckValid = True
        If IsNumeric(CheckTextBox.Text) = False Then
            MsgBox("Invalid data for valid " & CheckTextBox.Text & vbCrLf & "Please reinput", MsgBoxStyle.Critical)
            CheckTextBox.Focus()

            CheckValid = False
        End If
    End Function


End Module
