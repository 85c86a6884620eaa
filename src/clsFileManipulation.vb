' Helpers that split a mark string from a ComboBox into type, number and group, and that cut file
' paths into their extension, base name, folder or bare name. The mark parsing leans on the calc
' instance for field splitting and locating the number, and the error handlers of GetGroupInfo and
' the three extension methods report through it before showing a message box. The extension
' methods all scan from the right for the last dot; FileNameOnly, NoRoot and GetFilePath work on
' separators or lengths instead and have no error handler.
Option Explicit On

Friend Class clsFileManipulation
    ''' <summary>
    ''' One clsOperation instance shared by every method here, for parsing helpers and error
    ''' reporting.
    ''' </summary>
    Dim calc As clsOperation = New clsOperation

    Public Sub GetGroupInfo(ByVal strMarkData As String, _
                              ByRef strMarkType As String, _
                              ByRef strMarkNo As String, ByRef strMarkGroup As String)
        'Parse Data Created From ComboBox into Type, Number, and Group
        On Error GoTo ProcError

        Dim i As Short = 0

        ' The first space-separated field holds the type with the number joined on; the position
        ' found next splits them, e.g. a position of 2 in "AB12" gives number "12" and type "AB".
        strMarkType = Trim(calc.Field(strMarkData, " ", 1))
        i = calc.GetMarkNoPositionFromRight(strMarkType)
        ' The number must be cut before the next line shortens strMarkType, or it would be read
        ' from the already trimmed type.
        strMarkNo = Mid(strMarkType, i + 1, Len(strMarkType))
        strMarkType = Mid(strMarkType, 1, i)
        strMarkGroup = Trim(calc.Field(strMarkData, " ", 2))
        Exit Sub

ProcError:
        calc.ProgramError(Err.Description, "GetGroupInfo")
        MsgBox("Error: " & Err.Number & " - " & Err.Description, , "GetGroupInfo")
    End Sub

    Public Function Extension(ByVal strFileName As String) As String
        'Return the extension of an entered file path and name
        On Error GoTo ProcError

        Extension = Nothing
        Dim i As Integer, strChar As String
        ' Walking backwards makes the last dot win, so "a.b.txt" gives "txt"; with no dot the
        ' result stays Nothing.
        For i = Len(strFileName) To 1 Step -1
            strChar = Mid(strFileName, i, 1)
            If strChar = "." Then
                Extension = Mid(strFileName, i + 1)
                Exit Function
            End If
        Next i
        Exit Function

ProcError:
        calc.ProgramError(Err.Description, "Extension")
        MsgBox("Error: " & Err.Number & " - " & Err.Description, , "Extension")
    End Function

    Public Function GetFileNameWithOutExtension(ByVal strFileName As String) As String
        'Return the filename without the extension
        On Error GoTo ProcError

        GetFileNameWithOutExtension = Nothing
        Dim i As Integer, strChar As String
        For i = Len(strFileName) To 1 Step -1
            strChar = Mid(strFileName, i, 1)
            If strChar = "." Then
                ' "report.txt" gives "report"; with no dot the loop ends and the whole name is
                ' returned below.
                GetFileNameWithOutExtension = Mid(strFileName, 1, i - 1)
                Exit Function
            End If
        Next i
        GetFileNameWithOutExtension = strFileName
        Exit Function

ProcError:
        calc.ProgramError(Err.Description, "GetFileNameWithOutExtension")
        MsgBox("Error: " & Err.Number & " - " & Err.Description, , "GetFileNameWithOutExtension")
    End Function

    Public Function ChangeFileExtension(ByVal strFileName As String, _
                                        ByRef NewExtension As String) As String
        'Change the extension entered in the filepath to new extension entered
        On Error GoTo ProcError

        Dim i As Integer, strChar As String
        ChangeFileExtension = Nothing
        Dim ExtensionFound As Boolean

        ExtensionFound = False
        For i = Len(strFileName) To 1 Step -1
            strChar = Mid(strFileName, i, 1)
            If strChar = "." Then
                ExtensionFound = True
                Exit For
            End If
        Next i

        '   Replace Extension in FileName or Append the Extension
        If ExtensionFound Then
            ' The dot at i is dropped, so NewExtension must carry its own dot: "a.txt" with ".csv"
            ' gives "a.csv", and "a" with no dot becomes "a.csv".
            strFileName = Mid(strFileName, 1, i - 1) & NewExtension
        Else
            strFileName = strFileName & NewExtension
        End If
        ChangeFileExtension = strFileName
        Exit Function
ProcError:
        calc.ProgramError(Err.Description, "ChangeFileExtension")
        MsgBox("Error: " & Err.Number & " - " & Err.Description, , "ChangeFileExtension")
    End Function

    Public Function FileNameOnly(ByRef strPathName As String) As String
        'Parse PathName into FileName
        Dim Result As String, Pos As Integer
        Result = strPathName
        ' Each pass drops everything through the first backslash: "C:\x\y.txt" becomes "x\y.txt",
        ' then "y.txt".
        Do
            Pos = InStr(Result, "\")
            If Pos = 0 Then Exit Do
            Result = Right(Result, Len(Result) - Pos)
        Loop
        FileNameOnly = Result
    End Function

    Public Function NoRoot(ByRef FTPFile As String) As String

        Dim hold As String
        Dim Temp As String, Part As String, Count As Integer

        hold = ""
        NoRoot = FTPFile
        Count = Len(FTPFile)
        If FTPFile = "" Then
            Exit Function
        End If
        ' Scans from the end for a backslash or colon and keeps what follows it; setting Count to
        ' 0 ends the loop, so "C:file.txt" gives "file.txt".
        Do
            Temp = Mid(FTPFile, Count, 1)
            Select Case Temp
                Case ""
                    hold = FTPFile
                    Exit Do
                Case "\", ":"
                    Part = Mid(FTPFile, Count + 1, Len(FTPFile))
                    hold = Part
                    Count = 0
            End Select
            Count = Count - 1
        Loop While Count > 0
        NoRoot = hold
        ' With no separator, or one at the very end, hold is empty and the input is returned
        ' unchanged.
        If hold = "" Then NoRoot = FTPFile
    End Function

    Public Function GetFilePath(ByRef strFileName As String, ByRef strFileNameAndPath As String) As String
        'Extract the Path Without the Filename
        '   strFileName = Filename Without Path, used to detemine path length
        '   strFileNameAndPath = File Name With Path

        Dim FilePath As String

        ' Assumes strFileName is the tail of the full path: "C:\d\f.txt" and "f.txt" give "C:\d\",
        ' keeping the trailing backslash.
        FilePath = Mid(strFileNameAndPath, 1, Len(strFileNameAndPath) - Len(strFileName))
        GetFilePath = FilePath
    End Function

End Class
