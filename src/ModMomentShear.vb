''' <summary>
''' Computes slab bending moments and shears and writes them onto the shared objects MTp, MBtm, MLf,
''' MRt, MMdX and MMdY. MomentShear refills the coefficient tables and picks one of MS1 to MS9 by
''' the panel label text; that routine interpolates the tables on the ratio M.ly / M.lx and stores
''' eight module-level g-values. MomentShearAssign turns coefficients into moments (coefficient ×
''' M.n × lx²) and shears (coefficient × M.n × lx). For "Restrainted Slab" it reads the g-values, so
''' MomentShear must run first. The other slab types use the BetaM/BetaV values that DataAlfa,
''' DataCont or DataCant write straight onto the objects, or, for cantilevers, point-load terms.
''' </summary>
Module ModMomentShear
    ''' <summary>
    ''' Moment coefficients for the current panel, filled by one MSk routine and read only by the
    ''' "Restrainted Slab" case of MomentShearAssign. The cont values go to edges whose checkbox is
    ''' clear, and the mid values go to MMdX and MMdY. They keep their last values until an MSk
    ''' branch overwrites them.
    ''' </summary>
    Private gBxcont, gBxmid, gBycont, gBymid As Single
    ''' <summary>
    ''' Shear coefficients paired with the moment g-values. MomentShearAssign gives the cont value
    ''' to an edge whose checkbox is clear and the discont value to a ticked edge. Several MSk
    ''' routines set one or more of these to 0, so a ticked or unticked edge of that kind gets zero
    ''' shear.
    ''' </summary>
    Private gBvxcont, gBvxdiscont, gBvycont, gBvydiscont As Single
    ''' <summary>
    ''' Moment table for the x direction, 17 rows by 8 columns. Routine MSk reads rows 2k-2 (into
    ''' gBxcont) and 2k-1 (into gBxmid); MS9 reads only row 16. Columns 0 to 7 match the ratio
    ''' breakpoints 1, 1.1, 1.2, 1.3, 1.4, 1.5, 1.75 and 2 that the MSk routines interpolate
    ''' between.
    ''' </summary>
    Private Bsx(16, 7) As Single
    ''' <summary>
    ''' Moment coefficients for the y direction, one entry per Bsx row. They are used as constants
    ''' with no interpolation on the ratio: MSk reads entries 2k-2 and 2k-1, and MS9 reads only
    ''' entry 16.
    ''' </summary>
    Private Bsy(16) As Single
    ''' <summary>
    ''' Shear table for the x direction, 12 rows over the same 8 ratio columns as Bsx. Each MSk
    ''' routine interpolates one or two rows into gBvxcont and/or gBvxdiscont.
    ''' </summary>
    Private Bvx(11, 7) As Single
    ''' <summary>
    ''' Shear coefficients for the y direction, used unchanged at every ratio. Each entry is read by
    ''' exactly one MSk routine, as gBvycont or gBvydiscont.
    ''' </summary>
    Private Bvy(11) As Single
    ''' <summary>
    ''' Rewrites every entry of the four tables with fixed values on each call. The arrays start out
    ''' all zero, so until this runs every MSk routine would produce zero coefficients. MomentShear
    ''' calls it before dispatching for that reason.
    ''' </summary>
    Sub DataBsBv()
        Bsx(0, 0) = 0.031 : Bsx(0, 1) = 0.037 : Bsx(0, 2) = 0.042 : Bsx(0, 3) = 0.046
        Bsx(0, 4) = 0.05 : Bsx(0, 5) = 0.053 : Bsx(0, 6) = 0.059 : Bsx(0, 7) = 0.063
        Bsx(1, 0) = 0.024 : Bsx(1, 1) = 0.028 : Bsx(1, 2) = 0.032 : Bsx(1, 3) = 0.035
        Bsx(1, 4) = 0.037 : Bsx(1, 5) = 0.04 : Bsx(1, 6) = 0.044 : Bsx(1, 7) = 0.048
        Bsx(2, 0) = 0.039 : Bsx(2, 1) = 0.044 : Bsx(2, 2) = 0.048 : Bsx(2, 3) = 0.052
        Bsx(2, 4) = 0.055 : Bsx(2, 5) = 0.058 : Bsx(2, 6) = 0.063 : Bsx(2, 7) = 0.067
        Bsx(3, 0) = 0.029 : Bsx(3, 1) = 0.033 : Bsx(3, 2) = 0.036 : Bsx(3, 3) = 0.039
        Bsx(3, 4) = 0.041 : Bsx(3, 5) = 0.043 : Bsx(3, 6) = 0.047 : Bsx(3, 7) = 0.05
        Bsx(4, 0) = 0.039 : Bsx(4, 1) = 0.049 : Bsx(4, 2) = 0.056 : Bsx(4, 3) = 0.062
        Bsx(4, 4) = 0.068 : Bsx(4, 5) = 0.073 : Bsx(4, 6) = 0.082 : Bsx(4, 7) = 0.089
        Bsx(5, 0) = 0.03 : Bsx(5, 1) = 0.036 : Bsx(5, 2) = 0.042 : Bsx(5, 3) = 0.047
        Bsx(5, 4) = 0.051 : Bsx(5, 5) = 0.055 : Bsx(5, 6) = 0.062 : Bsx(5, 7) = 0.067
        Bsx(6, 0) = 0.047 : Bsx(6, 1) = 0.056 : Bsx(6, 2) = 0.063 : Bsx(6, 3) = 0.069
        Bsx(6, 4) = 0.074 : Bsx(6, 5) = 0.078 : Bsx(6, 6) = 0.087 : Bsx(6, 7) = 0.093
        Bsx(7, 0) = 0.036 : Bsx(7, 1) = 0.042 : Bsx(7, 2) = 0.047 : Bsx(7, 3) = 0.051
        Bsx(7, 4) = 0.055 : Bsx(7, 5) = 0.059 : Bsx(7, 6) = 0.065 : Bsx(7, 7) = 0.07
        Bsx(8, 0) = 0.046 : Bsx(8, 1) = 0.05 : Bsx(8, 2) = 0.054 : Bsx(8, 3) = 0.057
        Bsx(8, 4) = 0.06 : Bsx(8, 5) = 0.062 : Bsx(8, 6) = 0.067 : Bsx(8, 7) = 0.07
        Bsx(9, 0) = 0.034 : Bsx(9, 1) = 0.038 : Bsx(9, 2) = 0.04 : Bsx(9, 3) = 0.043
        Bsx(9, 4) = 0.045 : Bsx(9, 5) = 0.047 : Bsx(9, 6) = 0.05 : Bsx(9, 7) = 0.053
        ' Every entry of row 10 is zero, so MS6, which reads it for gBxcont, yields 0 in every
        ' ratio band.
        Bsx(10, 0) = 0 : Bsx(10, 1) = 0 : Bsx(10, 2) = 0 : Bsx(10, 3) = 0
        Bsx(10, 4) = 0 : Bsx(10, 5) = 0 : Bsx(10, 6) = 0 : Bsx(10, 7) = 0
        Bsx(11, 0) = 0.034 : Bsx(11, 1) = 0.046 : Bsx(11, 2) = 0.056 : Bsx(11, 3) = 0.065
        Bsx(11, 4) = 0.072 : Bsx(11, 5) = 0.078 : Bsx(11, 6) = 0.091 : Bsx(11, 7) = 0.1
        Bsx(12, 0) = 0.057 : Bsx(12, 1) = 0.065 : Bsx(12, 2) = 0.071 : Bsx(12, 3) = 0.076
        Bsx(12, 4) = 0.081 : Bsx(12, 5) = 0.084 : Bsx(12, 6) = 0.092 : Bsx(12, 7) = 0.098
        Bsx(13, 0) = 0.043 : Bsx(13, 1) = 0.048 : Bsx(13, 2) = 0.053 : Bsx(13, 3) = 0.057
        Bsx(13, 4) = 0.06 : Bsx(13, 5) = 0.063 : Bsx(13, 6) = 0.069 : Bsx(13, 7) = 0.074
        ' Row 14 is also all zeros, so MS8 yields gBxcont = 0 at every ratio.
        Bsx(14, 0) = 0 : Bsx(14, 1) = 0 : Bsx(14, 2) = 0 : Bsx(14, 3) = 0
        Bsx(14, 4) = 0 : Bsx(14, 5) = 0 : Bsx(14, 6) = 0 : Bsx(14, 7) = 0
        Bsx(15, 0) = 0.042 : Bsx(15, 1) = 0.052 : Bsx(15, 2) = 0.063 : Bsx(15, 3) = 0.071
        Bsx(15, 4) = 0.078 : Bsx(15, 5) = 0.084 : Bsx(15, 6) = 0.096 : Bsx(15, 7) = 0.105
        Bsx(16, 0) = 0.055 : Bsx(16, 1) = 0.065 : Bsx(16, 2) = 0.074 : Bsx(16, 3) = 0.081
        Bsx(16, 4) = 0.087 : Bsx(16, 5) = 0.092 : Bsx(16, 6) = 0.103 : Bsx(16, 7) = 0.111

        ' Entries 8 and 12 are zero, so MS5 and MS7 set gBycont to 0.
        Bsy(0) = 0.032 : Bsy(1) = 0.024 : Bsy(2) = 0.037 : Bsy(3) = 0.028
        Bsy(4) = 0.037 : Bsy(5) = 0.028 : Bsy(6) = 0.045 : Bsy(7) = 0.034
        Bsy(8) = 0 : Bsy(9) = 0.034 : Bsy(10) = 0.045 : Bsy(11) = 0.034
        Bsy(12) = 0 : Bsy(13) = 0.044 : Bsy(14) = 0.058 : Bsy(15) = 0.044 : Bsy(16) = 0.056

        ' Row use by routine: MS1 row 0; MS2 row 1; MS3 rows 2 and 3; MS4 rows 4 and 5; MS5 row 6;
        ' MS6 row 7; MS7 rows 8 and 9; MS8 row 10; MS9 row 11. Where a routine reads two rows, the
        ' first goes to gBvxcont and the second to gBvxdiscont.
        Bvx(0, 0) = 0.33 : Bvx(0, 1) = 0.36 : Bvx(0, 2) = 0.39 : Bvx(0, 3) = 0.41
        Bvx(0, 4) = 0.43 : Bvx(0, 5) = 0.45 : Bvx(0, 6) = 0.48 : Bvx(0, 7) = 0.5
        Bvx(1, 0) = 0.36 : Bvx(1, 1) = 0.39 : Bvx(1, 2) = 0.42 : Bvx(1, 3) = 0.44
        Bvx(1, 4) = 0.45 : Bvx(1, 5) = 0.47 : Bvx(1, 6) = 0.5 : Bvx(1, 7) = 0.52
        Bvx(2, 0) = 0.36 : Bvx(2, 1) = 0.4 : Bvx(2, 2) = 0.44 : Bvx(2, 3) = 0.47
        Bvx(2, 4) = 0.49 : Bvx(2, 5) = 0.51 : Bvx(2, 6) = 0.55 : Bvx(2, 7) = 0.59
        Bvx(3, 0) = 0.24 : Bvx(3, 1) = 0.27 : Bvx(3, 2) = 0.29 : Bvx(3, 3) = 0.31
        Bvx(3, 4) = 0.32 : Bvx(3, 5) = 0.34 : Bvx(3, 6) = 0.36 : Bvx(3, 7) = 0.38
        Bvx(4, 0) = 0.4 : Bvx(4, 1) = 0.44 : Bvx(4, 2) = 0.47 : Bvx(4, 3) = 0.5
        Bvx(4, 4) = 0.52 : Bvx(4, 5) = 0.54 : Bvx(4, 6) = 0.57 : Bvx(4, 7) = 0.6
        Bvx(5, 0) = 0.26 : Bvx(5, 1) = 0.29 : Bvx(5, 2) = 0.31 : Bvx(5, 3) = 0.33
        Bvx(5, 4) = 0.34 : Bvx(5, 5) = 0.35 : Bvx(5, 6) = 0.38 : Bvx(5, 7) = 0.4
        Bvx(6, 0) = 0.4 : Bvx(6, 1) = 0.43 : Bvx(6, 2) = 0.45 : Bvx(6, 3) = 0.47
        Bvx(6, 4) = 0.48 : Bvx(6, 5) = 0.49 : Bvx(6, 6) = 0.52 : Bvx(6, 7) = 0.54
        Bvx(7, 0) = 0.26 : Bvx(7, 1) = 0.3 : Bvx(7, 2) = 0.33 : Bvx(7, 3) = 0.36
        Bvx(7, 4) = 0.38 : Bvx(7, 5) = 0.4 : Bvx(7, 6) = 0.44 : Bvx(7, 7) = 0.47
        Bvx(8, 0) = 0.45 : Bvx(8, 1) = 0.48 : Bvx(8, 2) = 0.51 : Bvx(8, 3) = 0.53
        Bvx(8, 4) = 0.55 : Bvx(8, 5) = 0.57 : Bvx(8, 6) = 0.6 : Bvx(8, 7) = 0.63
        Bvx(9, 0) = 0.3 : Bvx(9, 1) = 0.32 : Bvx(9, 2) = 0.34 : Bvx(9, 3) = 0.35
        Bvx(9, 4) = 0.36 : Bvx(9, 5) = 0.37 : Bvx(9, 6) = 0.39 : Bvx(9, 7) = 0.41
        Bvx(10, 0) = 0.29 : Bvx(10, 1) = 0.33 : Bvx(10, 2) = 0.36 : Bvx(10, 3) = 0.38
        Bvx(10, 4) = 0.4 : Bvx(10, 5) = 0.42 : Bvx(10, 6) = 0.45 : Bvx(10, 7) = 0.48
        Bvx(11, 0) = 0.33 : Bvx(11, 1) = 0.36 : Bvx(11, 2) = 0.39 : Bvx(11, 3) = 0.41
        Bvx(11, 4) = 0.43 : Bvx(11, 5) = 0.45 : Bvx(11, 6) = 0.48 : Bvx(11, 7) = 0.5

        ' Entry use by routine: MS1 uses 0; MS2 uses 1 and 2; MS3 uses 3; MS4 uses 4 and 5; MS5
        ' uses 6; MS6 uses 7; MS7 uses 8; MS8 uses 9 and 10; MS9 uses 11. Where a routine reads
        ' two entries, the first is gBvycont and the second gBvydiscont.
        Bvy(0) = 0.33 : Bvy(1) = 0.36 : Bvy(2) = 0.24 : Bvy(3) = 0.36
        Bvy(4) = 0.4 : Bvy(5) = 0.26 : Bvy(6) = 0.26 : Bvy(7) = 0.4
        Bvy(8) = 0.29 : Bvy(9) = 0.45 : Bvy(10) = 0.3 : Bvy(11) = 0.33
    End Sub
    ''' <summary>
    ''' Sets BetaM and BetaV on the six objects from a closed formula in r = M.ly / M.lx instead of
    ''' from the tables. MomentShearAssign's "Simply Supported Slab" case later multiplies these
    ''' values out. r must be positive, because Math.Log of zero or a negative ratio gives no usable
    ''' number.
    ''' </summary>
    Sub DataAlfa()
        ' Exp(Log(r)*4) is r⁴ and Exp(Log(r)*2) is r². This gives MMdX = r⁴ / (8(1+r⁴)) and MMdY =
        ' r² / (8(1+r⁴)). For r = 1 both are 1/16 = 0.0625. For r = 1.5, r⁴ = 5.0625, so MMdX ≈
        ' 5.0625 / 48.5 ≈ 0.104 and MMdY ≈ 2.25 / 48.5 ≈ 0.046.
        If M.ly / M.lx <= 2 Then
            MMdX.BetaM = (Math.Exp(Math.Log(M.ly / M.lx) * 4)) / (8 * (1 + Math.Exp(Math.Log(M.ly / M.lx) * 4)))
            MMdY.BetaM = (Math.Exp(Math.Log(M.ly / M.lx) * 2)) / (8 * (1 + Math.Exp(Math.Log(M.ly / M.lx) * 4)))
        Else
            ' Above a ratio of 2 the slab is treated as spanning one way: the full 1/8 goes to
            ' MMdX and nothing to MMdY.
            MMdX.BetaM = 0.125
            MMdY.BetaM = 0
        End If
        ' The edge BetaM values are cleared in both branches, so this setup carries no edge
        ' moments.
        MBtm.BetaM = 0
        MTp.BetaM = 0
        MLf.BetaM = 0
        MRt.BetaM = 0
        ' For r up to 2 each of the four edges gets half of M.n × lx as shear. Above 2 only MLf
        ' and MRt keep 0.5, and MBtm and MTp drop to 0.
        If M.ly / M.lx <= 2 Then
            MBtm.BetaV = 0.5
            MTp.BetaV = MBtm.BetaV
            MRt.BetaV = MTp.BetaV
            MLf.BetaV = MRt.BetaV
        Else
            MBtm.BetaV = 0
            MTp.BetaV = 0
            MRt.BetaV = 0.5
            MLf.BetaV = 0.5
        End If
    End Sub
    ''' <summary>
    ''' Sets edge and mid BetaM/BetaV values for the "Continuous Slab" case of MomentShearAssign.
    ''' That case reads only the MLf and MRt shears and the MLf, MRt, MMdX and MMdY moments. The
    ''' four branches below cover every combination of the chkLf and chkRt checkboxes, so exactly
    ''' one runs whenever the ratio exceeds 2.
    ''' </summary>
    Sub DataCont()
        ' Only a ratio strictly above 2 qualifies. At exactly 2 the else branch shows a message
        ' and zeroes the coefficients.
        If M.ly / M.lx > 2 Then
            ' The ends are read from the edge boxes the user ticks (ticked = discontinuous).
            If Not FormData.chkLf.Checked And FormData.chkRt.Checked Then
                ' chkRt ticked, chkLf clear: MLf takes the moment 0.086 and the larger shear share
                ' 0.6, while MRt gets no moment and 0.4. The two shear shares sum to 1.0.
                MLf.BetaM = 0.086
                MLf.BetaV = 0.6
                MRt.BetaM = 0
                MRt.BetaV = 0.4
                MTp.BetaM = 0
                MTp.BetaV = 0
                MBtm.BetaM = 0
                MBtm.BetaV = 0
                MMdX.BetaM = 0.086
                MMdY.BetaM = 0
            ElseIf Not FormData.chkLf.Checked And Not FormData.chkRt.Checked Then
                ' Neither box ticked: both ends and mid-span share the same moment 0.063, and each
                ' end takes half the shear.
                MLf.BetaM = 0.063
                MLf.BetaV = 0.5
                MRt.BetaM = 0.063
                MRt.BetaV = 0.5
                MTp.BetaM = 0
                MTp.BetaV = 0
                MBtm.BetaM = 0
                MBtm.BetaV = 0
                MMdX.BetaM = 0.063
                MMdY.BetaM = 0
            ElseIf FormData.chkLf.Checked And Not FormData.chkRt.Checked Then
                ' Mirror of the first branch: chkLf ticked, so MRt takes 0.086 and the shear share
                ' 0.6, and MLf gets moment 0 with shear 0.4.
                MLf.BetaM = 0
                MLf.BetaV = 0.4
                MRt.BetaM = 0.086
                MRt.BetaV = 0.6
                MTp.BetaM = 0
                MTp.BetaV = 0
                MBtm.BetaM = 0
                MBtm.BetaV = 0
                MMdX.BetaM = 0.086
                MMdY.BetaM = 0
            ElseIf FormData.chkLf.Checked And FormData.chkRt.Checked Then
                ' Both boxes ticked: no end moments, and MMdX returns to 0.125, the same value
                ' DataAlfa uses above a ratio of 2.
                MLf.BetaM = 0
                MLf.BetaV = 0.5
                MRt.BetaM = 0
                MRt.BetaV = 0.5
                MTp.BetaM = 0
                MTp.BetaV = 0
                MBtm.BetaM = 0
                MBtm.BetaV = 0
                MMdX.BetaM = 0.125
                MMdY.BetaM = 0
            End If
        Else
            ' The message goes through MsgBox, so the calculation waits for the user here. This
            ' branch does not touch MTp, MBtm or the BetaV of MMdX/MMdY, so those keep whatever an
            ' earlier routine left on them.
            MsgBox("Two way slab detected" & Chr(13) & "Continuous Slab Design for One Way Slab Only")
            MLf.BetaM = 0
            MLf.BetaV = 0
            MRt.BetaM = 0
            MRt.BetaV = 0
            MMdX.BetaM = 0
            MMdY.BetaM = 0
        End If
    End Sub
    ''' <summary>
    ''' Turns coefficients into results according to the text in M.TypeSlab. Moments use coefficient
    ''' × M.n × lx² and shears use coefficient × M.n × lx. If M.TypeSlab matches none of the four
    ''' strings exactly, no M or V value is written and the objects keep their previous results.
    ''' </summary>
    Sub MomentShearAssign()
        Select Case M.TypeSlab
            Case "Restrainted Slab"
                ' An edge whose checkbox is clear gets the continuous moment and shear
                ' coefficients. A ticked edge gets no moment and the discontinuous shear
                ' coefficient. The MTp/MBtm pair reads the y-direction g-values and the MLf/MRt
                ' pair reads the x-direction ones.
                If FormData.chkTp.Checked = False Then
                    MTp.BetaM = gBycont
                    MTp.BetaV = gBvycont
                Else
                    MTp.BetaM = 0
                    MTp.BetaV = gBvydiscont
                End If
                If FormData.chkBtm.Checked = False Then
                    MBtm.BetaM = gBycont
                    MBtm.BetaV = gBvycont
                Else
                    MBtm.BetaM = 0
                    MBtm.BetaV = gBvydiscont
                End If
                If FormData.chkLf.Checked = False Then
                    MLf.BetaM = gBxcont
                    MLf.BetaV = gBvxcont
                Else
                    MLf.BetaM = 0
                    MLf.BetaV = gBvxdiscont
                End If
                If FormData.chkRt.Checked = False Then
                    MRt.BetaM = gBxcont
                    MRt.BetaV = gBvxcont
                Else
                    MRt.BetaM = 0
                    MRt.BetaV = gBvxdiscont
                End If
                ' Mid-span objects take the interpolated mid moments and carry no shear.
                MMdX.BetaM = gBxmid
                MMdY.BetaM = gBymid
                MMdX.BetaV = 0
                MMdY.BetaV = 0

                ' Example: gBxcont = 0.0395 with M.n = 10 and lx = 4 gives 0.0395 × 10 × 16 =
                ' 6.32. Every moment, including the y-direction ones, is scaled by lx², not ly.
                MTp.M = MTp.BetaM * M.n * M.lx * M.lx
                MBtm.M = MBtm.BetaM * M.n * M.lx * M.lx
                MLf.M = MLf.BetaM * M.n * M.lx * M.lx
                MRt.M = MRt.BetaM * M.n * M.lx * M.lx
                MMdX.M = MMdX.BetaM * M.n * M.lx * M.lx
                MMdY.M = MMdY.BetaM * M.n * M.lx * M.lx

                ' Shear is scaled by lx once. For example, 0.375 × 10 × 4 = 15.
                MTp.V = MTp.BetaV * M.n * M.lx
                MBtm.V = MBtm.BetaV * M.n * M.lx
                MLf.V = MLf.BetaV * M.n * M.lx
                MRt.V = MRt.BetaV * M.n * M.lx
                MMdX.V = MMdX.BetaV * M.n * M.lx
                MMdY.V = MMdY.BetaV * M.n * M.lx
            ' The edge moments are forced to 0, while the mid moments and edge shears come from
            ' BetaM/BetaV already stored on the objects, such as the values DataAlfa writes.
            Case "Simply Supported Slab"
                MTp.M = 0
                MBtm.M = 0
                MLf.M = 0
                MRt.M = 0
                MMdX.M = MMdX.BetaM * M.n * M.lx * M.lx
                MMdY.M = MMdY.BetaM * M.n * M.lx * M.lx

                MTp.V = MTp.BetaV * M.n * M.lx
                MBtm.V = MBtm.BetaV * M.n * M.lx
                MLf.V = MLf.BetaV * M.n * M.lx
                MRt.V = MRt.BetaV * M.n * M.lx
                MMdX.V = 0
                MMdY.V = 0
            ' Only the MLf/MRt ends and mid-span carry results. MTp and MBtm are zeroed whatever
            ' their Beta values hold, which matches the values DataCont sets.
            Case "Continuous Slab"
                MTp.M = 0
                MBtm.M = 0
                MLf.M = MLf.BetaM * M.n * M.lx * M.lx
                MRt.M = MRt.BetaM * M.n * M.lx * M.lx
                MMdX.M = MMdX.BetaM * M.n * M.lx * M.lx
                MMdY.M = MMdY.BetaM * M.n * M.lx * M.lx

                MTp.V = 0
                MBtm.V = 0
                MLf.V = MLf.BetaV * M.n * M.lx
                MRt.V = MRt.BetaV * M.n * M.lx
                MMdX.V = 0
                MMdY.V = 0
            ' Ignores every Beta value and computes directly. The distributed term is M.n × lx² /
            ' 2, and the point force is P = M.LFDL × M.PtDL + M.LFIL × M.PtIL acting at distance
            ' M.PtX.
            Case "Cantilever Slab"
                MTp.M = 0
                MBtm.M = 0
                ' Example: M.n = 10, lx = 2, P = 5 and PtX = 1.5 give 10 × 4 / 2 + 5 × 1.5 = 27.5.
                MLf.M = M.n * M.lx * M.lx * 1 / 2 + (M.LFDL * M.PtDL + M.LFIL * M.PtIL) * M.PtX
                MRt.M = 0
                ' The section at lx/2 carries the distributed term n × (lx/2)² / 2 = n × lx² / 8.
                ' The point force adds its moment only when it lies beyond that section, with
                ' lever arm PtX − lx/2. For the example above that is 5 + 5 × 0.5 = 7.5, and with
                ' PtX = 0.8 it stays 5.
                If M.PtX > M.lx / 2 Then
                    MMdX.M = M.n * M.lx / 2 * M.lx / 2 * 1 / 2 + (M.LFDL * M.PtDL + M.LFIL * M.PtIL) * (M.PtX - M.lx / 2)
                Else
                    MMdX.M = M.n * M.lx / 2 * M.lx / 2 * 1 / 2
                End If
                MMdY.M = 0

                MTp.V = 0
                MBtm.V = 0
                ' Shear in MLf is the whole distributed load plus P: 10 × 2 + 5 = 25 in the
                ' example.
                MLf.V = M.n * M.lx + (M.LFDL * M.PtDL + M.LFIL * M.PtIL)
                MRt.V = 0
                ' At lx/2 the shear is the outer half of the distributed load, plus P only if the
                ' point lies beyond lx/2: 10 + 5 = 15 in the example, and 10 when PtX = 0.8.
                If M.PtX > M.lx / 2 Then
                    MMdX.V = M.n * M.lx / 2 + (M.LFDL * M.PtDL + M.LFIL * M.PtIL)
                Else
                    MMdX.V = M.n * M.lx / 2
                End If
                MMdY.V = 0
        End Select
    End Sub
    ''' <summary>
    ''' Zeroes the BetaM/BetaV of the four edges and the mid BetaM values. The MMdX/MMdY BetaV
    ''' values are left unchanged. The "Cantilever Slab" case computes its results without reading
    ''' any of these.
    ''' </summary>
    Sub DataCant()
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
    End Sub
    ''' <summary>
    ''' Fills the g-values for the current panel by selecting one interpolation routine from the
    ''' text in FormData.lblTypePanel. It only prepares coefficients; MomentShearAssign must run
    ''' afterwards to produce moments and shears.
    ''' </summary>
    Sub MomentShear()
        ' The tables must be filled before any MSk routine reads them; otherwise every coefficient
        ' would come out 0.
        DataBsBv()
        ' The Double ratio is narrowed to Single when it is passed to the MSk routines. A zero
        ' M.lx makes the division give infinity or NaN, and then no ratio band matches.
        Dim lylx As Double = M.ly / M.lx
        ' The label text is trimmed and must equal one of the nine strings exactly. If none
        ' matches, no routine runs and the g-values keep their previous contents.
        If StrComp(Trim(FormData.lblTypePanel.Text), "Four edge continuous") = 0 Then
            MS1(lylx)
        ElseIf StrComp(Trim(FormData.lblTypePanel.Text), "One short edge discontinuous") = 0 Then
            MS2(lylx)
        ElseIf StrComp(Trim(FormData.lblTypePanel.Text), "One long edge discontinuous") = 0 Then
            MS3(lylx)
        ElseIf StrComp(Trim(FormData.lblTypePanel.Text), "Two adjacent edges discontinuous") = 0 Then
            MS4(lylx)
        ElseIf StrComp(Trim(FormData.lblTypePanel.Text), "Two short edges discontinuous") = 0 Then
            MS5(lylx)
        ElseIf StrComp(Trim(FormData.lblTypePanel.Text), "Two long edges discontinuous") = 0 Then
            MS6(lylx)
        ElseIf StrComp(Trim(FormData.lblTypePanel.Text), "Three edges discont.(one long cont.)") = 0 Then
            MS7(lylx)
        ElseIf StrComp(Trim(FormData.lblTypePanel.Text), "Three edges discont.(one short cont.)") = 0 Then
            MS8(lylx)
        ElseIf StrComp(Trim(FormData.lblTypePanel.Text), "Four edges discont.") = 0 Then
            MS9(lylx)
        End If
    End Sub
    ''' <summary>
    ''' Piecewise-linear interpolation on the ratio using Bsx rows 0 and 1, Bvx row 0 and the
    ''' constants Bsy(0), Bsy(1) and Bvy(0). The branches are independent Ifs over disjoint bands,
    ''' so at most one runs. A ratio below 1 matches none and leaves every g-value unchanged. Both
    ''' discontinuous shears are set to 0 in every band.
    ''' </summary>
    Private Sub MS1(ByVal lylx As Single)
        If (1 <= lylx) And (lylx < 1.1) Then
            ' t = (lylx − lower) / band width, and value = t × (next column − this column) + this
            ' column. For lylx = 1.15 in the next band, t = 0.5, giving gBxcont = 0.5 × (0.042 −
            ' 0.037) + 0.037 = 0.0395, gBxmid = 0.030 and gBvxcont = 0.375.
            gBxcont = ((lylx - 1) / (1.1 - 1)) * (Bsx(0, 1) - Bsx(0, 0)) + Bsx(0, 0)
            gBxmid = ((lylx - 1) / (1.1 - 1)) * (Bsx(1, 1) - Bsx(1, 0)) + Bsx(1, 0)
            gBycont = Bsy(0)
            gBymid = Bsy(1)

            gBvxcont = ((lylx - 1) / (1.1 - 1)) * (Bvx(0, 1) - Bvx(0, 0)) + Bvx(0, 0)
            gBvxdiscont = 0
            gBvycont = Bvy(0)
            gBvydiscont = 0
        End If
        If (1.1 <= lylx) And (lylx < 1.2) Then
            gBxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(0, 2) - Bsx(0, 1)) + Bsx(0, 1)
            gBxmid = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(1, 2) - Bsx(1, 1)) + Bsx(1, 1)
            gBycont = Bsy(0)
            gBymid = Bsy(1)

            gBvxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(0, 2) - Bvx(0, 1)) + Bvx(0, 1)
            gBvxdiscont = 0
            gBvycont = Bvy(0)
            gBvydiscont = 0
        End If
        If (1.2 <= lylx) And (lylx < 1.3) Then
            gBxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(0, 3) - Bsx(0, 2)) + Bsx(0, 2)
            gBxmid = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(1, 3) - Bsx(1, 2)) + Bsx(1, 2)
            gBycont = Bsy(0)
            gBymid = Bsy(1)

            gBvxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(0, 3) - Bvx(0, 2)) + Bvx(0, 2)
            gBvxdiscont = 0
            gBvycont = Bvy(0)
            gBvydiscont = 0
        End If
        If (1.3 <= lylx) And (lylx < 1.4) Then
            gBxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(0, 4) - Bsx(0, 3)) + Bsx(0, 3)
            gBxmid = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(1, 4) - Bsx(1, 3)) + Bsx(1, 3)
            gBycont = Bsy(0)
            gBymid = Bsy(1)

            gBvxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(0, 4) - Bvx(0, 3)) + Bvx(0, 3)
            gBvxdiscont = 0
            gBvycont = Bvy(0)
            gBvydiscont = 0
        End If
        If (1.4 <= lylx) And (lylx < 1.5) Then
            gBxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(0, 5) - Bsx(0, 4)) + Bsx(0, 4)
            gBxmid = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(1, 5) - Bsx(1, 4)) + Bsx(1, 4)
            gBycont = Bsy(0)
            gBymid = Bsy(1)

            gBvxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(0, 5) - Bvx(0, 4)) + Bvx(0, 4)
            gBvxdiscont = 0
            gBvycont = Bvy(0)
            gBvydiscont = 0
        End If
        ' This band is 0.25 wide rather than 0.1. For lylx = 1.6, t = 0.4 and gBxcont = 0.4 ×
        ' (0.059 − 0.053) + 0.053 = 0.0554.
        If (1.5 <= lylx) And (lylx < 1.75) Then
            gBxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(0, 6) - Bsx(0, 5)) + Bsx(0, 5)
            gBxmid = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(1, 6) - Bsx(1, 5)) + Bsx(1, 5)
            gBycont = Bsy(0)
            gBymid = Bsy(1)

            gBvxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(0, 6) - Bvx(0, 5)) + Bvx(0, 5)
            gBvxdiscont = 0
            gBvycont = Bvy(0)
            gBvydiscont = 0
        End If
        If (1.75 <= lylx) And (lylx < 2) Then
            gBxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(0, 7) - Bsx(0, 6)) + Bsx(0, 6)
            gBxmid = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(1, 7) - Bsx(1, 6)) + Bsx(1, 6)
            gBycont = Bsy(0)
            gBymid = Bsy(1)

            gBvxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(0, 7) - Bvx(0, 6)) + Bvx(0, 6)
            gBvxdiscont = 0
            gBvycont = Bvy(0)
            gBvydiscont = 0
        End If
        ' Ratios of 2 or more are clamped to column 7 with no extrapolation, so 2 and 3.5 give the
        ' same coefficients.
        If (lylx >= 2) Then
            gBxcont = Bsx(0, 7)
            gBxmid = Bsx(1, 7)
            gBycont = Bsy(0)
            gBymid = Bsy(1)

            gBvxcont = Bvx(0, 7)
            gBvxdiscont = 0
            gBvycont = Bvy(0)
            gBvydiscont = 0
        End If
    End Sub
    ''' <summary>
    ''' Same band structure as MS1, reading Bsx rows 2 and 3, Bvx row 1, Bsy(2), Bsy(3) and Bvy(1).
    ''' Unlike MS1, a y-direction edge that is ticked gets a non-zero shear, Bvy(2) = 0.24, while
    ''' gBvxdiscont stays 0 in every band.
    ''' </summary>
    Private Sub MS2(ByVal lylx As Single)
        If (1 <= lylx) And (lylx < 1.1) Then
            ' At lylx = 1 exactly, t = 0 and the value equals column 0: gBxcont = 0.039 and gBxmid
            ' = 0.029.
            gBxcont = ((lylx - 1) / (1.1 - 1)) * (Bsx(2, 1) - Bsx(2, 0)) + Bsx(2, 0)
            gBxmid = ((lylx - 1) / (1.1 - 1)) * (Bsx(3, 1) - Bsx(3, 0)) + Bsx(3, 0)
            gBycont = Bsy(2)
            gBymid = Bsy(3)

            gBvxcont = ((lylx - 1) / (1.1 - 1)) * (Bvx(1, 1) - Bvx(1, 0)) + Bvx(1, 0)
            gBvxdiscont = 0
            gBvycont = Bvy(1)
            gBvydiscont = Bvy(2)
        End If
        If (1.1 <= lylx) And (lylx < 1.2) Then
            gBxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(2, 2) - Bsx(2, 1)) + Bsx(2, 1)
            gBxmid = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(3, 2) - Bsx(3, 1)) + Bsx(3, 1)
            gBycont = Bsy(2)
            gBymid = Bsy(3)

            gBvxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(1, 2) - Bvx(1, 1)) + Bvx(1, 1)
            gBvxdiscont = 0
            gBvycont = Bvy(1)
            gBvydiscont = Bvy(2)
        End If
        If (1.2 <= lylx) And (lylx < 1.3) Then
            gBxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(2, 3) - Bsx(2, 2)) + Bsx(2, 2)
            gBxmid = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(3, 3) - Bsx(3, 2)) + Bsx(3, 2)
            gBycont = Bsy(2)
            gBymid = Bsy(3)

            gBvxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(1, 3) - Bvx(1, 2)) + Bvx(1, 2)
            gBvxdiscont = 0
            gBvycont = Bvy(1)
            gBvydiscont = Bvy(2)
        End If
        If (1.3 <= lylx) And (lylx < 1.4) Then
            gBxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(2, 4) - Bsx(2, 3)) + Bsx(2, 3)
            gBxmid = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(3, 4) - Bsx(3, 3)) + Bsx(3, 3)
            gBycont = Bsy(2)
            gBymid = Bsy(3)

            gBvxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(1, 4) - Bvx(1, 3)) + Bvx(1, 3)
            gBvxdiscont = 0
            gBvycont = Bvy(1)
            gBvydiscont = Bvy(2)
        End If
        If (1.4 <= lylx) And (lylx < 1.5) Then
            gBxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(2, 5) - Bsx(2, 4)) + Bsx(2, 4)
            gBxmid = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(3, 5) - Bsx(3, 4)) + Bsx(3, 4)
            gBycont = Bsy(2)
            gBymid = Bsy(3)

            gBvxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(1, 5) - Bvx(1, 4)) + Bvx(1, 4)
            gBvxdiscont = 0
            gBvycont = Bvy(1)
            gBvydiscont = Bvy(2)
        End If
        If (1.5 <= lylx) And (lylx < 1.75) Then
            gBxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(2, 6) - Bsx(2, 5)) + Bsx(2, 5)
            gBxmid = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(3, 6) - Bsx(3, 5)) + Bsx(3, 5)
            gBycont = Bsy(2)
            gBymid = Bsy(3)

            gBvxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(1, 6) - Bvx(1, 5)) + Bvx(1, 5)
            gBvxdiscont = 0
            gBvycont = Bvy(1)
            gBvydiscont = Bvy(2)
        End If
        If (1.75 <= lylx) And (lylx < 2) Then
            gBxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(2, 7) - Bsx(2, 6)) + Bsx(2, 6)
            gBxmid = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(3, 7) - Bsx(3, 6)) + Bsx(3, 6)
            gBycont = Bsy(2)
            gBymid = Bsy(3)

            gBvxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(1, 7) - Bvx(1, 6)) + Bvx(1, 6)
            gBvxdiscont = 0
            gBvycont = Bvy(1)
            gBvydiscont = Bvy(2)
        End If
        ' Clamped to column 7: gBxcont = 0.067, gBxmid = 0.05, gBvxcont = 0.59.
        If (lylx >= 2) Then
            gBxcont = Bsx(2, 7)
            gBxmid = Bsx(3, 7)
            gBycont = Bsy(2)
            gBymid = Bsy(3)

            gBvxcont = Bvx(1, 7)
            gBvxdiscont = 0
            gBvycont = Bvy(1)
            gBvydiscont = Bvy(2)
        End If
    End Sub
    ''' <summary>
    ''' Reads Bsx rows 4 and 5, Bsy(4) and Bsy(5). It is the first routine to interpolate two shear
    ''' rows: Bvx row 2 feeds gBvxcont and row 3 feeds gBvxdiscont. The y-direction shear for a
    ''' ticked edge is 0 and for a clear edge Bvy(3).
    ''' </summary>
    Private Sub MS3(ByVal lylx As Single)
        If (1 <= lylx) And (lylx < 1.1) Then
            gBxcont = ((lylx - 1) / (1.1 - 1)) * (Bsx(4, 1) - Bsx(4, 0)) + Bsx(4, 0)
            gBxmid = ((lylx - 1) / (1.1 - 1)) * (Bsx(5, 1) - Bsx(5, 0)) + Bsx(5, 0)
            gBycont = Bsy(4)
            gBymid = Bsy(5)

            gBvxcont = ((lylx - 1) / (1.1 - 1)) * (Bvx(2, 1) - Bvx(2, 0)) + Bvx(2, 0)
            ' gBvxdiscont uses the same t as gBvxcont. At lylx = 1.05, t = 0.5, so it is 0.5 ×
            ' (0.27 − 0.24) + 0.24 = 0.255.
            gBvxdiscont = ((lylx - 1) / (1.1 - 1)) * (Bvx(3, 1) - Bvx(3, 0)) + Bvx(3, 0)
            gBvycont = Bvy(3)
            gBvydiscont = 0
        End If
        If (1.1 <= lylx) And (lylx < 1.2) Then
            gBxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(4, 2) - Bsx(4, 1)) + Bsx(4, 1)
            gBxmid = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(5, 2) - Bsx(5, 1)) + Bsx(5, 1)
            gBycont = Bsy(4)
            gBymid = Bsy(5)

            gBvxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(2, 2) - Bvx(2, 1)) + Bvx(2, 1)
            gBvxdiscont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(3, 2) - Bvx(3, 1)) + Bvx(3, 1)
            gBvycont = Bvy(3)
            gBvydiscont = 0
        End If
        If (1.2 <= lylx) And (lylx < 1.3) Then
            gBxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(4, 3) - Bsx(4, 2)) + Bsx(4, 2)
            gBxmid = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(5, 3) - Bsx(5, 2)) + Bsx(5, 2)
            gBycont = Bsy(4)
            gBymid = Bsy(5)

            gBvxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(2, 3) - Bvx(2, 2)) + Bvx(2, 2)
            gBvxdiscont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(3, 3) - Bvx(3, 2)) + Bvx(3, 2)
            gBvycont = Bvy(3)
            gBvydiscont = 0
        End If
        If (1.3 <= lylx) And (lylx < 1.4) Then
            gBxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(4, 4) - Bsx(4, 3)) + Bsx(4, 3)
            gBxmid = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(5, 4) - Bsx(5, 3)) + Bsx(5, 3)
            gBycont = Bsy(4)
            gBymid = Bsy(5)

            gBvxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(2, 4) - Bvx(2, 3)) + Bvx(2, 3)
            gBvxdiscont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(3, 4) - Bvx(3, 3)) + Bvx(3, 3)
            gBvycont = Bvy(3)
            gBvydiscont = 0
        End If
        If (1.4 <= lylx) And (lylx < 1.5) Then
            gBxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(4, 5) - Bsx(4, 4)) + Bsx(4, 4)
            gBxmid = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(5, 5) - Bsx(5, 4)) + Bsx(5, 4)
            gBycont = Bsy(4)
            gBymid = Bsy(5)

            gBvxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(2, 5) - Bvx(2, 4)) + Bvx(2, 4)
            gBvxdiscont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(3, 5) - Bvx(3, 4)) + Bvx(3, 4)
            gBvycont = Bvy(3)
            gBvydiscont = 0
        End If
        If (1.5 <= lylx) And (lylx < 1.75) Then
            gBxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(4, 6) - Bsx(4, 5)) + Bsx(4, 5)
            gBxmid = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(5, 6) - Bsx(5, 5)) + Bsx(5, 5)
            gBycont = Bsy(4)
            gBymid = Bsy(5)

            gBvxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(2, 6) - Bvx(2, 5)) + Bvx(2, 5)
            gBvxdiscont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(3, 6) - Bvx(3, 5)) + Bvx(3, 5)
            gBvycont = Bvy(3)
            gBvydiscont = 0
        End If
        If (1.75 <= lylx) And (lylx < 2) Then
            gBxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(4, 7) - Bsx(4, 6)) + Bsx(4, 6)
            gBxmid = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(5, 7) - Bsx(5, 6)) + Bsx(5, 6)
            gBycont = Bsy(4)
            gBymid = Bsy(5)

            gBvxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(2, 7) - Bvx(2, 6)) + Bvx(2, 6)
            gBvxdiscont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(3, 7) - Bvx(3, 6)) + Bvx(3, 6)
            gBvycont = Bvy(3)
            gBvydiscont = 0
        End If
        ' Clamped to column 7: gBvxcont = 0.59 and gBvxdiscont = 0.38.
        If (lylx >= 2) Then
            gBxcont = Bsx(4, 7)
            gBxmid = Bsx(5, 7)
            gBycont = Bsy(4)
            gBymid = Bsy(5)

            gBvxcont = Bvx(2, 7)
            gBvxdiscont = Bvx(3, 7)
            gBvycont = Bvy(3)
            gBvydiscont = 0
        End If
    End Sub
    ''' <summary>
    ''' Reads Bsx rows 6 and 7, Bsy(6) and Bsy(7), and Bvx rows 4 and 5. Bvy(4) and Bvy(5) supply
    ''' both y-direction shears, so all four shear g-values are non-zero in every band.
    ''' </summary>
    Private Sub MS4(ByVal lylx As Single)
        If (1 <= lylx) And (lylx < 1.1) Then
            gBxcont = ((lylx - 1) / (1.1 - 1)) * (Bsx(6, 1) - Bsx(6, 0)) + Bsx(6, 0)
            gBxmid = ((lylx - 1) / (1.1 - 1)) * (Bsx(7, 1) - Bsx(7, 0)) + Bsx(7, 0)
            gBycont = Bsy(6)
            gBymid = Bsy(7)

            gBvxcont = ((lylx - 1) / (1.1 - 1)) * (Bvx(4, 1) - Bvx(4, 0)) + Bvx(4, 0)
            gBvxdiscont = ((lylx - 1) / (1.1 - 1)) * (Bvx(5, 1) - Bvx(5, 0)) + Bvx(5, 0)
            gBvycont = Bvy(4)
            gBvydiscont = Bvy(5)
        End If
        If (1.1 <= lylx) And (lylx < 1.2) Then
            gBxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(6, 2) - Bsx(6, 1)) + Bsx(6, 1)
            gBxmid = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(7, 2) - Bsx(7, 1)) + Bsx(7, 1)
            gBycont = Bsy(6)
            gBymid = Bsy(7)

            gBvxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(4, 2) - Bvx(4, 1)) + Bvx(4, 1)
            gBvxdiscont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(5, 2) - Bvx(5, 1)) + Bvx(5, 1)
            gBvycont = Bvy(4)
            gBvydiscont = Bvy(5)
        End If
        If (1.2 <= lylx) And (lylx < 1.3) Then
            gBxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(6, 3) - Bsx(6, 2)) + Bsx(6, 2)
            gBxmid = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(7, 3) - Bsx(7, 2)) + Bsx(7, 2)
            gBycont = Bsy(6)
            gBymid = Bsy(7)

            gBvxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(4, 3) - Bvx(4, 2)) + Bvx(4, 2)
            gBvxdiscont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(5, 3) - Bvx(5, 2)) + Bvx(5, 2)
            gBvycont = Bvy(4)
            gBvydiscont = Bvy(5)
        End If
        If (1.3 <= lylx) And (lylx < 1.4) Then
            gBxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(6, 4) - Bsx(6, 3)) + Bsx(6, 3)
            gBxmid = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(7, 4) - Bsx(7, 3)) + Bsx(7, 3)
            gBycont = Bsy(6)
            gBymid = Bsy(7)

            gBvxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(4, 4) - Bvx(4, 3)) + Bvx(4, 3)
            gBvxdiscont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(5, 4) - Bvx(5, 3)) + Bvx(5, 3)
            gBvycont = Bvy(4)
            gBvydiscont = Bvy(5)
        End If
        If (1.4 <= lylx) And (lylx < 1.5) Then
            gBxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(6, 5) - Bsx(6, 4)) + Bsx(6, 4)
            gBxmid = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(7, 5) - Bsx(7, 4)) + Bsx(7, 4)
            gBycont = Bsy(6)
            gBymid = Bsy(7)

            gBvxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(4, 5) - Bvx(4, 4)) + Bvx(4, 4)
            gBvxdiscont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(5, 5) - Bvx(5, 4)) + Bvx(5, 4)
            gBvycont = Bvy(4)
            gBvydiscont = Bvy(5)
        End If
        ' For lylx = 1.625, t = 0.5 and gBxcont = 0.5 × (0.087 − 0.078) + 0.078 = 0.0825.
        If (1.5 <= lylx) And (lylx < 1.75) Then
            gBxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(6, 6) - Bsx(6, 5)) + Bsx(6, 5)
            gBxmid = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(7, 6) - Bsx(7, 5)) + Bsx(7, 5)
            gBycont = Bsy(6)
            gBymid = Bsy(7)

            gBvxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(4, 6) - Bvx(4, 5)) + Bvx(4, 5)
            gBvxdiscont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(5, 6) - Bvx(5, 5)) + Bvx(5, 5)
            gBvycont = Bvy(4)
            gBvydiscont = Bvy(5)
        End If
        If (1.75 <= lylx) And (lylx < 2) Then
            gBxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(6, 7) - Bsx(6, 6)) + Bsx(6, 6)
            gBxmid = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(7, 7) - Bsx(7, 6)) + Bsx(7, 6)
            gBycont = Bsy(6)
            gBymid = Bsy(7)

            gBvxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(4, 7) - Bvx(4, 6)) + Bvx(4, 6)
            gBvxdiscont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(5, 7) - Bvx(5, 6)) + Bvx(5, 6)
            gBvycont = Bvy(4)
            gBvydiscont = Bvy(5)
        End If
        If (lylx >= 2) Then
            gBxcont = Bsx(6, 7)
            gBxmid = Bsx(7, 7)
            gBycont = Bsy(6)
            gBymid = Bsy(7)

            gBvxcont = Bvx(4, 7)
            gBvxdiscont = Bvx(5, 7)
            gBvycont = Bvy(4)
            gBvydiscont = Bvy(5)
        End If
    End Sub
    ''' <summary>
    ''' Reads Bsx rows 8 and 9, Bsy(8) and Bsy(9), and Bvx row 6. Bsy(8) is 0, so gBycont comes out
    ''' 0, and gBvycont and gBvxdiscont are fixed at 0. The only y-direction shear is Bvy(6) = 0.26,
    ''' for ticked edges.
    ''' </summary>
    Private Sub MS5(ByVal lylx As Single)
        If (1 <= lylx) And (lylx < 1.1) Then
            gBxcont = ((lylx - 1) / (1.1 - 1)) * (Bsx(8, 1) - Bsx(8, 0)) + Bsx(8, 0)
            gBxmid = ((lylx - 1) / (1.1 - 1)) * (Bsx(9, 1) - Bsx(9, 0)) + Bsx(9, 0)
            gBycont = Bsy(8)
            gBymid = Bsy(9)

            gBvxcont = ((lylx - 1) / (1.1 - 1)) * (Bvx(6, 1) - Bvx(6, 0)) + Bvx(6, 0)
            gBvxdiscont = 0
            gBvycont = 0
            gBvydiscont = Bvy(6)
        End If
        If (1.1 <= lylx) And (lylx < 1.2) Then
            gBxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(8, 2) - Bsx(8, 1)) + Bsx(8, 1)
            gBxmid = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(9, 2) - Bsx(9, 1)) + Bsx(9, 1)
            gBycont = Bsy(8)
            gBymid = Bsy(9)

            gBvxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(6, 2) - Bvx(6, 1)) + Bvx(6, 1)
            gBvxdiscont = 0
            gBvycont = 0
            gBvydiscont = Bvy(6)
        End If
        If (1.2 <= lylx) And (lylx < 1.3) Then
            gBxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(8, 3) - Bsx(8, 2)) + Bsx(8, 2)
            gBxmid = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(9, 3) - Bsx(9, 2)) + Bsx(9, 2)
            gBycont = Bsy(8)
            gBymid = Bsy(9)

            gBvxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(6, 3) - Bvx(6, 2)) + Bvx(6, 2)
            gBvxdiscont = 0
            gBvycont = 0
            gBvydiscont = Bvy(6)
        End If
        If (1.3 <= lylx) And (lylx < 1.4) Then
            gBxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(8, 4) - Bsx(8, 3)) + Bsx(8, 3)
            gBxmid = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(9, 4) - Bsx(9, 3)) + Bsx(9, 3)
            gBycont = Bsy(8)
            gBymid = Bsy(9)

            gBvxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(6, 4) - Bvx(6, 3)) + Bvx(6, 3)
            gBvxdiscont = 0
            gBvycont = 0
            gBvydiscont = Bvy(6)
        End If
        If (1.4 <= lylx) And (lylx < 1.5) Then
            gBxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(8, 5) - Bsx(8, 4)) + Bsx(8, 4)
            gBxmid = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(9, 5) - Bsx(9, 4)) + Bsx(9, 4)
            gBycont = Bsy(8)
            gBymid = Bsy(9)

            gBvxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(6, 5) - Bvx(6, 4)) + Bvx(6, 4)
            gBvxdiscont = 0
            gBvycont = 0
            gBvydiscont = Bvy(6)
        End If
        If (1.5 <= lylx) And (lylx < 1.75) Then
            gBxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(8, 6) - Bsx(8, 5)) + Bsx(8, 5)
            gBxmid = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(9, 6) - Bsx(9, 5)) + Bsx(9, 5)
            gBycont = Bsy(8)
            gBymid = Bsy(9)

            gBvxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(6, 6) - Bvx(6, 5)) + Bvx(6, 5)
            gBvxdiscont = 0
            gBvycont = 0
            gBvydiscont = Bvy(6)
        End If
        If (1.75 <= lylx) And (lylx < 2) Then
            gBxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(8, 7) - Bsx(8, 6)) + Bsx(8, 6)
            gBxmid = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(9, 7) - Bsx(9, 6)) + Bsx(9, 6)
            gBycont = Bsy(8)
            gBymid = Bsy(9)

            gBvxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(6, 7) - Bvx(6, 6)) + Bvx(6, 6)
            gBvxdiscont = 0
            gBvycont = 0
            gBvydiscont = Bvy(6)
        End If
        ' Clamped to column 7: gBxcont = 0.07, gBxmid = 0.053, gBvxcont = 0.63.
        If (lylx >= 2) Then
            gBxcont = Bsx(8, 7)
            gBxmid = Bsx(9, 7)
            gBycont = Bsy(8)
            gBymid = Bsy(9)

            gBvxcont = Bvx(6, 7)
            gBvxdiscont = 0
            gBvycont = 0
            gBvydiscont = Bvy(6)
        End If
    End Sub
    ''' <summary>
    ''' Reads Bsx rows 10 and 11, Bsy(10), Bsy(11) and Bvx row 7. Row 10 is all zeros, so the
    ''' interpolated gBxcont is 0 in every band. gBvxcont is 0 and gBvxdiscont is interpolated from
    ''' row 7, so only ticked x-direction edges carry shear there.
    ''' </summary>
    Private Sub MS6(ByVal lylx As Single)
        If (1 <= lylx) And (lylx < 1.1) Then
            gBxcont = ((lylx - 1) / (1.1 - 1)) * (Bsx(10, 1) - Bsx(10, 0)) + Bsx(10, 0)
            gBxmid = ((lylx - 1) / (1.1 - 1)) * (Bsx(11, 1) - Bsx(11, 0)) + Bsx(11, 0)
            gBycont = Bsy(10)
            gBymid = Bsy(11)

            gBvxcont = 0
            ' At lylx = 1.15, t = 0.5 and gBvxdiscont = 0.5 × (0.33 − 0.3) + 0.3 = 0.315.
            gBvxdiscont = ((lylx - 1) / (1.1 - 1)) * (Bvx(7, 1) - Bvx(7, 0)) + Bvx(7, 0)
            gBvycont = Bvy(7)
            gBvydiscont = 0
        End If
        If (1.1 <= lylx) And (lylx < 1.2) Then
            gBxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(10, 2) - Bsx(10, 1)) + Bsx(10, 1)
            gBxmid = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(11, 2) - Bsx(11, 1)) + Bsx(11, 1)
            gBycont = Bsy(10)
            gBymid = Bsy(11)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(7, 2) - Bvx(7, 1)) + Bvx(7, 1)
            gBvycont = Bvy(7)
            gBvydiscont = 0
        End If
        If (1.2 <= lylx) And (lylx < 1.3) Then
            gBxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(10, 3) - Bsx(10, 2)) + Bsx(10, 2)
            gBxmid = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(11, 3) - Bsx(11, 2)) + Bsx(11, 2)
            gBycont = Bsy(10)
            gBymid = Bsy(11)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(7, 3) - Bvx(7, 2)) + Bvx(7, 2)
            gBvycont = Bvy(7)
            gBvydiscont = 0
        End If
        If (1.3 <= lylx) And (lylx < 1.4) Then
            gBxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(10, 4) - Bsx(10, 3)) + Bsx(10, 3)
            gBxmid = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(11, 4) - Bsx(11, 3)) + Bsx(11, 3)
            gBycont = Bsy(10)
            gBymid = Bsy(11)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(7, 4) - Bvx(7, 3)) + Bvx(7, 3)
            gBvycont = Bvy(7)
            gBvydiscont = 0
        End If
        If (1.4 <= lylx) And (lylx < 1.5) Then
            gBxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(10, 5) - Bsx(10, 4)) + Bsx(10, 4)
            gBxmid = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(11, 5) - Bsx(11, 4)) + Bsx(11, 4)
            gBycont = Bsy(10)
            gBymid = Bsy(11)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(7, 5) - Bvx(7, 4)) + Bvx(7, 4)
            gBvycont = Bvy(7)
            gBvydiscont = 0
        End If
        If (1.5 <= lylx) And (lylx < 1.75) Then
            gBxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(10, 6) - Bsx(10, 5)) + Bsx(10, 5)
            gBxmid = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(11, 6) - Bsx(11, 5)) + Bsx(11, 5)
            gBycont = Bsy(10)
            gBymid = Bsy(11)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(7, 6) - Bvx(7, 5)) + Bvx(7, 5)
            gBvycont = Bvy(7)
            gBvydiscont = 0
        End If
        If (1.75 <= lylx) And (lylx < 2) Then
            gBxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(10, 7) - Bsx(10, 6)) + Bsx(10, 6)
            gBxmid = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(11, 7) - Bsx(11, 6)) + Bsx(11, 6)
            gBycont = Bsy(10)
            gBymid = Bsy(11)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(7, 7) - Bvx(7, 6)) + Bvx(7, 6)
            gBvycont = Bvy(7)
            gBvydiscont = 0
        End If
        If (lylx >= 2) Then
            gBxcont = Bsx(10, 7)
            gBxmid = Bsx(11, 7)
            gBycont = Bsy(10)
            gBymid = Bsy(11)

            gBvxcont = 0
            gBvxdiscont = Bvx(7, 7)
            gBvycont = Bvy(7)
            gBvydiscont = 0
        End If
    End Sub
    ''' <summary>
    ''' Reads Bsx rows 12 and 13, Bsy(12) and Bsy(13), and Bvx rows 8 and 9. Bsy(12) is 0, so
    ''' gBycont is 0. gBvycont is fixed at 0 and ticked y-direction edges get Bvy(8) = 0.29.
    ''' </summary>
    Private Sub MS7(ByVal lylx As Single)
        If (1 <= lylx) And (lylx < 1.1) Then
            gBxcont = ((lylx - 1) / (1.1 - 1)) * (Bsx(12, 1) - Bsx(12, 0)) + Bsx(12, 0)
            gBxmid = ((lylx - 1) / (1.1 - 1)) * (Bsx(13, 1) - Bsx(13, 0)) + Bsx(13, 0)
            gBycont = Bsy(12)
            gBymid = Bsy(13)

            gBvxcont = ((lylx - 1) / (1.1 - 1)) * (Bvx(8, 1) - Bvx(8, 0)) + Bvx(8, 0)
            gBvxdiscont = ((lylx - 1) / (1.1 - 1)) * (Bvx(9, 1) - Bvx(9, 0)) + Bvx(9, 0)
            gBvycont = 0
            gBvydiscont = Bvy(8)
        End If
        If (1.1 <= lylx) And (lylx < 1.2) Then
            gBxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(12, 2) - Bsx(12, 1)) + Bsx(12, 1)
            gBxmid = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(13, 2) - Bsx(13, 1)) + Bsx(13, 1)
            gBycont = Bsy(12)
            gBymid = Bsy(13)

            gBvxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(8, 2) - Bvx(8, 1)) + Bvx(8, 1)
            gBvxdiscont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(9, 2) - Bvx(9, 1)) + Bvx(9, 1)
            gBvycont = 0
            gBvydiscont = Bvy(8)
        End If
        If (1.2 <= lylx) And (lylx < 1.3) Then
            gBxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(12, 3) - Bsx(12, 2)) + Bsx(12, 2)
            gBxmid = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(13, 3) - Bsx(13, 2)) + Bsx(13, 2)
            gBycont = Bsy(12)
            gBymid = Bsy(13)

            gBvxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(8, 3) - Bvx(8, 2)) + Bvx(8, 2)
            gBvxdiscont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(9, 3) - Bvx(9, 2)) + Bvx(9, 2)
            gBvycont = 0
            gBvydiscont = Bvy(8)
        End If
        If (1.3 <= lylx) And (lylx < 1.4) Then
            gBxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(12, 4) - Bsx(12, 3)) + Bsx(12, 3)
            gBxmid = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(13, 4) - Bsx(13, 3)) + Bsx(13, 3)
            gBycont = Bsy(12)
            gBymid = Bsy(13)

            gBvxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(8, 4) - Bvx(8, 3)) + Bvx(8, 3)
            gBvxdiscont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(9, 4) - Bvx(9, 3)) + Bvx(9, 3)
            gBvycont = 0
            gBvydiscont = Bvy(8)
        End If
        If (1.4 <= lylx) And (lylx < 1.5) Then
            gBxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(12, 5) - Bsx(12, 4)) + Bsx(12, 4)
            gBxmid = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(13, 5) - Bsx(13, 4)) + Bsx(13, 4)
            gBycont = Bsy(12)
            gBymid = Bsy(13)

            gBvxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(8, 5) - Bvx(8, 4)) + Bvx(8, 4)
            gBvxdiscont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(9, 5) - Bvx(9, 4)) + Bvx(9, 4)
            gBvycont = 0
            gBvydiscont = Bvy(8)
        End If
        If (1.5 <= lylx) And (lylx < 1.75) Then
            gBxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(12, 6) - Bsx(12, 5)) + Bsx(12, 5)
            gBxmid = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(13, 6) - Bsx(13, 5)) + Bsx(13, 5)
            gBycont = Bsy(12)
            gBymid = Bsy(13)

            gBvxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(8, 6) - Bvx(8, 5)) + Bvx(8, 5)
            gBvxdiscont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(9, 6) - Bvx(9, 5)) + Bvx(9, 5)
            gBvycont = 0
            gBvydiscont = Bvy(8)
        End If
        If (1.75 <= lylx) And (lylx < 2) Then
            gBxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(12, 7) - Bsx(12, 6)) + Bsx(12, 6)
            gBxmid = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(13, 7) - Bsx(13, 6)) + Bsx(13, 6)
            gBycont = Bsy(12)
            gBymid = Bsy(13)

            gBvxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(8, 7) - Bvx(8, 6)) + Bvx(8, 6)
            gBvxdiscont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(9, 7) - Bvx(9, 6)) + Bvx(9, 6)
            gBvycont = 0
            gBvydiscont = Bvy(8)
        End If
        ' Clamped to column 7: gBxcont = 0.098, gBxmid = 0.074, gBvxcont = 0.63, gBvxdiscont =
        ' 0.41.
        If (lylx >= 2) Then
            gBxcont = Bsx(12, 7)
            gBxmid = Bsx(13, 7)
            gBycont = Bsy(12)
            gBymid = Bsy(13)

            gBvxcont = Bvx(8, 7)
            gBvxdiscont = Bvx(9, 7)
            gBvycont = 0
            gBvydiscont = Bvy(8)
        End If
    End Sub
    ''' <summary>
    ''' Reads Bsx rows 14 and 15, Bsy(14) and Bsy(15), and Bvx row 10. Row 14 is all zeros, so
    ''' gBxcont is 0, and gBvxcont is fixed at 0. Both y-direction shears come from Bvy(9) and
    ''' Bvy(10).
    ''' </summary>
    Private Sub MS8(ByVal lylx As Single)
        If (1 <= lylx) And (lylx < 1.1) Then
            gBxcont = ((lylx - 1) / (1.1 - 1)) * (Bsx(14, 1) - Bsx(14, 0)) + Bsx(14, 0)
            gBxmid = ((lylx - 1) / (1.1 - 1)) * (Bsx(15, 1) - Bsx(15, 0)) + Bsx(15, 0)
            gBycont = Bsy(14)
            gBymid = Bsy(15)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1) / (1.1 - 1)) * (Bvx(10, 1) - Bvx(10, 0)) + Bvx(10, 0)
            gBvycont = Bvy(9)
            gBvydiscont = Bvy(10)
        End If
        If (1.1 <= lylx) And (lylx < 1.2) Then
            gBxcont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(14, 2) - Bsx(14, 1)) + Bsx(14, 1)
            gBxmid = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(15, 2) - Bsx(15, 1)) + Bsx(15, 1)
            gBycont = Bsy(14)
            gBymid = Bsy(15)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(10, 2) - Bvx(10, 1)) + Bvx(10, 1)
            gBvycont = Bvy(9)
            gBvydiscont = Bvy(10)
        End If
        If (1.2 <= lylx) And (lylx < 1.3) Then
            gBxcont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(14, 3) - Bsx(14, 2)) + Bsx(14, 2)
            gBxmid = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(15, 3) - Bsx(15, 2)) + Bsx(15, 2)
            gBycont = Bsy(14)
            gBymid = Bsy(15)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(10, 3) - Bvx(10, 2)) + Bvx(10, 2)
            gBvycont = Bvy(9)
            gBvydiscont = Bvy(10)
        End If
        If (1.3 <= lylx) And (lylx < 1.4) Then
            gBxcont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(14, 4) - Bsx(14, 3)) + Bsx(14, 3)
            gBxmid = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(15, 4) - Bsx(15, 3)) + Bsx(15, 3)
            gBycont = Bsy(14)
            gBymid = Bsy(15)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(10, 4) - Bvx(10, 3)) + Bvx(10, 3)
            gBvycont = Bvy(9)
            gBvydiscont = Bvy(10)
        End If
        If (1.4 <= lylx) And (lylx < 1.5) Then
            gBxcont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(14, 5) - Bsx(14, 4)) + Bsx(14, 4)
            gBxmid = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(15, 5) - Bsx(15, 4)) + Bsx(15, 4)
            gBycont = Bsy(14)
            gBymid = Bsy(15)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(10, 5) - Bvx(10, 4)) + Bvx(10, 4)
            gBvycont = Bvy(9)
            gBvydiscont = Bvy(10)
        End If
        If (1.5 <= lylx) And (lylx < 1.75) Then
            gBxcont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(14, 6) - Bsx(14, 5)) + Bsx(14, 5)
            gBxmid = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(15, 6) - Bsx(15, 5)) + Bsx(15, 5)
            gBycont = Bsy(14)
            gBymid = Bsy(15)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(10, 6) - Bvx(10, 5)) + Bvx(10, 5)
            gBvycont = Bvy(9)
            gBvydiscont = Bvy(10)
        End If
        If (1.75 <= lylx) And (lylx < 2) Then
            gBxcont = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(14, 7) - Bsx(14, 6)) + Bsx(14, 6)
            gBxmid = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(15, 7) - Bsx(15, 6)) + Bsx(15, 6)
            gBycont = Bsy(14)
            gBymid = Bsy(15)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(10, 7) - Bvx(10, 6)) + Bvx(10, 6)
            gBvycont = Bvy(9)
            gBvydiscont = Bvy(10)
        End If
        ' Clamped to column 7: gBxmid = 0.105 and gBvxdiscont = 0.48.
        If (lylx >= 2) Then
            gBxcont = Bsx(14, 7)
            gBxmid = Bsx(15, 7)
            gBycont = Bsy(14)
            gBymid = Bsy(15)

            gBvxcont = 0
            gBvxdiscont = Bvx(10, 7)
            gBvycont = Bvy(9)
            gBvydiscont = Bvy(10)
        End If
    End Sub
    ''' <summary>
    ''' Every continuous coefficient is fixed at 0 here. Only the mid moments (Bsx row 16, Bsy(16))
    ''' and the discontinuous shears (Bvx row 11, Bvy(11)) are set. Under the restrained case, an
    ''' edge with its checkbox clear therefore gets zero moment and zero shear.
    ''' </summary>
    Private Sub MS9(ByVal lylx As Single)
        If (1 <= lylx) And (lylx < 1.1) Then
            gBxcont = 0
            ' For lylx = 1.05, t = 0.5 and gBxmid = 0.5 × (0.065 − 0.055) + 0.055 = 0.06.
            gBxmid = ((lylx - 1) / (1.1 - 1)) * (Bsx(16, 1) - Bsx(16, 0)) + Bsx(16, 0)
            gBycont = 0
            gBymid = Bsy(16)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1) / (1.1 - 1)) * (Bvx(11, 1) - Bvx(11, 0)) + Bvx(11, 0)
            gBvycont = 0
            gBvydiscont = Bvy(11)
        End If
        If (1.1 <= lylx) And (lylx < 1.2) Then
            gBxcont = 0
            gBxmid = ((lylx - 1.1) / (1.2 - 1.1)) * (Bsx(16, 2) - Bsx(16, 1)) + Bsx(16, 1)
            gBycont = 0
            gBymid = Bsy(16)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.1) / (1.2 - 1.1)) * (Bvx(11, 2) - Bvx(11, 1)) + Bvx(11, 1)
            gBvycont = 0
            gBvydiscont = Bvy(11)
        End If
        If (1.2 <= lylx) And (lylx < 1.3) Then
            gBxcont = 0
            gBxmid = ((lylx - 1.2) / (1.3 - 1.2)) * (Bsx(16, 3) - Bsx(16, 2)) + Bsx(16, 2)
            gBycont = 0
            gBymid = Bsy(16)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.2) / (1.3 - 1.2)) * (Bvx(11, 3) - Bvx(11, 2)) + Bvx(11, 2)
            gBvycont = 0
            gBvydiscont = Bvy(11)
        End If
        If (1.3 <= lylx) And (lylx < 1.4) Then
            gBxcont = 0
            gBxmid = ((lylx - 1.3) / (1.4 - 1.3)) * (Bsx(16, 4) - Bsx(16, 3)) + Bsx(16, 3)
            gBycont = 0
            gBymid = Bsy(16)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.3) / (1.4 - 1.3)) * (Bvx(11, 4) - Bvx(11, 3)) + Bvx(11, 3)
            gBvycont = 0
            gBvydiscont = Bvy(11)
        End If
        If (1.4 <= lylx) And (lylx < 1.5) Then
            gBxcont = 0
            gBxmid = ((lylx - 1.4) / (1.5 - 1.4)) * (Bsx(16, 5) - Bsx(16, 4)) + Bsx(16, 4)
            gBycont = 0
            gBymid = Bsy(16)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.4) / (1.5 - 1.4)) * (Bvx(11, 5) - Bvx(11, 4)) + Bvx(11, 4)
            gBvycont = 0
            gBvydiscont = Bvy(11)
        End If
        If (1.5 <= lylx) And (lylx < 1.75) Then
            gBxcont = 0
            gBxmid = ((lylx - 1.5) / (1.75 - 1.5)) * (Bsx(16, 6) - Bsx(16, 5)) + Bsx(16, 5)
            gBycont = 0
            gBymid = Bsy(16)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.5) / (1.75 - 1.5)) * (Bvx(11, 6) - Bvx(11, 5)) + Bvx(11, 5)
            gBvycont = 0
            gBvydiscont = Bvy(11)
        End If
        If (1.75 <= lylx) And (lylx < 2) Then
            gBxcont = 0
            gBxmid = ((lylx - 1.75) / (2 - 1.75)) * (Bsx(16, 7) - Bsx(16, 6)) + Bsx(16, 6)
            gBycont = 0
            gBymid = Bsy(16)

            gBvxcont = 0
            gBvxdiscont = ((lylx - 1.75) / (2 - 1.75)) * (Bvx(11, 7) - Bvx(11, 6)) + Bvx(11, 6)
            gBvycont = 0
            gBvydiscont = Bvy(11)
        End If
        ' Clamped to column 7: gBxmid = 0.111, gBymid = 0.056, gBvxdiscont = 0.5, gBvydiscont =
        ' 0.33.
        If (lylx >= 2) Then
            gBxcont = 0
            gBxmid = Bsx(16, 7)
            gBycont = 0
            gBymid = Bsy(16)

            gBvxcont = 0
            gBvxdiscont = Bvx(11, 7)
            gBvycont = 0
            gBvydiscont = Bvy(11)
        End If
    End Sub
End Module
