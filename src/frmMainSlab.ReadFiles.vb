' Loads a saved slab design and a set of default design settings into the shared model M, the six
' bar records (MLf, MRt, MTp, MBtm, MMdX, MMdY) and the data and default forms, and also runs the
' main form's exit, print and print preview commands. ReadSlabData scans a keyword file line by
' line: it checks the major version on a *VERSION line, parses KEY:value lines that come after a
' *SLAB DATA* line, then sets the window title and calls AssignSlabDatatoForm so the form shows
' the model. ReadUserSetting reads a defaults file where each of the first sixteen lines is one
' setting, and copies those settings into FormDefault and three fields of M. Both readers catch
' errors, log them with calc.ProgramError and show a message box instead of passing them to the
' caller.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing

Partial Public Class frmMainSlab
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses a slab file into M, the bar records and the edge check boxes, then refreshes the
    ''' form. The reader is opened before the Try, so an error opening the file goes to the caller
    ''' and not to the Catch below. If a later line fails to convert, the Catch skips the title
    ''' update and AssignSlabDatatoForm, but values assigned before that line stay in M.
    ''' </summary>
    Public Sub ReadSlabData(ByVal strFileName As String)
        ' Used as a flag: it is 0 until the *SLAB DATA* line is seen and 1 from then to the end of
        ' the file, because nothing sets it back to 0.
        Dim i As Short
        'reset i to 0
        ' Its version is compared with the *VERSION line of the file.
        Dim NewAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        i = 0
        ' Set True one line after the *SLAB DATA* marker, so the marker line is not parsed as a
        ' key but every line after it is.
        Dim blnFoundSlabData As Boolean
        Dim ffin As New IO.StreamReader(strFileName)
        Dim strBuf1 As String
        Dim strBuf2 As String
        Dim strBuf3 As String
        ' Stays empty when the file has no *VERSION line, and then no compatibility check is made.
        Dim ProgramVersion As String = ""
        Try
            blnFoundSlabData = False
            'Read file until end of file if not processed
            Do
                strBuf1 = ffin.ReadLine()
                ' Only the end of file ends the read; a blank line is read past.
                If strBuf1 Is Nothing Then Exit Do
                'Get rid of extra space between fields
                strBuf1 = calc.TrimExtraSpace(strBuf1)
                'field used to identified the type of parameter read
                strBuf3 = calc.Field(strBuf1, " ", 1)
                'Check Version to check data compatibility
                If UCase(strBuf3) = "*VERSION" Then
                    ProgramVersion = calc.Field(strBuf1, " ", 2)
                    strBuf3 = strBuf1
                    If calc.Field(ProgramVersion, ".", 1) <> calc.Field(NewAssembly.GetName().Version.ToString, ".", 1) Then
                        'check if file format is compatible with current program version
                        'field version is different fro current version
                        If calc.NCInt(calc.Field(ProgramVersion, ".", 1)) <> 1 Then
                            'but it is imcompatible
                            MessageBox.Show("Incompatiple version", "Version Error", MessageBoxButtons.OK, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                            ' Lines read before this one have already been applied. When *VERSION
                            ' comes before *SLAB DATA*, M is unchanged, the title is not updated
                            ' and AssignSlabDatatoForm is not called.
                            ffin.Close()
                            Exit Sub
                        End If
                    End If
                    'In New Format the slab data is stored after '*SLAB DATA*' string
                ElseIf strBuf1 = "*SLAB DATA*" Then
                    'check for slab data in file
                    'set i to mark start and end of data parameters
                    i = 1
                    'reset start readflag to mark start of slab data
                    blnFoundSlabData = False
                End If
                ' Once the marker has been seen, each later line is matched on the exact,
                ' case-sensitive text before its first colon. Lines with an unknown key are
                ' ignored, and a key that appears twice keeps its last value.
                If i = 1 Then
                    'slab data was found in file
                    If blnFoundSlabData = True Then
                        ' Example: "LX:4.5" splits into "LX" and "4.5", so the LX branch below
                        ' sets M.lx to 4.5.
                        If calc.Field(strBuf1, ":", 1) = "REF" Then
                            M.SlabRef = calc.Field(strBuf1, ":", 2)
                        ElseIf calc.Field(strBuf1, ":", 1) = "PANEL_TYPE" Then
                            M.TypeSlab = Trim(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "NDX" Then
                            ' CByte needs a whole number from 0 to 255. A value outside that
                            ' range, or text that is not a number, throws and goes to the Catch.
                            M.Ndx = CByte(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "NDY" Then
                            M.Ndy = CByte(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "LX" Then
                            M.lx = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "LY" Then
                            M.ly = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "THK" Then
                            M.Thick = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "COVER" Then
                            M.Cover = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "FCU" Then
                            ' The value is read as a Single and then rounded to a whole byte, so
                            ' "30.4" becomes 30.
                            M.fcu = CByte(calc.NCSng(calc.Field(strBuf1, ":", 2)))
                        ElseIf calc.Field(strBuf1, ":", 1) = "BASIC_SPAN/DEPTH" Then
                            M.DBasic = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "DENSITY" Then
                            M.density = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "DL" Then
                            M.DL = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "LL" Then
                            M.IL = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "N" Then
                            M.n = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "PIL" Then
                            M.PtIL = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "PDL" Then
                            M.PtDL = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "PX" Then
                            M.PtX = calc.NCSng(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "LF_BAR" Then
                            ' Bar lines hold five comma-separated values after the colon: yield
                            ' strength, type, size, X spacing and Y spacing.
                            ' "LF_BAR:460,T,12,200,150" sets fy 460, ReinfType "T", RSize 12,
                            ' RSpcX 200 and RSpcY 150. The five other bar keys below use the same
                            ' layout for their own records.
                            strBuf2 = calc.Field(strBuf1, ":", 2)
                            ' The strength goes through Single first, so "460.0" still converts to
                            ' the Short 460.
                            MLf.fy = CShort(calc.NCSng(calc.Field(strBuf2, ",", 1)))
                            MLf.ReinfType = calc.Field(strBuf2, ",", 2)
                            MLf.RSize = calc.NCSng(calc.Field(strBuf2, ",", 3))
                            MLf.RSpcX = calc.NCSng(calc.Field(strBuf2, ",", 4))
                            MLf.RSpcY = calc.NCSng(calc.Field(strBuf2, ",", 5))
                        ElseIf calc.Field(strBuf1, ":", 1) = "RT_BAR" Then
                            strBuf2 = calc.Field(strBuf1, ":", 2)
                            MRt.fy = CShort(calc.NCSng(calc.Field(strBuf2, ",", 1)))
                            MRt.ReinfType = calc.Field(strBuf2, ",", 2)
                            MRt.RSize = calc.NCSng(calc.Field(strBuf2, ",", 3))
                            MRt.RSpcX = calc.NCSng(calc.Field(strBuf2, ",", 4))
                            MRt.RSpcY = calc.NCSng(calc.Field(strBuf2, ",", 5))
                        ElseIf calc.Field(strBuf1, ":", 1) = "TP_BAR" Then
                            strBuf2 = calc.Field(strBuf1, ":", 2)
                            MTp.fy = CShort(calc.NCSng(calc.Field(strBuf2, ",", 1)))
                            MTp.ReinfType = calc.Field(strBuf2, ",", 2)
                            MTp.RSize = calc.NCSng(calc.Field(strBuf2, ",", 3))
                            MTp.RSpcX = calc.NCSng(calc.Field(strBuf2, ",", 4))
                            MTp.RSpcY = calc.NCSng(calc.Field(strBuf2, ",", 5))
                        ElseIf calc.Field(strBuf1, ":", 1) = "BOT_BAR" Then
                            strBuf2 = calc.Field(strBuf1, ":", 2)
                            MBtm.fy = CShort(calc.NCSng(calc.Field(strBuf2, ",", 1)))
                            MBtm.ReinfType = calc.Field(strBuf2, ",", 2)
                            MBtm.RSize = calc.NCSng(calc.Field(strBuf2, ",", 3))
                            MBtm.RSpcX = calc.NCSng(calc.Field(strBuf2, ",", 4))
                            MBtm.RSpcY = calc.NCSng(calc.Field(strBuf2, ",", 5))
                        ElseIf calc.Field(strBuf1, ":", 1) = "MIDX_BAR" Then
                            strBuf2 = calc.Field(strBuf1, ":", 2)
                            MMdX.fy = CShort(calc.NCSng(calc.Field(strBuf2, ",", 1)))
                            MMdX.ReinfType = calc.Field(strBuf2, ",", 2)
                            MMdX.RSize = calc.NCSng(calc.Field(strBuf2, ",", 3))
                            MMdX.RSpcX = calc.NCSng(calc.Field(strBuf2, ",", 4))
                            MMdX.RSpcY = calc.NCSng(calc.Field(strBuf2, ",", 5))
                        ElseIf calc.Field(strBuf1, ":", 1) = "MIDY_BAR" Then
                            strBuf2 = calc.Field(strBuf1, ":", 2)
                            MMdY.fy = CShort(calc.NCSng(calc.Field(strBuf2, ",", 1)))
                            MMdY.ReinfType = calc.Field(strBuf2, ",", 2)
                            MMdY.RSize = calc.NCSng(calc.Field(strBuf2, ",", 3))
                            MMdY.RSpcX = calc.NCSng(calc.Field(strBuf2, ",", 4))
                            MMdY.RSpcY = calc.NCSng(calc.Field(strBuf2, ",", 5))
                        ElseIf calc.Field(strBuf1, ":", 1) = "PANEL" Then
                            ' PANEL and PANEL_TYPE are separate keys: PANEL fills M.TypeOfPanel
                            ' and PANEL_TYPE fills M.TypeSlab, and both are trimmed.
                            M.TypeOfPanel = Trim(calc.Field(strBuf1, ":", 2))
                        ElseIf calc.Field(strBuf1, ":", 1) = "TP_EDGE" Then
                            ' Edge value "3" clears the matching check box and any other value
                            ' ticks it. The same rule is used for the top, bottom, left and right
                            ' edges.
                            If calc.Field(strBuf1, ":", 2) = "3" Then
                                ModSlab.FormData.chkTp.Checked = False
                            Else
                                ModSlab.FormData.chkTp.Checked = True
                            End If
                        ElseIf calc.Field(strBuf1, ":", 1) = "BOT_EDGE" Then
                            If calc.Field(strBuf1, ":", 2) = "3" Then
                                ModSlab.FormData.chkBtm.Checked = False
                            Else
                                ModSlab.FormData.chkBtm.Checked = True
                            End If
                        ElseIf calc.Field(strBuf1, ":", 1) = "LF_EDGE" Then
                            If calc.Field(strBuf1, ":", 2) = "3" Then
                                ModSlab.FormData.chkLf.Checked = False
                            Else
                                ModSlab.FormData.chkLf.Checked = True
                            End If
                        ElseIf calc.Field(strBuf1, ":", 1) = "RT_EDGE" Then
                            If calc.Field(strBuf1, ":", 2) = "3" Then
                                ModSlab.FormData.chkRt.Checked = False
                            Else
                                ModSlab.FormData.chkRt.Checked = True
                            End If
                        End If
                    End If
                    'Check for start of slab data in file after string
                    If strBuf1 = "*SLAB DATA*" Then blnFoundSlabData = True
                End If
            Loop While strBuf1 IsNot Nothing
            ' The title becomes the assembly name, " V", the full assembly version and then only
            ' the file name in brackets, without its folder. For example, a file in jobs\a.slb
            ' ends the title with "[a.slb]".
            Dim NewAsm = System.Reflection.Assembly.GetExecutingAssembly()
            Text = NewAsm.GetName().Name.ToString & " V" & NewAsm.GetName().Version.ToString & " [" & IO.Path.GetFileName(strFileName) & "]"
            ffin.Close()
            ' Runs only after the whole file has been read without an exception, so the form is
            ' updated from a fully parsed model.
            AssignSlabDatatoForm()
        Catch ex As Exception
            ' The reader is closed here as well, so a failed parse does not keep the file locked.
            ffin.Close()
            calc.ProgramError(ex.Message, "ReadSlabData")
            MsgBox("Error: " + ex.Message + " - " + ex.Message, , "ReadSlabData")
        End Try
    End Sub
    Public Sub ReadUserSetting(ByVal FileName As String, ByVal ReadDefault As Boolean)
        ' Counts the lines read so far, so its value picks the setting in the Select Case below.
        Dim i As Short
        Dim strSpcMin As String
        Dim strSpcMax As String
        Dim strCover As String
        Dim strDensity As String
        Dim strfcu As String
        Dim strLFDL As String
        Dim strLFIL As String
        Dim strRAsmin As String
        Dim strRAsmax As String
        Dim strRfy As String
        Dim strYAsmin As String
        Dim strYAsmax As String
        Dim strYfy As String
        Dim strBRCAsmin As String
        Dim strBRCAsmax As String
        Dim strBRCfy As String
        strSpcMin = ""
        strSpcMax = ""
        strCover = ""
        strDensity = ""
        strfcu = ""
        strLFDL = ""
        strLFIL = ""
        strRAsmin = ""
        strRAsmax = ""
        strRfy = ""
        strYAsmin = ""
        strYAsmax = ""
        strYfy = ""
        strBRCAsmin = ""
        strBRCAsmax = ""
        strBRCfy = ""
        Dim strBuf As String
        Dim ffin As IO.StreamReader
        Try
            ' With ReadDefault set, FileName is treated as a plain name in the program's startup
            ' folder and given the .DFT extension.
            If ReadDefault Then FileName = Fileinfo.ChangeFileExtension(Application.StartupPath + "\" + FileName, ".DFT")
            ' If the chosen file is missing, userdefault.DFT is tried first and then
            ' slabdefault.dft. Both names are relative, so they are looked up in the process's
            ' current directory and not in the startup folder.
            If Not IO.File.Exists(FileName) Then
                If IO.File.Exists("userdefault.DFT") Then
                    Try
                        ffin = New IO.StreamReader("userdefault.DFT")
                        'read all the line until end of file
                        Do
                            i = i + 1
                            ' At the end of the file ReadLine returns Nothing, and Trim of Nothing
                            ' gives an empty string. The extra pass therefore stores "" in the
                            ' next setting, which already held "".
                            strBuf = ffin.ReadLine
                            Select Case i
                                Case 1
                                    strSpcMin = Trim(strBuf)
                                Case 2
                                    strSpcMax = Trim(strBuf)
                                Case 3
                                    strCover = Trim(strBuf)
                                Case 4
                                    strDensity = Trim(strBuf)
                                Case 5
                                    strfcu = Trim(strBuf)
                                Case 6
                                    strLFDL = Trim(strBuf)
                                Case 7
                                    strLFIL = Trim(strBuf)
                                Case 8
                                    strRAsmin = Trim(strBuf)
                                Case 9
                                    strRAsmax = Trim(strBuf)
                                Case 10
                                    strRfy = Trim(strBuf)
                                Case 11
                                    strYAsmin = Trim(strBuf)
                                Case 12
                                    strYAsmax = Trim(strBuf)
                                Case 13
                                    strYfy = Trim(strBuf)
                                Case 14
                                    strBRCAsmin = Trim(strBuf)
                                Case 15
                                    strBRCAsmax = Trim(strBuf)
                                Case 16
                                    strBRCfy = Trim(strBuf)
                            End Select
                        Loop Until strBuf Is Nothing
                        ffin.Close()
                    Catch ex As Exception
                        calc.ProgramError(ex.Message, "ReadUserSetting")
                        MsgBox("Error: " + ex.Message + " - " + ex.Message, , "ReadUserSetting")
                    End Try
                    ' These assignments run even after the inner Catch, so a read that fails
                    ' partway still shows the values read before the error, with empty boxes for
                    ' the rest.
                    ModSlab.FormDefault.txtSpcMin.Text = strSpcMin
                    ModSlab.FormDefault.txtSpcMax.Text = strSpcMax
                    ModSlab.FormDefault.txtCover.Text = strCover
                    ModSlab.FormDefault.txtDensity.Text = strDensity
                    ModSlab.FormDefault.txtfcu.Text = strfcu
                    ModSlab.FormDefault.txtLFDL.Text = strLFDL
                    ModSlab.FormDefault.txtLFIL.Text = strLFIL
                    ModSlab.FormDefault.txtRAsmin.Text = strRAsmin
                    ModSlab.FormDefault.txtRAsmax.Text = strRAsmax
                    ModSlab.FormDefault.txtRfy.Text = strRfy
                    ModSlab.FormDefault.txtYAsmin.Text = strYAsmin
                    ModSlab.FormDefault.txtYAsmax.Text = strYAsmax
                    ModSlab.FormDefault.txtYfy.Text = strYfy
                    ModSlab.FormDefault.txtBRCAsmin.Text = strBRCAsmin
                    ModSlab.FormDefault.txtBRCAsmax.Text = strBRCAsmax
                    ModSlab.FormDefault.txtBRCfy.Text = strBRCfy
                    ' Only concrete grade and the two load factors go into M here. The other
                    ' thirteen settings exist only as text in FormDefault.
                    M.fcu = calc.NCByte(strfcu)
                    M.LFDL = calc.NCSng(strLFDL)
                    M.LFIL = calc.NCSng(strLFIL)
                    ' Returning here means slabdefault.dft is read only when userdefault.DFT does
                    ' not exist. If neither fallback file exists, nothing on the form or in M
                    ' changes.
                    Exit Sub
                End If
                If IO.File.Exists("slabdefault.dft") Then
                    Try
                        ffin = New IO.StreamReader("slabdefault.dft")
                        Do
                            i = i + 1
                            strBuf = ffin.ReadLine
                            Select Case i
                                Case 1
                                    strSpcMin = Trim(strBuf)
                                Case 2
                                    strSpcMax = Trim(strBuf)
                                Case 3
                                    strCover = Trim(strBuf)
                                Case 4
                                    strDensity = Trim(strBuf)
                                Case 5
                                    strfcu = Trim(strBuf)
                                Case 6
                                    strLFDL = Trim(strBuf)
                                Case 7
                                    strLFIL = Trim(strBuf)
                                Case 8
                                    strRAsmin = Trim(strBuf)
                                Case 9
                                    strRAsmax = Trim(strBuf)
                                Case 10
                                    strRfy = Trim(strBuf)
                                Case 11
                                    strYAsmin = Trim(strBuf)
                                Case 12
                                    strYAsmax = Trim(strBuf)
                                Case 13
                                    strYfy = Trim(strBuf)
                                Case 14
                                    strBRCAsmin = Trim(strBuf)
                                Case 15
                                    strBRCAsmax = Trim(strBuf)
                                Case 16
                                    strBRCfy = Trim(strBuf)
                            End Select
                        Loop Until strBuf Is Nothing
                        ffin.Close()
                    Catch ex As Exception
                        calc.ProgramError(ex.Message, "ReadUserSetting")
                        MsgBox("Error: " + ex.Message + " - " + ex.Message, , "ReadUserSetting")
                    End Try
                    ModSlab.FormDefault.txtSpcMin.Text = strSpcMin
                    ModSlab.FormDefault.txtSpcMax.Text = strSpcMax
                    ModSlab.FormDefault.txtCover.Text = strCover
                    ModSlab.FormDefault.txtDensity.Text = strDensity
                    ModSlab.FormDefault.txtfcu.Text = strfcu
                    ModSlab.FormDefault.txtLFDL.Text = strLFDL
                    ModSlab.FormDefault.txtLFIL.Text = strLFIL
                    ModSlab.FormDefault.txtRAsmin.Text = strRAsmin
                    ModSlab.FormDefault.txtRAsmax.Text = strRAsmax
                    ModSlab.FormDefault.txtRfy.Text = strRfy
                    ModSlab.FormDefault.txtYAsmin.Text = strYAsmin
                    ModSlab.FormDefault.txtYAsmax.Text = strYAsmax
                    ModSlab.FormDefault.txtYfy.Text = strYfy
                    ModSlab.FormDefault.txtBRCAsmin.Text = strBRCAsmin
                    ModSlab.FormDefault.txtBRCAsmax.Text = strBRCAsmax
                    ModSlab.FormDefault.txtBRCfy.Text = strBRCfy
                    M.fcu = calc.NCByte(strfcu)
                    M.LFDL = calc.NCSng(strLFDL)
                    M.LFIL = calc.NCSng(strLFIL)
                    Exit Sub
                End If
            Else
                Try
                    ' For an existing file, such as a slab file, the settings are read from the
                    ' file with the same name and a .DFT extension. If that file does not exist,
                    ' the lower-case ".dft" spelling is tried.
                    FileName = Fileinfo.ChangeFileExtension(FileName, ".DFT")
                    If IO.File.Exists(FileName) Then
                        ffin = New IO.StreamReader(FileName)
                        Do
                            i = i + 1
                            strBuf = ffin.ReadLine
                            Select Case i
                                Case 1
                                    strSpcMin = Trim(strBuf)
                                Case 2
                                    strSpcMax = Trim(strBuf)
                                Case 3
                                    strCover = Trim(strBuf)
                                Case 4
                                    strDensity = Trim(strBuf)
                                Case 5
                                    strfcu = Trim(strBuf)
                                Case 6
                                    strLFDL = Trim(strBuf)
                                Case 7
                                    strLFIL = Trim(strBuf)
                                Case 8
                                    strRAsmin = Trim(strBuf)
                                Case 9
                                    strRAsmax = Trim(strBuf)
                                Case 10
                                    strRfy = Trim(strBuf)
                                Case 11
                                    strYAsmin = Trim(strBuf)
                                Case 12
                                    strYAsmax = Trim(strBuf)
                                Case 13
                                    strYfy = Trim(strBuf)
                                Case 14
                                    strBRCAsmin = Trim(strBuf)
                                Case 15
                                    strBRCAsmax = Trim(strBuf)
                                Case 16
                                    strBRCfy = Trim(strBuf)
                            End Select
                        Loop Until strBuf Is Nothing
                        ffin.Close()
                    Else
                        FileName = Fileinfo.ChangeFileExtension(FileName, ".dft")
                        If IO.File.Exists(FileName) = True Then
                            ffin = New IO.StreamReader(FileName)
                            Do
                                i = i + 1
                                strBuf = ffin.ReadLine
                                Select Case i
                                    Case 1
                                        strSpcMin = Trim(strBuf)
                                    Case 2
                                        strSpcMax = Trim(strBuf)
                                    Case 3
                                        strCover = Trim(strBuf)
                                    Case 4
                                        strDensity = Trim(strBuf)
                                    Case 5
                                        strfcu = Trim(strBuf)
                                    Case 6
                                        strLFDL = Trim(strBuf)
                                    Case 7
                                        strLFIL = Trim(strBuf)
                                    Case 8
                                        strRAsmin = Trim(strBuf)
                                    Case 9
                                        strRAsmax = Trim(strBuf)
                                    Case 10
                                        strRfy = Trim(strBuf)
                                    Case 11
                                        strYAsmin = Trim(strBuf)
                                    Case 12
                                        strYAsmax = Trim(strBuf)
                                    Case 13
                                        strYfy = Trim(strBuf)
                                    Case 14
                                        strBRCAsmin = Trim(strBuf)
                                    Case 15
                                        strBRCAsmax = Trim(strBuf)
                                    Case 16
                                        strBRCfy = Trim(strBuf)
                                End Select
                            Loop Until strBuf Is Nothing
                            ffin.Close()
                        End If
                    End If
                Catch ex As Exception
                    calc.ProgramError(ex.Message, "ReadUserSetting")
                    MsgBox("Error: " + ex.Message + " - " + ex.Message, , "ReadUserSetting")
                End Try
                ' Unlike the fallback branches, this block runs even when neither .DFT spelling
                ' was found. In that case the boxes are cleared and the three M values are
                ' converted from empty strings.
                ModSlab.FormDefault.txtSpcMin.Text = strSpcMin
                ModSlab.FormDefault.txtSpcMax.Text = strSpcMax
                ModSlab.FormDefault.txtCover.Text = strCover
                ModSlab.FormDefault.txtDensity.Text = strDensity
                ModSlab.FormDefault.txtfcu.Text = strfcu
                ModSlab.FormDefault.txtLFDL.Text = strLFDL
                ModSlab.FormDefault.txtLFIL.Text = strLFIL
                ModSlab.FormDefault.txtRAsmin.Text = strRAsmin
                ModSlab.FormDefault.txtRAsmax.Text = strRAsmax
                ModSlab.FormDefault.txtRfy.Text = strRfy
                ModSlab.FormDefault.txtYAsmin.Text = strYAsmin
                ModSlab.FormDefault.txtYAsmax.Text = strYAsmax
                ModSlab.FormDefault.txtYfy.Text = strYfy
                ModSlab.FormDefault.txtBRCAsmin.Text = strBRCAsmin
                ModSlab.FormDefault.txtBRCAsmax.Text = strBRCAsmax
                ModSlab.FormDefault.txtBRCfy.Text = strBRCfy
                M.fcu = calc.NCByte(strfcu)
                M.LFDL = calc.NCSng(strLFDL)
                M.LFIL = calc.NCSng(strLFIL)
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "ReadUserSetting")
            MsgBox("Error: " + ex.Message + " - " + ex.Message, , "ReadUserSetting")
        End Try
    End Sub
    ''' <summary>
    ''' Shows the default settings form as a modal dialog, so the main form waits until it is
    ''' closed. An error while opening it is logged and shown instead of being thrown.
    ''' </summary>
    Private Sub tbDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDefault.Click
        Try
            ModSlab.FormDefault.ShowDialog()
        Catch ex As Exception
            calc.ProgramError(ex.Message, "mnuDataDefault_Click")
            MsgBox("Error: " + ex.Message, , "mnuDataDefault_Click")
        End Try
    End Sub
    ''' <summary>
    ''' The File Exit menu item and the Exit toolbar button share this handler, so both ask for
    ''' confirmation before closing.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tbExit.Click
        LoadExit()
    End Sub
    ''' <summary>
    ''' Closes the main form only when the user answers Yes, which is the default button, so
    ''' pressing Enter confirms. Answering No leaves the application running with nothing changed.
    ''' </summary>
    Private Sub LoadExit()
        Dim myOK As DialogResult
        myOK = MessageBox.Show("Exit application?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        If myOK = System.Windows.Forms.DialogResult.Yes Then Me.Close()
    End Sub
    ''' <summary>
    ''' Sets portrait orientation before each preview and opens the preview dialog maximized on
    ''' PrintDoc. Because the setting is stored in PrintDoc's DefaultPageSettings, it also applies
    ''' to later prints.
    ''' </summary>
    Private Sub mnuFilePrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrintPreview.Click
        PrintDoc.DefaultPageSettings.Landscape = False
        PrintPreDia.WindowState = FormWindowState.Maximized
        PrintPreDia.Document = PrintDoc
        PrintPreDia.ShowDialog()
    End Sub
    ''' <summary>
    ''' Sends PrintDoc straight to the printer with its current page settings, without showing a
    ''' printer dialog. The Print menu item and the Print toolbar button both run it.
    ''' </summary>
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tbPrint.Click
        PrintDoc.Print()
    End Sub
End Class
