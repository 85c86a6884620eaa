' Loads a saved set of slab design defaults, and handles the main form's resize, About and Help
' commands. ChangeDefaultFileFormat reads a comma-separated file of quoted values line by line and
' keeps the fields from its first five lines. It then copies them into FormDefault's text boxes,
' stores fcu and the two load factors in M, and records the file as recent. Nothing is written to
' the form or to M until the whole file has been read and parsed, so a failure there leaves them
' unchanged.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices.Marshal

Partial Public Class frmMainSlab
    Inherits System.Windows.Forms.Form

    'Handles form resize events
    Private Sub frmMainSlab_Resize(ByVal sender As System.Object, ByVal e As  _
    System.EventArgs) Handles MyBase.Resize

        ' Redraws on every size change so the drawing is rebuilt for the new form size.
        Draw()

    End Sub
    'File - Open procedure
    Public Sub ChangeDefaultFileFormat(ByVal FileName As String)

        ' Counts lines read. It is raised before each ReadLine, so Case 1 handles the first line,
        ' and any line after the fifth is read but ignored.
        Dim Counter As Int16
        Dim strReinfRange, strRfy, strSpacingMax, strSpacingMin, strEdgeDistMax As String
        Dim strCover, strLLD, strLLI, strDensity, strChar, strRfyrc As String
        Dim strRfymax, strRfymin, strFcu, strYfyRC As String
        Dim strTemp As String

        strReinfRange = ""
        strSpacingMax = ""
        strSpacingMin = ""
        strEdgeDistMax = ""
        strTemp = ""
        strLLD = ""
        strLLI = ""
        strDensity = ""
        strChar = ""
        strRfy = ""
        strRfymax = ""
        strRfymin = ""
        strFcu = ""
        strYfyRC = ""
        strRfyrc = ""
        strCover = ""

        'read data as lines
        Dim sRead As StreamReader = Nothing
        Try
            sRead = New StreamReader(FileName)
            Dim sBuf As String
            Do
                Counter = Counter + 1
                sBuf = sRead.ReadLine
                Select Case Counter
                    Case 1
                        strSpacingMin = calc.Field(Trim(sBuf), ",", 1)
                        strSpacingMax = calc.Field(Trim(sBuf), ",", 2)
                        strCover = calc.Field(Trim(sBuf), ",", 3)
                        strDensity = calc.Field(Trim(sBuf), ",", 4)
                        strFcu = calc.Field(Trim(sBuf), ",", 5)
                        ' Mid from position 2 with length Len-2 drops the first and last
                        ' characters, which are the quotes around each field. For example, a
                        ' five-character field holding 150 in quotes gives Mid(s, 2, 3) = 150. A
                        ' field under two characters gives a negative length, so Mid throws and
                        ' the Catch reports it.
                        strSpacingMin = Mid(strSpacingMin, 2, VB.Len(strSpacingMin) - 2)
                        strSpacingMax = Mid(strSpacingMax, 2, VB.Len(strSpacingMax) - 2)
                        strCover = Mid(strCover, 2, VB.Len(strCover) - 2)
                        strDensity = Mid(strDensity, 2, VB.Len(strDensity) - 2)
                        strFcu = Mid(strFcu, 2, VB.Len(strFcu) - 2)
                    Case 2
                        strLLD = calc.Field(Trim(sBuf), ",", 1)
                        strLLI = calc.Field(Trim(sBuf), ",", 2)
                        strLLD = Mid(strLLD, 2, VB.Len(strLLD) - 2)
                        strLLI = Mid(strLLI, 2, VB.Len(strLLI) - 2)
                    Case 3
                        strRfymin = calc.Field(Trim(sBuf), ",", 1)
                        strRfymax = calc.Field(Trim(sBuf), ",", 2)
                        strRfy = calc.Field(Trim(sBuf), ",", 3)
                        strRfymin = Mid(strRfymin, 2, VB.Len(strRfymin) - 2)
                        strRfymax = Mid(strRfymax, 2, VB.Len(strRfymax) - 2)
                        strRfy = Mid(strRfy, 2, VB.Len(strRfy) - 2)
                    Case 4
                        strTemp = calc.Field(Trim(sBuf), ",", 1)
                        strYfyRC = calc.Field(Trim(sBuf), ",", 2)
                        strRfyrc = calc.Field(Trim(sBuf), ",", 3)
                        strTemp = Mid(strTemp, 2, VB.Len(strTemp) - 2)
                        strYfyRC = Mid(strYfyRC, 2, VB.Len(strYfyRC) - 2)
                        strRfyrc = Mid(strRfyrc, 2, VB.Len(strRfyrc) - 2)

                    Case 5
                        strReinfRange = calc.Field(Trim(sBuf), ",", 1)
                        strEdgeDistMax = calc.Field(Trim(sBuf), ",", 2)
                        strChar = calc.Field(Trim(sBuf), ",", 3)
                        strReinfRange = Mid(strReinfRange, 2, VB.Len(strReinfRange) - 2)
                        strEdgeDistMax = Mid(strEdgeDistMax, 2, VB.Len(strEdgeDistMax) - 2)
                        strChar = Mid(strChar, 2, VB.Len(strChar) - 2)
                End Select
            Loop Until sBuf Is Nothing
            ' The reader is closed here on success, and in the Catch on failure.
            sRead.Close()

            FormDefault.txtSpcMin.Text = strSpacingMin
            FormDefault.txtSpcMax.Text = strSpacingMax
            FormDefault.txtCover.Text = strCover
            FormDefault.txtDensity.Text = strDensity
            FormDefault.txtfcu.Text = strFcu
            FormDefault.txtLFDL.Text = strLLD
            FormDefault.txtLFIL.Text = strLLI

            FormDefault.txtRAsmin.Text = strRfymin
            FormDefault.txtRAsmax.Text = strRfymax
            FormDefault.txtRfy.Text = strRfy

            FormDefault.txtYAsmin.Text = strTemp
            FormDefault.txtYAsmax.Text = strYfyRC
            FormDefault.txtYfy.Text = strRfyrc

            FormDefault.txtBRCAsmin.Text = strReinfRange
            FormDefault.txtBRCAsmax.Text = strEdgeDistMax
            FormDefault.txtBRCfy.Text = strChar

            ' Of all the fields read, only these three are also stored in M here.
            M.fcu = calc.NCByte(strFcu)

            M.LFDL = calc.NCSng(strLLD)
            M.LFIL = calc.NCSng(strLLI)

            'store path and file name as recent
            WriteUserSetting(FileName, False)



        Catch exc As Exception

            ' sRead is still Nothing when the StreamReader constructor itself failed, as with a
            ' missing file, so it is closed only if it was opened.
            If sRead IsNot Nothing Then sRead.Close()
            ' The error is both logged and shown to the user.
            calc.ProgramError(exc.Message, "ChangeDefaultFileFormat")
            MsgBox("Error: " & exc.Message & " - " & exc.Message, 0, "ChangeDefaultFileFormat")

        End Try

    End Sub
    Private Sub tbAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAbout.Click, mnuHelpAbout.Click
        'View - About procedure

        Dim frmabout As New AboutBox
        frmabout.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frmabout.Dispose()

    End Sub
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click, tbHelp.Click
        'Help - View Help procedure

        Try
            Dim h_file As String

            ' The help file is expected in the folder the application started from.
            h_file = Application.StartupPath & "\SlabHelp.chm"
            Help.ShowHelp(Me, h_file)

        Catch exc As Exception
            calc.ProgramError(exc.Message, "mnuHelpContents_Click")
            MsgBox("Error: " & exc.Message, 0, "mnuHelpContents_Click")
        End Try

    End Sub

End Class
