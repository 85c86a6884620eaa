' Collects general helpers for a Windows Forms program: keystroke filters for numeric text boxes,
' text-to-number conversion, rounding, degree trigonometry, and many routines that treat a string
' as a list of fields split by one separator character. Nearly all of the list routines count
' fields with CountWords and then fetch each one by its 1-based number with Field, so empty fields
' and long separators behave as those two methods decide. Arrays used by the Add..., Convert...
' and Return... methods keep a spare top slot: used entries run from 0 to UBound - 1, and slot 0
' holding "", 0 or -1 marks an array as unused. Each method catches its own exceptions, writes
' them through ProgramError to Error.txt and shows a message box. A function whose catch sets no
' value then returns its type's default.
Imports System.IO
Imports System.Math

Friend Class clsOperation
    ''' <summary>
    ''' Inside this class PI names this constant instead of System.Math.PI, so ArcTangenInDegree,
    ''' ConvertRadient, DSin and Dcos all convert with 3.142857. For example, DSin(90) takes the
    ''' sine of 1.5714285.
    ''' </summary>
    Private Const PI As Single = 3.142857

    ''' <summary>
    ''' Selects the whole content of the box by placing the selection start at 0 and extending it
    ''' over Len(Text) characters. Keyboard focus is not moved here.
    ''' </summary>
    Public Sub FocusMe(ByRef ctlname As TextBox)

        Try

            With ctlname
                .SelectionStart = 0
                .SelectionLength = Len(ctlname.Text)
            End With

        Catch ex As Exception
            ProgramError(ex.Message, "FocusMe")
            MsgBox("Error: " & ex.Message, , "FocusMe")
        End Try

    End Sub

    ''' <summary>
    ''' Returns 0 for any text that IsNumeric rejects, including empty text. Numeric text goes
    ''' through Short, so a fraction is rounded to a whole number. A value outside the Short range
    ''' raises OverflowException, which is logged and shown before the function returns its default
    ''' of 0.
    ''' </summary>
    Public Function NCInt(ByVal intValue As String) As Integer

        Try

            If IsNumeric(intValue) Then
                NCInt = CType(intValue, Short)
            Else
                NCInt = 0
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "NCInt")
            MsgBox("Error: " & ex.Message, , "NCInt")
        End Try

    End Function

    ''' <summary>
    ''' Works the same way as NCInt but converts through Byte. "255" gives 255, while "256" or "-1"
    ''' pass IsNumeric, fail the conversion and end in the catch with a result of 0.
    ''' </summary>
    Public Function NCByte(ByVal btValue As String) As Byte

        Try

            If IsNumeric(btValue) Then
                NCByte = CType(btValue, Byte)
            Else
                NCByte = 0
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "NCByte")
            MsgBox("Error: " & ex.Message, , "NCByte")
        End Try

    End Function

    ''' <summary>
    ''' Converts numeric text to Single and gives 0 for anything IsNumeric rejects. CheckIsInteger
    ''' also passes Single values here, and they are turned into text on the way in.
    ''' </summary>
    Public Function NCSng(ByVal sngValue As String) As Single

        Try

            If IsNumeric(sngValue) Then
                NCSng = CType(sngValue, Single)
            Else
                NCSng = 0
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "NCSng")
            MsgBox("Error: " & ex.Message, , "NCSng")
        End Try

    End Function

    ''' <summary>
    ''' Clears the keystroke when target already holds a point and the key is 46, the decimal code
    ''' that the comment below refers to.
    ''' </summary>
    Public Sub DecCheck(ByRef target As String, ByRef keystroke As Integer)

        Try

            ' InStr returns an Integer position and the comparison returns a Boolean, so And works
            ' bitwise here. True becomes -1, so a non-zero position survives, and False becomes 0.
            ' For target "1.5" and keystroke 46 the test is 2 And -1 = 2, which counts as true.
            If InStr(target, ".") And keystroke = 46 Then
                'don't allow two decimals
                keystroke = 0
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "DecCheck")
            MsgBox("Error: " & ex.Message, , "DecCheck")
        End Try

    End Sub

    ''' <summary>
    ''' Filters one keystroke in place. 45, the minus sign, is returned unchanged at once. Any other
    ''' code outside 48 to 57 that is not 46 or 8 is replaced by 0.
    ''' </summary>
    Public Sub NumCheck(ByRef keystroke As Integer)

        Try

            If keystroke = 45 Then Exit Sub

            If (keystroke < 48 Or keystroke > 57) And keystroke <> 46 And keystroke <> 8 Then
                keystroke = 0
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "NumCheck")
            MsgBox("Error: " & ex.Message, , "NumCheck")
        End Try

    End Sub

    ''' <summary>
    ''' Like NumCheck, except that 45 and 46, the minus and decimal codes, are set to 0 before the
    ''' range test. Only codes 48 to 57 and 8 come back unchanged.
    ''' </summary>
    Public Sub PositiveIntegerNumCheck(ByRef keystroke As Integer)

        Try

            If keystroke = 45 Or keystroke = 46 Then
                keystroke = 0
                Exit Sub
            End If

            If (keystroke < 48 Or keystroke > 57) And keystroke <> 46 And keystroke <> 8 Then
                keystroke = 0
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "PositiveIntegerNumCheck")
            MsgBox("Error: " & ex.Message, , "PositiveIntegerNumCheck")
        End Try

    End Sub

    ''' <summary>
    ''' Like NumCheck, but the minus code is refused. 46 still passes here; DecCheck is the method
    ''' that refuses a second point.
    ''' </summary>
    Public Sub PositiveFloatNumCheck(ByRef keystroke As Integer)

        Try

            'do not allow the user to enter minus "-" sign.
            If keystroke = 45 Then
                keystroke = 0
                Exit Sub
            End If

            If (keystroke < 48 Or keystroke > 57) And keystroke <> 46 And keystroke <> 8 Then
                keystroke = 0
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "PositiveFloatNumCheck")
            MsgBox("Error: " & ex.Message, , "PositiveFloatNumCheck")
        End Try

    End Sub

    ''' <summary>
    ''' Writes "routine: message" to Error.txt in the program's start-up folder. The StreamWriter is
    ''' created without an append flag, so each call replaces the file and it holds only the latest
    ''' entry. The writer is opened before the Try, so a failure to open it escapes to whoever
    ''' called ProgramError.
    ''' </summary>
    Public Sub ProgramError(ByRef strErrorExplain As String, ByRef strSubRoutineName As String)

        Dim fs As StreamWriter = New StreamWriter("" & System.Windows.Forms.Application.StartupPath & "\Error.txt")

        Try
            fs.WriteLine(strSubRoutineName & ": " & strErrorExplain)
            fs.Close()

        Catch ex As Exception
            ' Closed first, so the call below can open the file again.
            fs.Dispose()
            ProgramError(ex.Message, "ProgramError")
            MsgBox("Error: " & ex.Message, , "ProgramError")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the larger of two Integers. On a tie the second argument is returned, which has the
    ''' same value as the first.
    ''' </summary>
    Public Function MaxNo(ByVal No1 As Integer, ByVal No2 As Integer) As Integer

        Dim NoMax As Integer

        Try

            If No1 > No2 Then
                NoMax = No1
            Else
                NoMax = No2
            End If

            MaxNo = NoMax

        Catch ex As Exception
            ProgramError(ex.Message, "MaxNo")
            MsgBox("Error: " & ex.Message, , "MaxNo")
        End Try

    End Function

    ''' <summary>
    ''' Uses the same test as MaxNo for Single values. Both arguments are ByRef, but neither is
    ''' changed.
    ''' </summary>
    Public Function MaxNoSingle(ByRef sngNo1 As Single, ByRef sngNo2 As Single) As Single

        Try

            If sngNo1 > sngNo2 Then
                MaxNoSingle = sngNo1
            Else
                MaxNoSingle = sngNo2
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "MaxNoSingle")
            MsgBox("Error: " & ex.Message, , "MaxNoSingle")
        End Try

    End Function

    ''' <summary>
    ''' Double version of MaxNoSingle; on a tie dblNo2 is returned.
    ''' </summary>
    Public Function MaxNoDouble(ByRef dblNo1 As Double, ByRef dblNo2 As Double) As Double

        Try

            If dblNo1 > dblNo2 Then
                MaxNoDouble = dblNo1
            Else
                MaxNoDouble = dblNo2
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "MaxNoDouble")
            MsgBox("Error: " & ex.Message, , "MaxNoDouble")
        End Try

    End Function

    ''' <summary>
    ''' Returns the smaller Single; on a tie sngNo2 is returned.
    ''' </summary>
    Public Function MinNoSingle(ByRef sngNo1 As Single, ByRef sngNo2 As Single) As Single

        Try

            If sngNo1 < sngNo2 Then
                MinNoSingle = sngNo1
            Else
                MinNoSingle = sngNo2
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "MinNoSingle")
            MsgBox("Error: " & ex.Message, , "MinNoSingle")
        End Try

    End Function

    ''' <summary>
    ''' Keeps a running minimum: NoMin is lowered to No only when No is smaller. Calling it for each
    ''' value of a list, with NoMin starting at the first value, leaves the list's minimum in NoMin.
    ''' </summary>
    Public Sub MinNo(ByRef No As Single, ByRef NoMin As Single)

        Try

            If No < NoMin Then
                NoMin = No
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "MinNo")
            MsgBox("Error: " & ex.Message, , "MinNo")
        End Try

    End Sub

    ''' <summary>
    ''' Orders two Singles in place so that sngNo1 &lt;= sngNo2 afterwards. For 5 and 2 the
    ''' temporary holds 5, giving sngNo1 = 2 and sngNo2 = 5. Equal values are left alone.
    ''' </summary>
    Public Sub SortTwoNoMinToMax(ByRef sngNo1 As Single, ByRef sngNo2 As Single)

        Try

            Dim sngNo As Single

            If sngNo1 > sngNo2 Then
                sngNo = sngNo1
                sngNo1 = sngNo2
                sngNo2 = sngNo
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "SortTwoNoMinToMax")
            MsgBox("Error: " & ex.Message, , "SortTwoNoMinToMax")
        End Try

    End Sub

    ''' <summary>
    ''' Strips spaces at both ends, then rebuilds the text one character at a time. A run of spaces
    ''' only sets blnFlag, and a single space is written just before the next non-space character,
    ''' so runs collapse to one space and no trailing space can appear. For "  a   b " the result is
    ''' "a b". Only the space character counts, so tabs are kept.
    ''' </summary>
    Public Function TrimExtraSpace(ByVal valu As String) As String

        '========================================================================
        ' PROCEDURE:        TrimExtraSpace
        '
        ' DESCRIPTION:    Storing less than 256 characters per variable is
        '                    very easy with VB. However keeping the sizes down
        '                    can be a bit messy. Given a string this function
        '                    will reduce multiple spaces that occur in the
        '                    valu into a single space.
        '
        ' ARGUMENTS:        valu        Input string
        '
        ' RETURNS:            String
        '
        '                    ALWAYS returns a string, even in the event of error
        '========================================================================

        Dim strChar As String
        Dim intPos As Integer
        Dim blnFlag As Boolean
        Dim strAns As String

        Try

            strAns = ""
            blnFlag = False
            valu = RTrim(LTrim(valu))
            For intPos = 1 To Len(valu)

                strChar = Mid(valu, intPos, 1)

                If strChar <> " " Then

                    ' Is this a non blank character and space flag is set? If so, append a single
                    ' space before appending the current character and clear the space flag.

                    If blnFlag Then
                        strAns = strAns & " "
                        blnFlag = False
                    End If

                    strAns = strAns & strChar
                Else
                    blnFlag = True
                End If

            Next intPos


            TrimExtraSpace = strAns

        Catch ex As Exception
            ProgramError(ex.Message, "TrimExtraSpace")
            MsgBox("Error: " & ex.Message, , "TrimExtraSpace")
            TrimExtraSpace = ""
        End Try


    End Function

    Public Function Field(ByVal strg As String, ByVal sep As String, ByVal cnt As Integer) As String

        '========================================================================
        ' PROCEDURE:        Field()
        '
        ' DESCRIPTION:    Extract a substring from a string. The substring is
        '                    composed of the characters that lie before (and
        '                    excluding) a specified number of separators. Zero
        '                    separators is a special case and results in the
        '                    extraction of the first full substring.
        '
        ' ARGUMENTS:        strg        Input string
        '                    sep            Separator character
        '                    cnt            Count of separators
        '
        ' RETURNS:            String
        '
        '                    ALWAYS returns a string, even in the event of error
        '                    If subroutine fails, returns null string
        '========================================================================

        Dim strAns As String
        Dim intLen As Integer
        Dim intCnt As Integer
        Dim intBgn As Integer = 0
        Dim intEnd As Integer

        Try

            strAns = ""

            ' Embed string inside separator characters & determine length
            strg = sep & strg & sep

            ' Only a one-character sep with a cnt of at least 1 is searched. A cnt of 0 or less,
            ' or a longer sep, leaves strAns empty, and "" is returned. A cnt larger than the
            ' number of fields also gives "", because the separator that would close that field
            ' never comes.
            If cnt >= 1 And Len(sep) = 1 Then

                intLen = Len(strg)

                ' Wrapping strg in sep at both ends puts every field, the first and last included,
                ' between two separators. cnt is counted down at each separator: when it is 1, the
                ' next character begins the field, and the following separator, with cnt now 0,
                ' ends it. For "a,b,c" with cnt 2 the padded text is ",a,b,c,", the field starts
                ' and ends at position 4, and "b" is returned.
                For intCnt = 1 To intLen
                    'find the correct substring
                    If Mid(strg, intCnt, 1) = sep Then

                        If cnt = 1 Then
                            ' First character in substring
                            intBgn = intCnt + 1
                        ElseIf cnt = 0 Then
                            ' Last character in substring and then exit
                            intEnd = intCnt - 1
                            ' intEnd - intBgn + 1 is the field length. An empty field, such as the
                            ' middle one in "a,,b", gives Mid a length of 0 and returns "".
                            strAns = Mid(strg, intBgn, intEnd - intBgn + 1)
                            Field = strAns
                            Exit Function
                        End If

                        cnt = cnt - 1

                    End If
                Next intCnt
            End If

            Field = strAns

        Catch ex As Exception
            ProgramError(ex.Message, "Field")
            MsgBox("Error: " & ex.Message, , "Field")
            Field = ""
        End Try

    End Function

    ''' <summary>
    ''' Removes every occurrence of a one-character Char_Renamed from strText. strText is ByRef, so
    ''' the caller's variable is rewritten too. After a removal the counter steps back one, so the
    ''' character that slid into the current position is checked next; "a--b" with "-" gives "ab".
    ''' The loop limit is fixed at the starting length, and positions past the shortened text give
    ''' "" from Mid, which never equals a non-empty Char_Renamed.
    ''' </summary>
    Public Function TrimCharacter(ByVal Char_Renamed As String, ByRef strText As String) As String

        Dim strNext As String
        Dim intCounter As Integer

        Try

            For intCounter = 1 To Len(strText)

                strNext = Mid(strText, intCounter, 1)
                If strNext = Char_Renamed Then

                    strText = Mid(strText, 1, intCounter - 1) & Mid(strText, intCounter + 1, Len(strText))
                    intCounter = intCounter - 1

                End If

            Next

            TrimCharacter = strText

        Catch ex As Exception
            ProgramError(ex.Message, "TrimCharacter")
            MsgBox("Error: " & ex.Message, , "TrimCharacter")
            TrimCharacter = ""
        End Try

    End Function

    '----------------------------------------------------------------
    Public Function ArcTangenInDegree(ByRef sngX1 As Single, ByRef sngY1 As Single, ByRef sngX2 As Single, ByRef sngY2 As Single) As Single
        '----------------------------------------------------------------
        Try

            ' Gives the slope angle, in degrees from -90 to 90, of the line from (sngX1, sngY1) to
            ' (sngX2, sngY2). When the x difference rounds to 0 at two decimals, for example
            ' 0.004, 90 is returned and the division is never reached. For (0,0) to (1,1), Atan(1)
            ' = 0.785398 divided by the class PI and multiplied by 180 gives about 44.98.
            If Round(sngX2 - sngX1, 2) = 0 Then
                ArcTangenInDegree = 90
            Else
                ArcTangenInDegree = Atan((sngY2 - sngY1) / (sngX2 - sngX1)) / PI * 180
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "ArcTangenInDegree")
            MsgBox("Error: " & ex.Message, , "ArcTangenInDegree")
        End Try

    End Function

    ''' <summary>
    ''' Returns True for even numbers. intNo / 2 is exact for an even value, so subtracting its
    ''' rounded value leaves 0. For 7, 7 / 2 = 3.5 leaves a non-zero remainder whichever way Round
    ''' goes. ReturnGroupNo uses this test to require an even word count.
    ''' </summary>
    Public Function GandaanDua(ByVal intNo As Integer) As Boolean

        Dim mDalam As Single

        Try

            mDalam = intNo / 2
            If mDalam - Round(mDalam, 0) = 0 Then
                GandaanDua = True
            Else
                GandaanDua = False
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "GandaanDua")
            MsgBox("Error: " & ex.Message, , "GandaanDua")
        End Try

    End Function

    '----------------------------------------------------------------
    Public Function CountWords(ByVal strText As String, ByRef strSpace As String) As Integer
        '----------------------------------------------------------------
        Dim intNo As Integer
        Dim intCount As Integer
        Dim m_StrData As String

        Try
            ' Counts fields rather than words. Empty text gives 0; otherwise the result is one
            ' more than the number of single characters equal to strSpace. "a,b,,c" with "," gives
            ' 4, counting the empty field. A strSpace longer than one character never equals a
            ' single character, so any non-empty text then gives 1.
            If strText <> "" Then
                intCount = 1
            Else
                CountWords = 0
                Exit Function
            End If

            For intNo = 1 To Len(strText)
                m_StrData = Mid(strText, intNo, 1)
                If m_StrData = strSpace Then intCount = intCount + 1
            Next intNo

            CountWords = intCount

        Catch ex As Exception
            ProgramError(ex.Message, "CountWords")
            MsgBox("Error: " & ex.Message, , "CountWords")
        End Try

    End Function

    '----------------------------------------------------------------
    Public Function CheckIsInteger(ByVal sngNo As Single) As Boolean
        '----------------------------------------------------------------

        Try

            ' The difference between the value and its rounded value is a Single used directly as
            ' the If condition, so any non-zero difference counts as true. 2.5 gives 2.5 - 2 = 0.5
            ' and returns False; 3 gives 0 and returns True. NCSng takes text, so both Singles are
            ' turned into strings and parsed back before the subtraction.
            If NCSng(sngNo) - NCSng(Round(sngNo, 0)) Then
                CheckIsInteger = False
            Else
                CheckIsInteger = True
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "CheckIsInteger")
            MsgBox("Error: " & ex.Message, , "CheckIsInteger")
        End Try

    End Function

    '----------------------------------------------------------------
    Public Sub TrapError(ByVal strFileLine As String, ByRef intNoErrorTrap As Integer)
        '----------------------------------------------------------------
        Dim strProgError As String

        Try
            ' Shows the bad line, then increases the caller's error counter before building the
            ' log text, so the entry carries the new count. The entry is filed under the routine
            ' name "ReadData". ProgramError replaces Error.txt on each call, so only the most
            ' recent trapped line stays in the file.
            MsgBox("Error in read file line:" & strFileLine)
            intNoErrorTrap = intNoErrorTrap + 1

            strProgError = "Error no." & intNoErrorTrap & " Incorrect data in line:" & strFileLine
            ProgramError(strProgError, "ReadData")
        Catch ex As Exception
            ProgramError(ex.Message, "TrapError")
            MsgBox("Error: " & ex.Message, , "TrapError")
        End Try

    End Sub

    '------------------------------------------------------------------
    ' Convert the degree into radient
    '-------------------------------------------------------------------
    Public Function ConvertRadient(ByRef sngDegree As Single) As Single
        Try
            ' Multiplies by the class PI and divides by 180; 180 degrees gives 3.142857.
            ConvertRadient = (PI * sngDegree) / 180

        Catch ex As Exception
            ProgramError(ex.Message, "ConvertRadient")
            MsgBox("Error: " & ex.Message, , "ConvertRadient")
        End Try

    End Function

    '-------------------------------------------------------------------
    ' Find degree sin
    '-------------------------------------------------------------------
    Public Function DSin(ByVal sngDegree As Single) As Single
        Try
            ' Converts degrees to radians with the class PI before taking Sin; DSin(30) =
            ' Sin(0.5238095).
            DSin = Sin((sngDegree * PI) / 180)

        Catch ex As Exception
            ProgramError(ex.Message, "DSin")
            MsgBox("Error: " & ex.Message, , "DSin")
        End Try

    End Function

    '-------------------------------------------------------------------
    ' Find degree cos
    '-------------------------------------------------------------------
    Public Function Dcos(ByVal sngDegree As Single) As Single
        Try
            ' Uses the same conversion as DSin, then takes Cos; Dcos(60) = Cos(1.047619).
            Dcos = Cos((sngDegree * PI) / 180)

        Catch ex As Exception
            ProgramError(ex.Message, "Dcos")
            MsgBox("Error: " & ex.Message, , "Dcos")
        End Try

    End Function

    ''' <summary>
    ''' Uses the same halving test as GandaanDua but on a Single, so only whole even values give
    ''' True. 4 gives 2 - 2 = 0, while 3 leaves 1.5 - 2 and 2.5 leaves 1.25 - 1.
    ''' </summary>
    Public Function CheckGenap(ByVal i As Single) As Boolean

        Try
            If (i / 2) - Round((i / 2), 0) = 0 Then
                CheckGenap = True
            Else
                CheckGenap = False
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "CheckGenap")
            MsgBox("Error: " & ex.Message, , "CheckGenap")
        End Try

    End Function

    ''' <summary>
    ''' InStrRev finds the last point anywhere in the string, and Mid returns everything from that
    ''' point to the end, point included. "a.tar.gz" gives ".gz", and a name without a point gives
    ''' "".
    ''' </summary>
    Public Function GetFileExtension(ByVal strFileName As String) As String

        Dim intLastDotPos As Integer
        Dim strExt As String

        Try

            strExt = ""
            intLastDotPos = InStrRev(strFileName, ".")
            If intLastDotPos > 0 Then
                strExt = Mid(strFileName, intLastDotPos, Len(strFileName))
            End If

            GetFileExtension = strExt

        Catch ex As Exception
            ProgramError(ex.Message, "GetFileExtension")
            MsgBox("Error: " & ex.Message, , "GetFileExtension")
            GetFileExtension = ""
        End Try

    End Function

    '=============================================================
    ' Bubblesort Alogithm
    '=============================================================
    Public Sub BubbleSortIntegerNumbers(ByRef Data() As Integer)

        ' Sorts Data(LBound) to Data(UBound - 1) in place, in ascending order, by bubble sort.
        ' Each outer pass lowers i by one, and the inner loop swaps neighbours from the start up
        ' to index i, so the largest remaining value settles at i. Data(UBound) is never compared
        ' or moved, which matches the spare top slot. Equal neighbours are not swapped, so their
        ' order is kept. {3, 1, 2, 0} becomes {1, 2, 3, 0}.
        Dim i As Integer
        Dim j As Integer
        Dim strData As Integer

        Try
            'Sort array by bubblesorting the array
            For i = UBound(Data) - 1 To LBound(Data) Step -1
                For j = LBound(Data) + 1 To i

                    If Data(j - 1) <= Data(j) Then
                    Else
                        strData = Data(j - 1)
                        Data(j - 1) = Data(j)
                        Data(j) = strData
                    End If

                Next j
            Next i

        Catch ex As Exception
            ProgramError(ex.Message, "BubbleSortIntegerNumbers")
            MsgBox("Error: " & ex.Message, , "BubbleSortIntegerNumbers")
        End Try

    End Sub

    '=============================================================
    ' Bubblesort Alogithm
    '=============================================================
    Public Sub BubbleSortSingleNumbers(ByRef Data() As Single)

        ' Single version of BubbleSortIntegerNumbers, with the same passes and the same untouched
        ' top slot.
        Dim i As Integer
        Dim j As Integer
        Dim strData As Single

        Try
            'Sort array by bubblesorting the array
            For i = UBound(Data) - 1 To LBound(Data) Step -1
                For j = LBound(Data) + 1 To i

                    If Data(j - 1) <= Data(j) Then
                    Else
                        strData = Data(j - 1)
                        Data(j - 1) = Data(j)
                        Data(j) = strData
                    End If

                Next j
            Next i

        Catch ex As Exception
            ProgramError(ex.Message, "BubbleSortSingleNumbers")
            MsgBox("Error: " & ex.Message, , "BubbleSortSingleNumbers")
        End Try

    End Sub

    ''' <summary>
    ''' Scans from the last character backward and returns the 1-based position of the first
    ''' character that IsNumeric rejects. "ABC12" gives 3, and "12.5" gives 3 for the point. Text
    ''' made only of digits, and empty text, give 0.
    ''' </summary>
    Public Function GetPositionNoStartFromRight(ByRef strText As String) As Integer

        Dim intNo As Integer

        Try
            For intNo = Len(strText) To 1 Step -1
                If Not IsNumeric(Mid(strText, intNo, 1)) Then
                    GetPositionNoStartFromRight = intNo
                    Exit Function
                End If
            Next intNo

            GetPositionNoStartFromRight = 0

        Catch ex As Exception
            ProgramError(ex.Message, "GetPositionNoStartFromRight")
            MsgBox("Error: " & ex.Message, , "GetPositionNoStartFromRight")
        End Try


    End Function

    ''' <summary>
    ''' Returns the position of the rightmost non-numeric character that has a digit directly after
    ''' it. Before scanning, strText is cut at its last minus sign.
    ''' </summary>
    Public Function GetMarkNoPositionFromRight(ByRef strText As String) As Integer

        Dim intNo As Integer
        Dim strMark As String

        strMark = ""
        Try

            ' strText is ByRef, so cutting it at the last "-" also changes the caller's variable;
            ' "A-12" becomes "A".
            For intNo = Len(strText) To 1 Step -1
                'Amik char buat negatif
                If Mid(strText, intNo, 1) = "-" Then
                    strText = Mid(strText, 1, intNo - 1)
                    Exit For
                End If
            Next intNo

            '.Step 1: Find 1st Pos No (from front) Not Numeric (Char,E,. etc.)
            '.Step 2: If IsNumeric-No Save it, then continue
            '         If IsNotNumeric; 1st time  - No Save it, continue
            '                           other tim+ - No exit (Get PosNo Step E.G if 11.1 then .->-11.1)
            For intNo = Len(strText) To 1 Step -1

                ' strMark holds the character to the right of the one being tested. A non-numeric
                ' character is stored and passed over when it is the last character or its
                ' right-hand neighbour is also non-numeric. The first non-numeric character with a
                ' digit on its right ends the search. "AB12.5" gives 5, the point, and "X12" gives
                ' 1. If no such character exists, as with the "A" left from "A-12", the result is
                ' 0.
                If Not IsNumeric(Mid(strText, intNo, 1)) Then
                    If intNo = Len(strText) Then ' First Time No Mark
                        strMark = Mid(strText, intNo, 1)
                    Else
                        If Not IsNumeric(strMark) Then ' Not First Time
                            strMark = Mid(strText, intNo, 1)
                        Else
                            GetMarkNoPositionFromRight = intNo
                            Exit Function
                        End If
                    End If
                Else
                    strMark = Mid(strText, intNo, 1) ' Numeric No
                End If
            Next intNo

            GetMarkNoPositionFromRight = 0

        Catch ex As Exception
            ProgramError(ex.Message, "GetMarkNoPositionFromRight")
            MsgBox("Error: " & ex.Message, , "GetMarkNoPositionFromRight")
        End Try

    End Function

    ''' <summary>
    ''' When stringFormat is empty, a single space is used between the two parts. ("a", "b", ",")
    ''' gives "a,b", and ("", "b", ",") gives "b" with no leading separator.
    ''' </summary>
    Public Function AddStrDataIntoStringFormatData(ByVal StringGroupData As String, ByVal AddString As String, ByVal stringFormat As String) As String

        Try
            'if stringgroupdata is "" then add string into stringgroupdata
            '                               and then add stringformat + addstring into stringgroupdata
            If StringGroupData = "" Then
                StringGroupData = AddString
            Else
                If stringFormat = "" Then
                    stringFormat = " "
                End If
                StringGroupData = StringGroupData & stringFormat & AddString
            End If
            AddStrDataIntoStringFormatData = StringGroupData

        Catch ex As Exception
            ProgramError(ex.Message, "AddStrDataIntoStringFormatData")
            MsgBox("Error: " & ex.Message, , "AddStrDataIntoStringFormatData")
            AddStrDataIntoStringFormatData = ""
        End Try

    End Function

    ''' <summary>
    ''' Grows a string array that keeps one spare slot at the top: the used entries are 0 to UBound
    ''' - 1, and their count equals UBound. An empty slot 0 marks the array as unused and is filled
    ''' in place. Otherwise the array grows by one and the new value goes into the old top slot,
    ''' leaving a fresh empty slot above it. Starting from ReDim a(1), adding "x" and then "y" gives
    ''' {"x", "y", ""} with UBound 2.
    ''' </summary>
    Public Sub AddStrArrayData(ByRef ArrayData() As String, ByRef AddData As String)

        Try
            ' Adding "" while slot 0 is empty leaves the array looking unused, so the next value
            ' also goes into slot 0.
            If ArrayData(0) = "" Then
                ArrayData(0) = AddData
            Else
                ReDim Preserve ArrayData(UBound(ArrayData) + 1)
                ArrayData(UBound(ArrayData) - 1) = AddData
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "AddStrArrayData")
            MsgBox("Error: " & ex.Message, , "AddStrArrayData")
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same growth rule as AddStrArrayData, with 0 as the unused marker. A first value of
    ''' 0 leaves the array looking unused, and the next call writes over slot 0.
    ''' </summary>
    Public Sub AddByteArrayData(ByRef ArrayData() As Byte, ByRef AddData As Byte)

        Try
            If ArrayData(0) = 0 Then
                ArrayData(0) = AddData
            Else
                ReDim Preserve ArrayData(UBound(ArrayData) + 1)
                ArrayData(UBound(ArrayData) - 1) = AddData
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "AddByteArrayData")
            MsgBox("Error: " & ex.Message, , "AddByteArrayData")
        End Try

    End Sub

    ''' <summary>
    ''' Integer version of AddByteArrayData; here too a 0 in slot 0 means the array is unused.
    ''' </summary>
    Public Sub AddIntArrayData(ByRef ArrayData() As Integer, ByRef AddData As Integer)

        Try
            If ArrayData(0) = 0 Then
                ArrayData(0) = AddData
            Else
                ReDim Preserve ArrayData(UBound(ArrayData) + 1)
                ArrayData(UBound(ArrayData) - 1) = AddData
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "AddIntArrayData")
            MsgBox("Error: " & ex.Message, , "AddIntArrayData")
        End Try

    End Sub

    ''' <summary>
    ''' The caller's FirstData flag, not the content of slot 0, decides whether slot 0 is
    ''' overwritten or the array grows, so 0 can be kept as a real first value. Passing True on a
    ''' later call overwrites slot 0 instead of adding.
    ''' </summary>
    Public Sub AddSngArrayDataWithZeroAll(ByRef ArrayData() As Single, ByVal AddData As Single, ByVal FirstData As Boolean)

        Try
            If FirstData = True Then
                ArrayData(0) = AddData
            Else
                ReDim Preserve ArrayData(UBound(ArrayData) + 1)
                ArrayData(UBound(ArrayData) - 1) = AddData
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "AddSngArrayDataWithZeroAll")
            MsgBox("Error: " & ex.Message, , "AddSngArrayDataWithZeroAll")
        End Try

    End Sub

    ''' <summary>
    ''' Single version of AddIntArrayData, with 0 in slot 0 as the unused marker.
    ''' </summary>
    Public Sub AddSngArrayData(ByRef ArrayData() As Single, ByRef AddData As Single)

        Try
            If ArrayData(0) = 0 Then
                ArrayData(0) = AddData
            Else
                ReDim Preserve ArrayData(UBound(ArrayData) + 1)
                ArrayData(UBound(ArrayData) - 1) = AddData
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "AddSngArrayData")
            MsgBox("Error: " & ex.Message, , "AddSngArrayData")
        End Try

    End Sub

    ''' <summary>
    ''' Takes the same steps as AddSngArrayData.
    ''' </summary>
    Public Sub iAddSngArrayData(ByRef ArrayData() As Single, ByRef AddData As Single)

        Try

            If ArrayData(0) = 0 Then
                ArrayData(0) = AddData
            Else
                ReDim Preserve ArrayData(UBound(ArrayData) + 1)
                ArrayData(UBound(ArrayData) - 1) = AddData
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "iAddSngArrayData")
            MsgBox("Error: " & ex.Message, , "iAddSngArrayData")
        End Try

    End Sub

    ''' <summary>
    ''' Uses -1 in slot 0 as the unused marker, so the caller must set ArrayData(0) = -1 before the
    ''' first call. 0 can then be stored as a real value, but a first value of -1 is written over by
    ''' the next call.
    ''' </summary>
    Public Sub AddSngArrayDataWithZero(ByRef ArrayData() As Single, ByRef AddData As Single)

        Try
            If ArrayData(0) = -1 Then
                ArrayData(0) = AddData
            Else
                ReDim Preserve ArrayData(UBound(ArrayData) + 1)
                ArrayData(UBound(ArrayData) - 1) = AddData
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "AddSngArrayDataWithZero")
            MsgBox("Error: " & ex.Message, , "AddSngArrayDataWithZero")
        End Try

    End Sub

    ''' <summary>
    ''' Adds AddData only when no used entry already equals it. A 0 in slot 0 means the array is
    ''' unused, and the value is stored there without searching. Otherwise the loop walks entries 0
    ''' to UBound - 1. Reaching the last of them without a match grows the array and stores the
    ''' value in the old top slot. The loop limit was fixed before the ReDim, so the loop ends
    ''' there. {5, 7, spare} plus 9 gives {5, 7, 9, spare}; plus 7 leaves it unchanged.
    ''' </summary>
    Public Sub CheckDuplicateAndAddIntArrayData(ByRef ArrayData() As Integer, ByRef AddData As Integer)

        Dim i As Integer

        Try
            If ArrayData(0) = 0 Then
                ArrayData(0) = AddData
                Exit Sub
            End If

            For i = LBound(ArrayData) To UBound(ArrayData) - 1
                If ArrayData(i) = AddData Then
                    Exit For
                Else
                    If i = UBound(ArrayData) - 1 Then
                        ReDim Preserve ArrayData(UBound(ArrayData) + 1)
                        ArrayData(UBound(ArrayData) - 1) = AddData
                    End If
                End If
            Next i

        Catch ex As Exception
            ProgramError(ex.Message, "CheckDuplicateAndAddIntArrayData")
            MsgBox("Error: " & ex.Message, , "CheckDuplicateAndAddIntArrayData")
        End Try

    End Sub

    ''' <summary>
    ''' String version of CheckDuplicateAndAddIntArrayData, with "" in slot 0 as the unused marker.
    ''' </summary>
    Public Sub CheckDuplicateAndAddStrArrayData(ByRef ArrayData() As String, ByRef AddData As String)

        Dim i As Integer

        Try
            If ArrayData(0) = "" Then
                ArrayData(0) = AddData
                Exit Sub
            End If

            For i = LBound(ArrayData) To UBound(ArrayData) - 1
                If ArrayData(i) = AddData Then
                    Exit For
                Else
                    If i = UBound(ArrayData) - 1 Then
                        ReDim Preserve ArrayData(UBound(ArrayData) + 1)
                        ArrayData(UBound(ArrayData) - 1) = AddData
                    End If
                End If
            Next i

        Catch ex As Exception
            ProgramError(ex.Message, "CheckDuplicateAndAddStrArrayData")
            MsgBox("Error: " & ex.Message, , "CheckDuplicateAndAddStrArrayData")
        End Try

    End Sub

    ''' <summary>
    ''' Splits SearchText into fields, replaces every field equal to FindText with ReplaceText, and
    ''' joins the fields again with Seperator; FoundMember reports whether any field matched. The
    ''' join leaves out empty fields. So ("a,b,a", "a", "x", ",") gives "x,b,x", an empty
    ''' ReplaceText gives "b", and "a,,b" comes back as "a,b" even when nothing matches.
    ''' </summary>
    Public Function FindReplace(ByVal SearchText As String, ByVal FindText As String, ByVal ReplaceText As String, ByVal Seperator As String, Optional ByRef FoundMember As Boolean = False) As String

        Dim NoWords As Integer
        Dim strData() As String
        Dim i As Integer

        Try
            FindReplace = ""
            ' Check How Many Words inside the String
            NoWords = CountWords(SearchText, Seperator)
            ' strData gets NoWords + 1 slots, one more than there are fields. Empty SearchText
            ' gives NoWords 0, and the result stays "".
            ReDim strData(NoWords)
            FoundMember = False
            For i = 1 To NoWords
                strData(i - 1) = Field(SearchText, Seperator, i)
                If FindText = Field(SearchText, Seperator, i) Then FoundMember = True
            Next i

            If FoundMember Then
                For i = 1 To NoWords
                    If FindText = strData(i - 1) Then strData(i - 1) = ReplaceText
                Next i
            End If

            ' Merge strData() array elements into a form of string
            For i = 1 To NoWords
                ' The first non-empty field starts the result without a separator, and each later
                ' non-empty field is added after Seperator.
                If i = 1 Then
                    If strData(i - 1) <> "" Then
                        FindReplace = strData(i - 1)
                    Else
                        FindReplace = ""
                    End If
                Else
                    If strData(i - 1) <> "" Then
                        If FindReplace <> "" Then
                            FindReplace = FindReplace & Seperator & strData(i - 1)
                        Else
                            FindReplace = strData(i - 1)
                        End If
                    End If
                End If
            Next i

        Catch ex As Exception
            ProgramError(ex.Message, "FindReplace")
            MsgBox("Error: " & ex.Message, , "FindReplace")
            FindReplace = ""
        End Try

    End Function

    ''' <summary>
    ''' Returns True when any field of SearchText equals FindText exactly, stopping at the first
    ''' match. Empty SearchText has no fields and gives False, while a FindText of "" matches an
    ''' empty field such as the middle one in "a,,b".
    ''' </summary>
    Public Function FindwithSperator(ByVal SearchText As String, ByVal FindText As String, ByVal Sperator As String) As Boolean

        Dim NoWords As Integer
        Dim i As Integer

        Try

            ' Count the number of words of the string.
            NoWords = CountWords(SearchText, Sperator)

            FindwithSperator = False

            For i = 1 To NoWords

                If FindText = Field(SearchText, Sperator, i) Then
                    FindwithSperator = True
                    Exit For
                End If

            Next i

        Catch ex As Exception
            ProgramError(ex.Message, "FindwithSperator")
            MsgBox("Error: " & ex.Message, , "FindwithSperator")
        End Try

    End Function

    ''' <summary>
    ''' Puts strAddText before or after strText with Sperator between them. The separator is added
    ''' even when strText is empty, so ("", "a", ",", False) gives ",a".
    ''' </summary>
    Public Function AppendString(ByVal strText As String, ByVal strAddText As String, ByVal Sperator As String, ByVal AppendtoFront As Boolean) As String
        Try

            If AppendtoFront Then
                strText = strAddText & Sperator & strText
            Else
                strText = strText & Sperator & strAddText
            End If

            AppendString = strText

        Catch ex As Exception
            ProgramError(ex.Message, "AppendString")
            MsgBox("Error: " & ex.Message, , "AppendString")
            AppendString = ""
        End Try

    End Function

    ''' <summary>
    ''' Merges intAddArray into intArray without duplicates. Each used entry of intAddArray is
    ''' looked for among intArray's used entries and, when absent, is stored in intArray's old top
    ''' slot after growing it. Unlike CheckDuplicateAndAddIntArrayData, a 0 in slot 0 counts as a
    ''' real value. When intArray has UBound 0, the inner loop never runs and nothing is added. {1,
    ''' 2, spare} merged with {2, 3, spare} gives {1, 2, 3, spare}.
    ''' </summary>
    Public Sub AddArray(ByRef intAddArray() As Integer, ByRef intArray() As Integer)

        Dim i As Integer
        Dim j As Integer

        Try
            For j = LBound(intAddArray) To UBound(intAddArray) - 1
                For i = LBound(intArray) To UBound(intArray) - 1
                    If intArray(i) = intAddArray(j) Then
                        Exit For
                    Else
                        If i = UBound(intArray) - 1 Then
                            ReDim Preserve intArray(UBound(intArray) + 1)
                            intArray(UBound(intArray) - 1) = intAddArray(j)
                        End If
                    End If
                Next i
            Next j

        Catch ex As Exception
            ProgramError(ex.Message, "AddArray")
            MsgBox("Error: " & ex.Message, , "AddArray")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the fields from the one equal to StartText to the one equal to EndText, joined with
    ''' Separator. Each marker takes the last matching field, because the first loop never stops
    ''' early. A missing StartText leaves StartNo at 0, and Field gives "" for 0, so the run starts
    ''' at field 1. A missing EndText, or an EndText before StartText, gives "". ("a b c d", " ",
    ''' "b", "c") gives "b c".
    ''' </summary>
    Public Function FindGroupTextWithSeperatorFromTextToText(ByVal SearchText As String, ByVal Separator As String, ByVal StartText As String, ByVal EndText As String) As String

        Dim NoMembers As Integer
        Dim i As Integer
        Dim EndNo As Integer
        Dim StartNo As Integer
        Dim FinalText As String

        FinalText = ""

        Try
            NoMembers = CountWords(SearchText, Separator)

            For i = 1 To NoMembers

                If Field(SearchText, Separator, i) = StartText Then StartNo = i
                If Field(SearchText, Separator, i) = EndText Then EndNo = i

            Next i

            For i = StartNo To EndNo
                If FinalText = "" Then
                    FinalText = Field(SearchText, Separator, i)
                Else
                    FinalText = FinalText & Separator & Field(SearchText, Separator, i)
                End If
            Next i

            FindGroupTextWithSeperatorFromTextToText = FinalText

        Catch ex As Exception
            ProgramError(ex.Message, "FindGroupTextWithSeperatorFromTextToText")
            MsgBox("Error: " & ex.Message, , "FindGroupTextWithSeperatorFromTextToText")
            FindGroupTextWithSeperatorFromTextToText = ""
        End Try

    End Function

    ''' <summary>
    ''' Joins fields startPos to endPos with Separator. A position outside the text gives "" from
    ''' Field, and an empty first piece lets the next piece start the result without a separator.
    ''' ("a,b,c,d", ",", 2, 3) gives "b,c".
    ''' </summary>
    Public Function FindGroupTextWithSeperatorFromPosToPos(ByVal SearchText As String, ByVal Separator As String, ByVal startPos As Integer, ByVal endPos As Integer) As String

        Dim NoMembers As Integer
        Dim i As Integer
        Dim FinalText As String

        FinalText = ""
        Try

            NoMembers = CountWords(SearchText, Separator)
            For i = startPos To endPos
                If FinalText = "" Then
                    FinalText = Field(SearchText, Separator, i)
                Else
                    FinalText = FinalText & Separator & Field(SearchText, Separator, i)
                End If
            Next i

            FindGroupTextWithSeperatorFromPosToPos = FinalText

        Catch ex As Exception
            ProgramError(ex.Message, "FindGroupTextWithSeperatorFromPosToPos")
            MsgBox("Error: " & ex.Message, , "FindGroupTextWithSeperatorFromPosToPos")
            FindGroupTextWithSeperatorFromPosToPos = ""
        End Try


    End Function

    ''' <summary>
    ''' Replaces field number Position, counted from 1, with ReplaceText and writes the result back
    ''' through the ByRef SearchText, keeping empty fields and their separators. A Position above
    ''' the field count returns False and leaves SearchText alone. A Position below 1 indexes
    ''' Text(-1) or lower, which throws, so the catch reports it and False is returned. ("a,,c",
    ''' "x", ",", 3) gives "a,,x" and True.
    ''' </summary>
    Public Function FindReplacewithSperatorAtPosition(ByRef SearchText As String, ByVal ReplaceText As String, ByVal Sperator As String, ByVal Position As Integer) As Boolean

        Dim NoWords As Integer
        Dim i As Integer
        Dim Text() As String

        Try

            FindReplacewithSperatorAtPosition = False
            NoWords = CountWords(SearchText, Sperator)

            If Position > NoWords Then Exit Function

            ReDim Text(NoWords)

            ' Rewrite to text array
            For i = 1 To NoWords
                Text(i - 1) = Field(SearchText, Sperator, i)
            Next i

            Text(Position - 1) = ReplaceText

            ' Rewrite to Searchtext
            SearchText = ""
            For i = 1 To NoWords
                If i = 1 Then
                    SearchText = Text(i - 1)
                Else
                    SearchText = SearchText & Sperator & Text(i - 1)
                End If
            Next i

            FindReplacewithSperatorAtPosition = True

        Catch ex As Exception
            ProgramError(ex.Message, "FindReplacewithSperatorAtPosition")
            MsgBox("Error: " & ex.Message, , "FindReplacewithSperatorAtPosition")
        End Try


    End Function

    ''' <summary>
    ''' Copies field Position into CurrentText and returns True. A Position above the field count
    ''' returns False and leaves CurrentText unchanged. A Position of 0 or less passes the check,
    ''' and Field gives "" for it, so CurrentText becomes "" and True is returned.
    ''' </summary>
    Public Function FindTextWithSeperatorAtPosition(ByVal SearchText As String, ByVal Sperator As String, ByVal Position As Integer, ByRef CurrentText As String) As Boolean

        Dim NoWords As Integer

        Try
            FindTextWithSeperatorAtPosition = False
            NoWords = CountWords(SearchText, Sperator)

            If Position > NoWords Then Exit Function
            CurrentText = Field(SearchText, Sperator, Position)
            FindTextWithSeperatorAtPosition = True

        Catch ex As Exception
            ProgramError(ex.Message, "FindTextWithSeperatorAtPosition")
            MsgBox("Error: " & ex.Message, , "FindTextWithSeperatorAtPosition")
        End Try

    End Function

    ''' <summary>
    ''' Returns the 1-based number of the first field equal to FindText, or 0 when no field matches
    ''' or SearchText is empty. ("a,b,b", ",", "b") gives 2.
    ''' </summary>
    Public Function FindTextWithSeperatorForPosition(ByVal SearchText As String, ByVal Sperator As String, ByRef FindText As String) As Integer

        Dim NoWords As Integer
        Dim i As Integer

        Try

            NoWords = CountWords(SearchText, Sperator)

            For i = 1 To NoWords

                If Field(SearchText, Sperator, i) = FindText Then
                    FindTextWithSeperatorForPosition = i
                    Exit Function
                End If

            Next i

            FindTextWithSeperatorForPosition = 0


        Catch ex As Exception
            ProgramError(ex.Message, "FindTextWithSeperatorForPosition")
            MsgBox("Error: " & ex.Message, , "FindTextWithSeperatorForPosition")
        End Try


    End Function

    ''' <summary>
    ''' Replaces the Position-th field equal to FindText. TotalNoSameText is the caller's count of
    ''' such fields, for example from CountRepeatText, and a Position above it returns False at
    ''' once. Each matching field raises NoSameText by one. At the wanted occurrence,
    ''' FindReplacewithSperatorAtPosition rewrites that field by its field number i. ("a,b,a", "a",
    ''' "x", ",", 2, 2) changes SearchText to "a,b,x" and returns True.
    ''' </summary>
    Public Function FindReplaceWithSeparaterAtPositionForRepeatingText(ByRef SearchText As String, ByVal FindText As String, ByVal ReplaceText As String, ByVal Sperator As String, ByVal Position As Integer, ByVal TotalNoSameText As Integer) As Boolean

        Dim NoWords As Integer
        Dim i As Integer
        Dim NoSameText As Integer

        FindReplaceWithSeparaterAtPositionForRepeatingText = False

        Try

            If Position > TotalNoSameText Then Exit Function
            NoWords = CountWords(SearchText, Sperator)

            ' After a replacement NoSameText can only rise above Position, so at most one field is
            ' replaced, even though the loop keeps reading the rewritten SearchText.
            For i = 1 To NoWords
                If Field(SearchText, Sperator, i) = FindText Then
                    NoSameText = NoSameText + 1

                    If Position = NoSameText Then
                        FindReplacewithSperatorAtPosition(SearchText, ReplaceText, Sperator, i)
                        FindReplaceWithSeparaterAtPositionForRepeatingText = True
                    End If

                End If
            Next i


        Catch ex As Exception
            ProgramError(ex.Message, "FindReplaceWithSeparaterAtPositionForRepeatingText")
            MsgBox("Error: " & ex.Message, , "FindReplaceWithSeparaterAtPositionForRepeatingText")
        End Try

    End Function

    ''' <summary>
    ''' Counts the fields equal to RepeatText; empty SearchText gives 0. ("a,b,a", "a", ",") gives
    ''' 2. SearchText is ByRef but is only read.
    ''' </summary>
    Public Function CountRepeatText(ByRef SearchText As String, ByVal RepeatText As String, ByVal Separator As String) As Integer

        Dim CurrentText As String
        Dim i As Integer
        Dim NoRepeat As Integer

        Try
            If SearchText <> "" Then
                For i = 1 To CountWords(SearchText, Separator)
                    CurrentText = Field(SearchText, Separator, i)
                    If CurrentText = RepeatText Then
                        NoRepeat = NoRepeat + 1
                    End If
                Next i

            End If

            CountRepeatText = NoRepeat

        Catch ex As Exception
            ProgramError(ex.Message, "CountRepeatText")
            MsgBox("Error: " & ex.Message, , "CountRepeatText")
        End Try

    End Function

    ''' <summary>
    ''' Replaces strArray with one entry per field plus an empty top slot, so "a,b" gives {"a", "b",
    ''' ""}. Empty ChangeText leaves strArray as the caller passed it.
    ''' </summary>
    Public Sub ConvertStringToStringArray(ByRef ChangeText As String, ByRef strArray() As String, ByVal Separator As String)

        Dim i As Integer

        Try
            If ChangeText <> "" Then
                ReDim strArray(CountWords(ChangeText, Separator))
                For i = 1 To CountWords(ChangeText, Separator)
                    strArray(i - 1) = Field(ChangeText, Separator, i)
                Next i
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "ConvertStringToStringArray")
            MsgBox("Error: " & ex.Message, , "ConvertStringToStringArray")
        End Try


    End Sub

    ''' <summary>
    ''' Integer version. The size CountWords - 1 + 1 equals the field count, which leaves the top
    ''' slot spare, and each field goes through NCInt, so non-numeric fields become 0. "4,x,6" gives
    ''' {4, 0, 6, 0}.
    ''' </summary>
    Public Sub ConvertStringTointArray(ByRef ChangeText As String, ByRef intArray() As Integer, ByVal Separator As String)

        Dim i As Integer

        Try
            If ChangeText <> "" Then
                ReDim intArray(CountWords(ChangeText, Separator) - 1 + 1)
                For i = 1 To CountWords(ChangeText, Separator)
                    intArray(i - 1) = NCInt(Field(ChangeText, Separator, i))
                Next i
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "ConvertStringTointArray")
            MsgBox("Error: " & ex.Message, , "ConvertStringTointArray")
        End Try


    End Sub

    ''' <summary>
    ''' Single version, converting each field through NCSng; "1.5,2" gives {1.5, 2, 0}.
    ''' </summary>
    Public Sub ConvertStringToSngArray(ByRef ChangeText As String, ByRef sngArray() As Single, ByVal Separator As String)

        Dim i As Integer

        Try
            If ChangeText <> "" Then
                ReDim sngArray(CountWords(ChangeText, Separator) - 1 + 1)
                For i = 1 To CountWords(ChangeText, Separator)
                    sngArray(i - 1) = NCSng(Field(ChangeText, Separator, i))
                Next i
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "ConvertStringToSngArray")
            MsgBox("Error: " & ex.Message, , "ConvertStringToSngArray")
        End Try

    End Sub

    ''' <summary>
    ''' Resizes a two-dimensional array to (intNewRow, intNewCol) while keeping its data, copying
    ''' through strTmpArray because ReDim Preserve can change only the last dimension. Rows 0 to
    ''' UBound(strData, 1) - 1 and columns 0 to intCol - 1 are saved, strData is recreated empty,
    ''' and the overlap is copied back. The top row index is treated as spare and is not carried
    ''' over. An array whose (0, 0) is "" is taken as unused and is returned without resizing.
    ''' </summary>
    Public Sub RedimPreserveOfTwoDimString(ByRef strData(,) As String, ByRef intCol As Integer, ByRef intNewRow As Integer, ByRef intNewCol As Integer)

        Dim intCount As Integer
        Dim i As Integer
        Dim intRow As Integer

        Dim strTmpArray(,) As String

        Try

            intRow = UBound(strData, 1)

            'If Array not used then exit this functio
            If strData(0, 0) = "" Then Exit Sub

            ' intCol is the caller's count of used columns. It must not exceed UBound(strData, 2)
            ' + 1, or the copy reads past the old columns.
            ReDim strTmpArray(UBound(strData, 1), intCol - 1 + 1)

            'Transfer array to temp array
            If strData(0, 0) <> "" Then
                For intCount = 0 To intRow - 1

                    For i = 0 To intCol - 1
                        strTmpArray(intCount, i) = strData(intCount, i)
                    Next i

                Next intCount
            End If

            'Redim to a new size
            ReDim strData(intNewRow, intNewCol)

            'Transfer array from temp array
            If intRow < intNewRow Then
                ' The number of rows copied back is the smaller of the old row count and
                ' intNewRow, and the number of columns the smaller of intCol and intNewCol. With
                ' an old UBound of 3, intCol 2 and a new size of (5, 4), rows 0 to 2 and columns 0
                ' and 1 come back, and the rest is empty.
                For intCount = 0 To intRow - 1

                    If intCol < intNewCol Then
                        For i = 0 To intCol - 1
                            strData(intCount, i) = strTmpArray(intCount, i)
                        Next i
                    Else
                        For i = 0 To intNewCol - 1
                            strData(intCount, i) = strTmpArray(intCount, i)
                        Next i
                    End If

                Next intCount
            Else
                For intCount = 0 To intNewRow - 1

                    If intCol < intNewCol Then
                        For i = 0 To intCol - 1
                            strData(intCount, i) = strTmpArray(intCount, i)
                        Next i
                    Else
                        For i = 0 To intNewCol - 1
                            strData(intCount, i) = strTmpArray(intCount, i)
                        Next i
                    End If

                Next intCount
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "RedimPreserveOfTwoDimString")
            MsgBox("Error: " & ex.Message, , "RedimPreserveOfTwoDimString")
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same resize-by-copy as RedimPreserveOfTwoDimString, but an array whose (0, 0) is 0
    ''' is still resized. In that case nothing is saved to the temporary array, so every element
    ''' comes back as 0.
    ''' </summary>
    Public Sub RedimPreserveOfTwoDimSingle(ByRef strData(,) As Single, ByRef intCol As Integer, ByRef intNewRow As Integer, ByRef intNewCol As Integer)

        Dim intCount As Integer
        Dim i As Integer
        Dim intRow As Integer

        Dim strTmpArray(,) As Single

        Try

            intRow = UBound(strData, 1)
            ReDim strTmpArray(UBound(strData, 1), intCol - 1 + 1)

            'Transfer array to temp array
            If strData(0, 0) <> 0 Then
                For intCount = 0 To intRow - 1

                    For i = 0 To intCol - 1
                        strTmpArray(intCount, i) = strData(intCount, i)
                    Next i

                Next intCount
            End If

            'Redim to a new size
            ReDim strData(intNewRow, intNewCol)

            'Transfer array from temp array
            If intRow < intNewRow Then
                For intCount = 0 To intRow - 1

                    If intCol < intNewCol Then
                        For i = 0 To intCol - 1
                            strData(intCount, i) = strTmpArray(intCount, i)
                        Next i
                    Else
                        For i = 0 To intNewCol - 1
                            strData(intCount, i) = strTmpArray(intCount, i)
                        Next i
                    End If

                Next intCount
            Else
                For intCount = 0 To intNewRow - 1

                    If intCol < intNewCol Then
                        For i = 0 To intCol - 1
                            strData(intCount, i) = strTmpArray(intCount, i)
                        Next i
                    Else
                        For i = 0 To intNewCol - 1
                            strData(intCount, i) = strTmpArray(intCount, i)
                        Next i
                    End If

                Next intCount
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "RedimPreserveOfTwoDimSingle")
            MsgBox("Error: " & ex.Message, , "RedimPreserveOfTwoDimSingle")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the field number of the DuplicatePosition-th field equal to FindText. The result is
    ''' 0 when DuplicatePosition exceeds the caller's TotalNoSameText or there are not that many
    ''' matches. ("a,b,a", "a", ",", 2, 2) gives 3.
    ''' </summary>
    Public Function FindActualPosWithSeparatorFromSimilarPos(ByRef SearchText As String, ByVal FindText As String, ByVal Sperator As String, ByVal DuplicatePosition As Integer, ByVal TotalNoSameText As Integer) As Integer

        Dim NoWords As Integer
        Dim i As Integer
        Dim NoSameText As Integer

        FindActualPosWithSeparatorFromSimilarPos = 0

        Try
            If DuplicatePosition > TotalNoSameText Then Exit Function
            NoWords = CountWords(SearchText, Sperator)

            For i = 1 To NoWords
                If Field(SearchText, Sperator, i) = FindText Then
                    NoSameText = NoSameText + 1

                    If DuplicatePosition = NoSameText Then
                        FindActualPosWithSeparatorFromSimilarPos = i
                        Exit Function
                    End If

                End If
            Next i

        Catch ex As Exception
            ProgramError(ex.Message, "FindActualPosWithSeparatorFromSimilarPos")
            MsgBox("Error: " & ex.Message, , "FindActualPosWithSeparatorFromSimilarPos")
        End Try

    End Function

    ''' <summary>
    ''' Copies every field into a spare-slot array with AddStrArrayData, then looks for strCheckText
    ''' among the used entries. AddStrArrayData refills slot 0 while it holds "", so a leading empty
    ''' field is replaced by the next field. An empty strCheckText therefore only matches an empty
    ''' field that comes after a non-empty one. Empty strSearchText gives False.
    ''' </summary>
    Public Function CheckDuplicateText(ByVal strSearchText As String, ByVal strCheckText As String, ByVal Separator As String) As Boolean

        Dim intI As Integer
        Dim strCurrentText As String
        Dim strArray(1) As String

        strCurrentText = ""

        Try
            CheckDuplicateText = False
            If strSearchText = "" Then Exit Function

            For intI = 1 To CountWords(strSearchText, Separator)

                strCurrentText = Field(strSearchText, Separator, intI)
                AddStrArrayData(strArray, strCurrentText)

            Next intI

            For intI = LBound(strArray) To UBound(strArray) - 1
                If strArray(intI) = strCheckText Then
                    CheckDuplicateText = True
                    Exit Function
                End If
            Next intI

            CheckDuplicateText = False

        Catch ex As Exception
            ProgramError(ex.Message, "CheckDuplicateText")
            MsgBox("Error: " & ex.Message, , "CheckDuplicateText")
        End Try

    End Function

    ''' <summary>
    ''' Joins the used entries of a spare-slot Single array with Separator, turning each value into
    ''' text through Trim; {1.5, 2, 0} with "," gives "1.5,2". A 0 in slot 0 marks the array as
    ''' unused and gives "", so a real first value of 0 also gives "".
    ''' </summary>
    Public Function RevertBackToStringFromArray(ByRef sngArray() As Single, ByVal Separator As String) As String

        Dim CurrentString As String
        Dim i As Integer

        CurrentString = ""

        Try

            RevertBackToStringFromArray = ""

            If sngArray(0) = 0 Then Exit Function

            For i = LBound(sngArray) To UBound(sngArray) - 1
                If CurrentString = "" Then
                    CurrentString = Trim(sngArray(i))
                Else
                    CurrentString = CurrentString & Separator & Trim(sngArray(i))
                End If
            Next i

            RevertBackToStringFromArray = CurrentString

        Catch ex As Exception
            ProgramError(ex.Message, "RevertBackToStringFromArray")
            MsgBox("Error: " & ex.Message, , "RevertBackToStringFromArray")
            RevertBackToStringFromArray = ""
        End Try


    End Function

    ''' <summary>
    ''' Removes entry intNo, a 0-based index among the used entries, from a spare-slot array. Every
    ''' later entry, the spare top slot included, moves down one, and then the array shrinks by one.
    ''' When only one entry was in use (UBound 1), the array is recreated as a blank two-slot array
    ''' instead. {"a", "b", "c", ""} with intNo 1 becomes {"a", "c", ""}. An index outside the used
    ''' range shows a message on the last pass and returns False.
    ''' </summary>
    Public Function DeleteArrayByPos(ByVal intNo As Integer, ByRef strArray() As String) As Boolean

        Dim i As Integer
        Dim j As Integer

        Try
            For i = LBound(strArray) To UBound(strArray) - 1

                'If match found tgen delete
                If i = intNo Then

                    'Tarik semua ke atas
                    For j = i To UBound(strArray) - 1

                        strArray(j) = strArray(j + 1)

                    Next j

                    If UBound(strArray) = 1 Then
                        'Jika array sebelum delete = 1 maka kita ReDim kan array ke Size 1
                        ReDim strArray(1)
                    Else
                        'if tidak maka kita hanya kurangkan satu elemen saja pada array
                        ReDim Preserve strArray(UBound(strArray) - 1)
                    End If

                    DeleteArrayByPos = True
                    Exit Function

                End If

                If i = UBound(strArray) - 1 Then
                    MsgBox("Array for delete " & intNo & " not found")
                    DeleteArrayByPos = False
                End If

            Next i

        Catch ex As Exception
            ProgramError(ex.Message, "DeleteArrayByPos")
            MsgBox("Error: " & ex.Message, , "DeleteArrayByPos")
        End Try

    End Function

    ''' <summary>
    ''' Returns, as text, how many used entries equal strCheckText. An empty slot 0 marks the array
    ''' as unused and gives "" rather than "0"; when entries exist but none match, the result is
    ''' "0".
    ''' </summary>
    Public Function CountSimilarInArray(ByRef strArray() As String, ByVal strCheckText As String) As String

        Dim intCount As Integer
        Dim i As Integer

        Try
            CountSimilarInArray = ""
            intCount = 0

            If strArray(0) = "" Then Exit Function

            For i = LBound(strArray) To UBound(strArray) - 1
                If strArray(i) = strCheckText Then
                    intCount = intCount + 1
                End If
            Next i

            CountSimilarInArray = CStr(intCount)

        Catch ex As Exception
            ProgramError(ex.Message, "CountSimilarInArray")
            MsgBox("Error: " & ex.Message, , "CountSimilarInArray")
            CountSimilarInArray = ""
        End Try

    End Function

    ''' <summary>
    ''' Acts only on the first field equal to FindText. A non-empty ReplaceText replaces that field
    ''' in place through FindReplacewithSperatorAtPosition. An empty ReplaceText deletes the field
    ''' together with one separator, so "a,b,c" becomes "a,c" when "b" is deleted and "b,c" when "a"
    ''' is deleted. When there is no match, FoundMember is False and SearchText comes back
    ''' unchanged.
    ''' </summary>
    Public Function XFindReplace(ByVal SearchText As String, ByVal FindText As String, ByVal ReplaceText As String, ByVal Sperator As String, Optional ByRef FoundMember As Boolean = False) As String

        Dim NoWords As Integer
        Dim i As Integer
        Dim Position As Integer

        Try

            NoWords = CountWords(SearchText, Sperator)
            FoundMember = False

            For i = 1 To NoWords
                If FindText = Field(SearchText, Sperator, i) Then
                    ' Found Match Text
                    FoundMember = True
                    Position = i
                    Exit For
                End If
            Next i

            If FoundMember Then
                ' FOUND MATCH TEXT
                If ReplaceText = "" Then
                    'DELETE LOGICIALS
                    If Position = 1 Then
                        ' FIRST POSITION OF THE STRING DATA
                        SearchText = Replace(SearchText, FindText & Sperator, ReplaceText, 1, 1)
                        ' A single field has no separator after it, so the Replace above finds
                        ' nothing and the text is cleared here.
                        If NoWords = 1 Then
                            SearchText = ""
                        End If
                    ElseIf Position = NoWords Then
                        ' LAST POSITION OF THE STRING
                        SearchText = Left(SearchText, Len(SearchText) - Len(Sperator & FindText))
                    Else
                        ' MIDDLE POSTION OF THE STRING DATA: the first matching field is the first
                        ' one with a separator on each side.
                        SearchText = Replace(SearchText, Sperator & FindText & Sperator, Sperator, 1, 1)
                    End If
                    FoundMember = True
                Else
                    ' NOT DELETE LOGICIALS - REPLACE THE MATCHING FIELD ONLY
                    FindReplacewithSperatorAtPosition(SearchText, ReplaceText, Sperator, Position)
                    FoundMember = True
                End If
            End If

            XFindReplace = SearchText

        Catch ex As Exception
            ProgramError(ex.Message, "XFindReplace")
            MsgBox("Error: " & ex.Message, , "XFindReplace")
            XFindReplace = ""
        End Try

    End Function

    ''' <summary>
    ''' Returns True for any non-empty text and False for "".
    ''' </summary>
    Public Function CheckStringExist(ByRef strText As String) As Boolean

        Try
            If strText = "" Then
                CheckStringExist = False
                Exit Function
            End If

            CheckStringExist = True

        Catch ex As Exception
            ProgramError(ex.Message, "CheckStringExist")
            MsgBox("Error: " & ex.Message, , "CheckStringExist")
        End Try

    End Function

    ''' <summary>
    ''' Integer version of AddSngArrayDataWithZero. Slot 0 must be set to -1 beforehand so that 0
    ''' can be stored as a real value.
    ''' </summary>
    Public Sub AddIntArrayDataWithZero(ByRef ArrayData() As Integer, ByRef AddData As Integer)

        Try
            If ArrayData(0) = -1 Then
                ArrayData(0) = AddData
            Else
                ReDim Preserve ArrayData(UBound(ArrayData) + 1)
                ArrayData(UBound(ArrayData) - 1) = AddData
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "AddIntArrayDataWithZero")
            MsgBox("Error: " & ex.Message, , "AddIntArrayDataWithZero")
        End Try

    End Sub

    ''' <summary>
    ''' Tests whether CheckGroup and SearchGroup hold the same members in any order. The first
    ''' member of CheckGroup must occur in SearchGroup. Then each CheckGroup member found in
    ''' SearchGroup raises j, and the result is True when j equals SearchGroup's member count. ("1 2
    ''' 3", "3 2 1", " ") gives True, and ("1 2 3", "1 2", " ") gives False. A repeated member
    ''' counts each time, so "1 1 2" against "1 2 3" also reaches 3 and gives True.
    ''' </summary>
    Public Function checkRepeatedElement(ByVal SearchGroup As String, ByVal CheckGroup As String, ByVal Separator As String) As Boolean

        Dim strData() As String
        Dim i As Integer
        Dim j As Integer

        checkRepeatedElement = False

        Try
            If FindwithSperator(SearchGroup, Field(CheckGroup, Separator, 1), Separator) Then
                'Found first word inside the group text then
                'check all word is same
                ReDim strData(CountWords(CheckGroup, Separator))

                'Copy group text into string arrary
                'and use same no members to check another group
                For i = LBound(strData) To UBound(strData) - 1
                    strData(i) = Field(CheckGroup, Separator, i + 1)
                Next i

                For i = LBound(strData) To UBound(strData) - 1
                    If FindwithSperator(SearchGroup, strData(i), Separator) Then
                        j = j + 1
                    End If
                Next i

                If j = CountWords(SearchGroup, Separator) Then
                    checkRepeatedElement = True
                End If

            End If

        Catch ex As Exception
            ProgramError(ex.Message, "checkRepeatedElement")
            MsgBox("Error: " & ex.Message, , "checkRepeatedElement")
        End Try

    End Function

    ''' <summary>
    ''' Returns True when strCharSearch appears anywhere in strSearchText, checking from the last
    ''' character backward; empty text gives False.
    ''' </summary>
    Private Function SearchBackCharPos(ByVal strSearchText As String, ByVal strCharSearch As String, Optional ByVal intPos As Integer = 0) As Boolean

        Dim intNo As Integer

        Try
            For intNo = Len(strSearchText) To 1 Step -1
                If strCharSearch = Mid(strSearchText, intNo, 1) Then
                    intPos = intNo
                    SearchBackCharPos = True
                    Exit Function
                End If
            Next intNo

            intPos = intNo
            SearchBackCharPos = False

        Catch ex As Exception
            ProgramError(ex.Message, "SearchBackCharPos")
            MsgBox("Error: " & ex.Message, , "SearchBackCharPos")
        End Try

    End Function

    ''' <summary>
    ''' Reads pair number Position from a space-separated list of alternating values. After extra
    ''' spaces are collapsed, which also changes the caller's ByRef StringCombination, field 2 *
    ''' Position - 1 goes through CByte into FrontString. Field 2 * Position goes through CSng into
    ''' BackString. Both are stored back as text. "1 1.5 2 0.8" with Position 2 gives FrontString
    ''' "2" and BackString "0.8".
    ''' </summary>
    Public Sub ReturnGroupNo(ByRef StringCombination As String, ByRef FrontString As String, ByRef BackString As String, ByRef Position As Integer)

        Dim intNo As Integer

        Try
            StringCombination = TrimExtraSpace(StringCombination)
            intNo = CountWords(Trim(StringCombination), " ")

            ' The list needs at least 2 * Position words. Otherwise a message is shown and both
            ' outputs keep their previous values.
            If intNo < (Position * 2) Then
                MsgBox("Incorrect retrive load combination position " & Position)
                Exit Sub
            End If

            ' Check the arrangement is incorrect or not.
            If Not GandaanDua(intNo) Then
                MsgBox("Incorrect format of Load combination " & StringCombination)
                Exit Sub
            End If

            ' An odd word count has already been refused, so the values line up in pairs. A first
            ' value outside 0 to 255, or text that CSng cannot read, throws and ends in the catch.
            FrontString = CByte(Field(StringCombination, " ", (2 * Position) - 1))
            BackString = CSng(Field(StringCombination, " ", 2 * Position))

        Catch ex As Exception
            ProgramError(ex.Message, "ReturnGroupNo")
            MsgBox("Error: " & ex.Message, , "ReturnGroupNo")
        End Try

    End Sub

    ''' <summary>
    ''' Moves number to the multiple of interval nearer zero by subtracting number Mod interval.
    ''' Dividing and then multiplying by interval gives the same multiple back. 7.5 with interval 2
    ''' gives 6 (Mod 1.5), and exact multiples are left unchanged. number is ByRef, so the caller's
    ''' variable takes the new value too.
    ''' </summary>
    Public Function RoundUpWithInterval(ByRef number As Single, ByRef interval As Single) As Single

        Dim checkno As Single

        Try
            checkno = number Mod interval
            If checkno <> 0 Then
                number = number - checkno
                checkno = number / interval
                number = checkno * interval
            End If

            RoundUpWithInterval = number

        Catch ex As Exception
            ProgramError(ex.Message, "RoundUpWithInterval")
            MsgBox("Error: " & ex.Message, , "RoundUpWithInterval")
        End Try

    End Function

    ''' <summary>
    ''' Takes the same first step as RoundUpWithInterval and then adds one interval, so 7.5 with
    ''' interval 2 gives 8, while 6 stays 6. For a negative value Mod keeps the sign, so -7.5 gives
    ''' -6 + 2 = -4. The caller's number is changed too.
    ''' </summary>
    Public Function RoundUpUpWithInterval(ByRef number As Single, ByRef interval As Single) As Single

        Dim checkno As Single

        Try

            checkno = number Mod interval
            If checkno <> 0 Then
                number = number - checkno
                checkno = number / interval
                number = (checkno + 1) * interval
            End If
            RoundUpUpWithInterval = number

        Catch ex As Exception
            ProgramError(ex.Message, "RoundUpUpWithInterval")
            MsgBox("Error: " & ex.Message, , "RoundUpUpWithInterval")
        End Try

    End Function

    ''' <summary>
    ''' Rounds Value to a multiple of RStep, with Mode "DN" or "UP" in any letter case. DN uses Int,
    ''' which floors, so 7.5 with step 2 gives 6 and -7.5 gives -8. UP adds one step to that floor
    ''' when Value Mod RStep is positive: 7.5 gives 8, and 6 stays 6. A negative Value has a Mod
    ''' that is not positive, so UP returns it unchanged. Any other Mode returns 0.
    ''' </summary>
    Public Function doRound(ByRef Value As Double, ByRef RStep As Double, ByRef Mode As String) As Double

        Try

            Select Case UCase(Mode)
                Case "DN" ' Round down
                    doRound = Int(Value / RStep) * RStep
                Case "UP" ' Round up
                    If Value Mod RStep > 0 Then
                        doRound = Int(Value / RStep) * RStep + RStep
                    Else
                        doRound = Value
                    End If
            End Select

        Catch ex As Exception
            ProgramError(ex.Message, "doRound")
            MsgBox("Error: " & ex.Message, , "doRound")
        End Try

    End Function

    ''' <summary>
    ''' Scanning from the end, returns the 1-based position of the last character that is neither
    ''' accepted by IsNumeric nor a point; "AB12.5" gives 2. Text made only of digits and points
    ''' gives -1, not 0.
    ''' </summary>
    Public Function SearchLastOccurCharFromLeft(ByVal strSearchText As String) As Integer

        Dim NoA As Integer

        Try
            For NoA = Len(strSearchText) To 1 Step -1

                If Not IsNumeric(Mid(strSearchText, NoA, 1)) Then
                    If Mid(strSearchText, NoA, 1) <> "." Then
                        SearchLastOccurCharFromLeft = NoA
                        Exit Function
                    End If
                End If
            Next NoA
            SearchLastOccurCharFromLeft = -1

        Catch ex As Exception
            ProgramError(ex.Message, "SearchLastOccurCharFromLeft")
            MsgBox("Error: " & ex.Message, , "SearchLastOccurCharFromLeft")
        End Try

    End Function

    ''' <summary>
    ''' Shows TextMessage with Yes and No buttons and returns True only when Yes is chosen.
    ''' </summary>
    Public Function QuerySave(ByRef TextMessage As String) As Boolean
        Try
            Select Case MsgBox(TextMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation)
                Case MsgBoxResult.Yes
                    QuerySave = True
                Case MsgBoxResult.No
                    QuerySave = False
            End Select

        Catch ex As Exception
            ProgramError(ex.Message, "QuerySave")
            MsgBox("Error: " & ex.Message, , "QuerySave")
        End Try

    End Function

    ''' <summary>
    ''' Checks only that text is present, not that it is a number. Empty text fails, and with
    ''' ZeroCheck the exact text "0" fails too, while "0.0" or "abc" pass.
    ''' </summary>
    Public Function NumericInputCheck(ByRef C As Control, ByRef ZeroCheck As Boolean) As Boolean

        Try
            If ZeroCheck = True Then
                If C.Text = "" Or C.Text = "0" Then
                    NumericInputCheck = False
                Else
                    NumericInputCheck = True
                End If
            Else
                'Null Check
                If C.Text = "" Then
                    NumericInputCheck = False
                Else
                    NumericInputCheck = True
                End If

            End If


        Catch ex As Exception
            ProgramError(ex.Message, "NumericInputCheck")
            MsgBox("Error: " & ex.Message, , "NumericInputCheck")
        End Try

    End Function

    ''' <summary>
    ''' Checks every field of Text, split on FormatInput, with IsNumeric; with IntegerCheck, a field
    ''' that contains a point is refused as well. The first refused field goes into WrongData, and
    ''' False is returned. "1,2.5,3" with "," gives True without IntegerCheck and False with it,
    ''' with WrongData "2.5". Empty Text returns False and leaves WrongData untouched.
    ''' </summary>
    Public Function CheckInputNumberFormat(ByRef Text As String, ByRef FormatInput As String, ByRef IntegerCheck As Boolean, ByRef WrongData As String) As Boolean

        Dim NoInputFields As Integer
        Dim Startpos As Integer
        Dim j As Integer

        Try

            If Text <> "" Then
                NoInputFields = CountWords(Text, FormatInput)

                For Startpos = 1 To NoInputFields
                    If Not IsNumeric(Field(Text, FormatInput, Startpos)) Then
                        WrongData = Field(Text, FormatInput, Startpos)
                        CheckInputNumberFormat = False
                        Exit Function
                    Else

                        If IntegerCheck = True Then
                            For j = 1 To Len(Field(Text, FormatInput, Startpos))
                                If Mid(Field(Text, FormatInput, Startpos), j, 1) = "." Then
                                    WrongData = Field(Text, FormatInput, Startpos)
                                    CheckInputNumberFormat = False
                                    Exit Function
                                End If
                            Next
                        End If

                    End If

                Next Startpos
            Else
                CheckInputNumberFormat = False
                Exit Function
            End If

            CheckInputNumberFormat = True

        Catch ex As Exception
            ProgramError(ex.Message, "CheckInputNumberFormat")
            MsgBox("Error: " & ex.Message, , "CheckInputNumberFormat")
        End Try

    End Function

    ''' <summary>
    ''' The loop stops at the first non-numeric character, or ends with i one past the length, so
    ''' Mid(1, i - 1) is the run of leading digits; "12AB" gives 12. Text that starts with a
    ''' non-digit leaves an empty string, whose conversion to Short throws, so the catch reports it
    ''' and 0 is returned.
    ''' </summary>
    Public Function GetOnlyNoInFrontOfGivenText(ByRef strText As String) As Integer

        Dim i As Integer

        Try

            For i = 1 To Len(strText)
                If Not IsNumeric(Mid(strText, i, 1)) Then
                    Exit For
                End If
            Next i

            GetOnlyNoInFrontOfGivenText = CType(Mid(strText, 1, i - 1), Short)

        Catch ex As Exception
            ProgramError(ex.Message, "GetOnlyNoInFrontOfGivenText")
            MsgBox("Error: " & ex.Message, , "GetOnlyNoInFrontOfGivenText")
        End Try

    End Function

    ''' <summary>
    ''' Builds the text before Pos1, then ReplaceString, then whatever follows the matched
    ''' SearchString, so only the first occurrence changes; ("a-b-c", "-", "+") gives "a+b-c". With
    ''' no match SourceString comes back unchanged. Pos1 is used directly as the If condition, so
    ''' any position above 0 counts as found.
    ''' </summary>
    Public Function ReplaceFirstInstance(ByRef SourceString As String, ByRef SearchString As String, ByRef ReplaceString As String) As String

        Dim Pos1 As Integer

        Try

            Pos1 = InStr(1, SourceString, SearchString)

            If Pos1 Then
                ReplaceFirstInstance = Left(SourceString, Pos1 - 1) & ReplaceString & Right(SourceString, Len(SourceString) - (Pos1 - 1) - Len(SearchString))
            Else
                ReplaceFirstInstance = SourceString
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "ReplaceFirstInstance")
            MsgBox("Error: " & ex.Message, , "ReplaceFirstInstance")
            ReplaceFirstInstance = ""
        End Try

    End Function

    ''' <summary>
    ''' Takes the same steps as doRound and gives the same results.
    ''' </summary>
    Public Function MakeRound(ByRef Value As Double, ByRef RStep As Double, ByRef Mode As String) As Double

        Try

            Select Case UCase(Mode)
                Case "DN" ' Round down
                    MakeRound = Int(Value / RStep) * RStep
                Case "UP" ' Round up
                    If Value Mod RStep > 0 Then
                        MakeRound = Int(Value / RStep) * RStep + RStep
                    Else
                        MakeRound = Value
                    End If
            End Select

        Catch ex As Exception
            ProgramError(ex.Message, "MakeRound")
            MsgBox("Error: " & ex.Message, , "MakeRound")
        End Try

    End Function

    ''' <summary>
    ''' Splits CheckNo into its floor, IntegerNo, and the remainder, FractionNo, rounded to five
    ''' places; 3.7 gives 3 and 0.7, and -2.3 gives -3 and 0.7. Math.Round rounds halves to even, so
    ''' the difference from the rounded value can be +0.5 (2.5 rounds to 2) or -0.5 (3.5 rounds to
    ''' 4). The &lt;= 0.5 bound and the minus-one branch still give 2 + 0.5 and 3 + 0.5. A value
    ''' outside the Short range makes CShort throw.
    ''' </summary>
    Public Sub SplitDecimalNoTo5Decimal(ByVal CheckNo As Single, ByRef IntegerNo As Integer, ByRef FractionNo As Single)

        Try
            If (0 < CheckNo - Round(CheckNo, 0)) And (CheckNo - Round(CheckNo, 0) <= 0.5) Then
                IntegerNo = CShort(Round(CheckNo, 0))
                FractionNo = CheckNo - IntegerNo
                FractionNo = Round(FractionNo, 5)
            Else
                If CheckNo - Round(CheckNo, 0) = 0 Then
                    IntegerNo = CShort(Round(CheckNo, 0))
                    FractionNo = 0
                Else
                    IntegerNo = CShort(Round(CheckNo, 0)) - 1
                    FractionNo = CheckNo - IntegerNo
                    FractionNo = Round(FractionNo, 5)
                End If
            End If


        Catch ex As Exception
            ProgramError(ex.Message, "SplitDecimalNoTo5Decimal")
            MsgBox("Error: " & ex.Message, , "SplitDecimalNoTo5Decimal")
        End Try

    End Sub

    ''' <summary>
    ''' Moves the empty entries among the used slots to the end, keeping the non-empty ones at the
    ''' front in their original order; the array size does not change. Each empty entry found shifts
    ''' everything above it down one, and the scan restarts from the beginning. Counter counts the
    ''' shifts, and the method stops once Counter equals UBound, which also ends the repeated
    ''' shifting of empties already at the end. {"a", "", "b", ""} becomes {"a", "b", "", ""}.
    ''' </summary>
    Public Sub RemoveZeroDataInArray(ByRef ArrayData() As String, Optional ByRef CountZero As Integer = 0)

        Dim i As Integer
        Dim j As Integer
        Dim Counter As Integer

        Try
            For i = LBound(ArrayData) To UBound(ArrayData) - 1
                If ArrayData(i) = "" Then
                    CountZero = CountZero + 1
                End If
            Next

            ' CountZero is ByRef and optional, so the count is added to whatever the caller passed
            ' in. When the total equals UBound, every used slot is empty and nothing is moved.
            If CountZero = UBound(ArrayData) Then
                'That mean all are Zero Data in Array so nothing to be Remove
                Exit Sub
            End If

            For i = LBound(ArrayData) To UBound(ArrayData) - 1
                If ArrayData(i) = "" Then
                    'Condition Matched so Update the Array and Decrase--> Upper Dim Value by 1
                    Counter = Counter + 1

                    For j = i To UBound(ArrayData) - 1
                        ArrayData(j) = ArrayData(j + 1)
                    Next j
                    'Again reset the Loop Start Value
                    i = LBound(ArrayData) - 1
                    'If All Zero Data are Removed from the Array then Return
                    If Counter = UBound(ArrayData) Then
                        'That mean all are Zero Data in Array is Removed from Array
                        Exit Sub
                    End If

                End If
            Next

        Catch ex As Exception
            ProgramError(ex.Message, "RemoveZeroDataInArray")
            MsgBox("Error: " & ex.Message, , "RemoveZeroDataInArray")
        End Try

    End Sub

    ''' <summary>
    ''' Joins the used entries 0 to UBound - 1 with Separator; {3, 5, 0} with "," gives "3,5".
    ''' </summary>
    Public Function ReturnIntArrayInFormatString(ByRef ArrayData() As Integer, ByVal Separator As String) As String

        Dim strText As String
        Dim i As Integer

        ReturnIntArrayInFormatString = ""

        Try
            ''Convert String Array to String Formated Data String
            For i = LBound(ArrayData) To UBound(ArrayData) - 1
                ' strText starts as Nothing, which VB compares as equal to "", so the first entry
                ' is written without a separator.
                If strText = "" Then
                    strText = CStr(ArrayData(i))
                Else
                    strText = strText & Separator & CStr(ArrayData(i))
                End If
            Next i

            ReturnIntArrayInFormatString = strText

        Catch ex As Exception
            ProgramError(ex.Message, "ReturnIntArrayInFormatString")
            MsgBox("Error: " & ex.Message, , "ReturnIntArrayInFormatString")
            ReturnIntArrayInFormatString = ""
        End Try

    End Function

    ''' <summary>
    ''' Joins the used string entries with Separator. Leading empty entries are dropped, because the
    ''' next non-empty entry still finds strText empty. Later empty entries leave doubled
    ''' separators, so {"", "a", "", "b", ""} gives "a,,b".
    ''' </summary>
    Public Function ReturnArrayInFormatString(ByRef ArrayData() As String, ByVal Separator As String) As String

        Dim strText As String
        Dim i As Integer

        ReturnArrayInFormatString = ""

        Try
            strText = ""
            ''Convert String Array to String Formated Data String
            For i = LBound(ArrayData) To UBound(ArrayData) - 1
                If strText = "" Then
                    strText = ArrayData(i)
                Else
                    strText = strText & Separator & ArrayData(i)
                End If
            Next i
            ReturnArrayInFormatString = strText

        Catch ex As Exception
            ProgramError(ex.Message, "ReturnArrayInFormatString")
            MsgBox("Error: " & ex.Message, , "ReturnArrayInFormatString")
            ReturnArrayInFormatString = ""
        End Try

    End Function

    ''' <summary>
    ''' Joins entries startPos to endPos, counted from 1, with Separator, writing EmptyData (default
    ''' "*") for each empty entry so every position stays visible; {"a", "", "c"} with positions 1
    ''' to 3 and "," gives "a,*,c". A position beyond the array throws, and the catch returns "".
    ''' </summary>
    Public Function ReturnArrayInFormatStringByGivenStartEnd(ByRef ArrayData() As String, ByVal Separator As String, ByVal startPos As Integer, ByVal endPos As Integer, Optional ByVal EmptyData As String = "") As String

        Dim strText As String
        Dim i As Integer

        ReturnArrayInFormatStringByGivenStartEnd = ""

        Try
            'if empty data is none then setting it as aesterix "*" iamge
            If EmptyData = "" Then EmptyData = "*"
            strText = ""

            '' Convert String Array to String Formated Data String
            For i = startPos - 1 To endPos - 1
                If strText = "" Then
                    If ArrayData(i) <> "" Then
                        strText = ArrayData(i)
                    Else
                        strText = EmptyData
                    End If
                Else
                    If ArrayData(i) <> "" Then
                        strText = strText & Separator & ArrayData(i)
                    Else
                        strText = strText & Separator & EmptyData
                    End If
                End If
            Next i
            ReturnArrayInFormatStringByGivenStartEnd = strText

        Catch ex As Exception
            ProgramError(ex.Message, "ReturnArrayInFormatStringByGivenStartEnd")
            MsgBox("Error: " & ex.Message, , "ReturnArrayInFormatStringByGivenStartEnd")
            ReturnArrayInFormatStringByGivenStartEnd = ""
        End Try

    End Function

    ''' <summary>
    ''' Compacts the array with RemoveZeroDataInArray, counts the empty used entries, which are now
    ''' all at the end, and trims them off while keeping one spare top slot. {"a", "", "b", ""} is
    ''' compacted to {"a", "b", "", ""}, one empty used entry is found, and the array becomes {"a",
    ''' "b", ""}. When every used entry is empty, the array is recreated as a blank two-slot array.
    ''' </summary>
    Public Sub ReduceArrayDimForEmptyData(ByRef ArrayData() As String)

        Dim i As Integer, j As Integer
        Dim EmptyData As Integer

        Try
            'First Squeez Array data.....if there is any Empty Data present in it then it will be removed
            RemoveZeroDataInArray(ArrayData)

            'Find No or Count of Empty Data
            For i = UBound(ArrayData) - 1 To LBound(ArrayData) Step -1
                If ArrayData(i) = "" Then
                    EmptyData = EmptyData + 1
                Else
                    j = i
                End If
            Next i

            'Squeez If All data are empty in Array
            If EmptyData = UBound(ArrayData) Then
                ReDim ArrayData(1)
                Exit Sub
            End If

            'Redeem Array Data to its new actual Dim
            ReDim Preserve ArrayData(UBound(ArrayData) - EmptyData + 1 - 1)
            Exit Sub

        Catch ex As Exception
            ProgramError(ex.Message, "ReduceArrayDimForEmptyData")
            MsgBox("Error: " & ex.Message, , "ReduceArrayDimForEmptyData")
        End Try

    End Sub

    ''' <summary>
    ''' Parses both separator lists into spare-slot Single arrays and pads the shorter one with
    ''' zeros, using ReDim Preserve, to the longer length. It then takes the larger value of each
    ''' pair as text and joins the results with the same separator. "1,5,3" and "2,4" give "2,5,3".
    ''' An empty input keeps its ReDim (1) array and so counts as a single 0.
    ''' </summary>
    Public Function ReturnMaxNumericStringFormatData(ByVal String1 As String, ByVal String2 As String, ByVal Separator As String) As String

        Dim Value1() As Single
        Dim Value2() As Single
        Dim LoopTime As Integer
        Dim i As Integer
        Dim strData() As String

        Try
            'This function will compare the Data & Return the Max Data in TextForm with Same Type of Seperator
            ReDim Value1(1)
            ReDim Value2(1)

            'Convert String Data to Array
            ConvertStringToSngArray(String1, Value1, Separator)
            ConvertStringToSngArray(String2, Value2, Separator)

            'Find No of LoopTime
            LoopTime = UBound(Value1)
            If LoopTime < UBound(Value2) Then LoopTime = UBound(Value2)

            ReDim Preserve Value1(LoopTime)
            ReDim Preserve Value2(LoopTime)
            ReDim strData(LoopTime)

            For i = 0 To LoopTime - 1
                If Value1(i) <= Value2(i) Then
                    strData(i) = Value2(i)
                Else
                    strData(i) = Value1(i)
                End If
            Next i

            ReturnMaxNumericStringFormatData = ReturnArrayInFormatString(strData, Separator)

        Catch ex As Exception
            ProgramError(ex.Message, "ReturnMaxNumericStringFormatData")
            MsgBox("Error: " & ex.Message, , "ReturnMaxNumericStringFormatData")
            ReturnMaxNumericStringFormatData = ""
        End Try

    End Function

    ''' <summary>
    ''' Takes the value-by-value minimum, with the same parsing and zero padding as
    ''' ReturnMaxNumericStringFormatData. With blIncludeZeroValue False, a 0 loses to the other
    ''' value, so 0 only appears when both values are 0: "0,3" and "2,1" give "2,1", and with the
    ''' flag True they give "0,1". Zeros added by padding are treated the same way.
    ''' </summary>
    Public Function ReturnMinNumericStringFormatData(ByVal String1 As String, ByVal String2 As String, ByVal Separator As String, ByVal blIncludeZeroValue As Boolean) As String

        Dim Value1() As Single
        Dim Value2() As Single
        Dim LoopTime As Integer
        Dim i As Integer
        Dim strData() As String

        Try
            'This function will compare the Data & Return the Min Data in TextForm with Same Type of Seperator
            ReDim Value1(1)
            ReDim Value2(1)

            'Convert String Data to Array
            ConvertStringToSngArray(String1, Value1, Separator)
            ConvertStringToSngArray(String2, Value2, Separator)

            'Find No of LoopTime
            LoopTime = UBound(Value1)
            If LoopTime < UBound(Value2) Then LoopTime = UBound(Value2)

            ReDim Preserve Value1(LoopTime)
            ReDim Preserve Value2(LoopTime)
            ReDim strData(LoopTime)

            For i = 0 To LoopTime - 1
                If Value1(i) >= Value2(i) Then
                    'Also Consider the Zero Value as Minimum & Try to Ignor it As Minimum.But Whne All No Are Zero then it will Ignore it 
                    If blIncludeZeroValue = False Then
                        If Value2(i) <> 0 Then
                            strData(i) = Value2(i)
                        Else
                            strData(i) = Value1(i)
                        End If
                    Else
                        'Consider Zero Vakue As a Minimum Value
                        strData(i) = Value2(i)
                    End If
                Else
                    'Also Consider the Zero Value as Minimum & Try to Ignor it As Minimum.But Whne All No Are Zero then it will Ignore it 
                    If blIncludeZeroValue = False Then
                        If Value1(i) <> 0 Then
                            strData(i) = Value1(i)
                        Else
                            strData(i) = Value2(i)
                        End If
                    Else
                        'Consider Zero Vakue As a Minimum Value
                        strData(i) = Value1(i)
                    End If
                End If
            Next i

            ReturnMinNumericStringFormatData = ReturnArrayInFormatString(strData, Separator)

        Catch ex As Exception
            ProgramError(ex.Message, "ReturnMinNumericStringFormatData")
            MsgBox("Error: " & ex.Message, , "ReturnMinNumericStringFormatData")
            ReturnMinNumericStringFormatData = ""
        End Try

    End Function

    ''' <summary>
    ''' Parses the four lists into zero-padded Single arrays. The text returned holds the larger of
    ''' StartA and EndA at each position; for example "1,5" and "3,2" give "3,5".
    ''' </summary>
    Public Function OverWritenumericStringFormatData(ByVal StartA As String, ByVal EndA As String, ByVal StartB As String, ByVal EndB As String, ByVal Separator As String) As String

        Dim ValueStartA() As Single
        Dim ValueEndA() As Single
        Dim ValueStartB() As Single
        Dim ValueEndB() As Single
        Dim LoopTime As Integer
        Dim i As Integer
        Dim strData() As String
        Dim strData2() As String

        Try
            'This function will compare the Data & Return the Max Data in TextForm with Same Type of Seperator
            ReDim ValueStartA(1)
            ReDim ValueEndA(1)
            ReDim ValueStartB(1)
            ReDim ValueEndB(1)

            'Convert String Data to Array
            ConvertStringToSngArray(StartA, ValueStartA, Separator)
            ConvertStringToSngArray(EndA, ValueEndA, Separator)
            ConvertStringToSngArray(StartB, ValueStartB, Separator)
            ConvertStringToSngArray(EndB, ValueEndB, Separator)

            'Find No of LoopTime
            LoopTime = UBound(ValueStartA)
            If LoopTime < UBound(ValueEndA) Then LoopTime = UBound(ValueEndA)
            If LoopTime < UBound(ValueEndB) Then LoopTime = UBound(ValueEndB)

            ReDim Preserve ValueStartA(LoopTime)
            ReDim Preserve ValueEndA(LoopTime)
            ReDim strData(LoopTime)

            ReDim Preserve ValueStartB(LoopTime)
            ReDim Preserve ValueEndB(LoopTime)
            ReDim strData2(LoopTime)

            For i = 0 To LoopTime - 1
                If ValueStartA(i) <= ValueEndA(i) Then
                    strData(i) = ValueEndA(i)
                Else
                    strData(i) = ValueStartA(i)
                End If
            Next i

            For i = 0 To LoopTime - 1
                If ValueStartB(i) <= ValueEndB(i) Then
                    strData2(i) = ValueEndB(i)
                Else
                    strData2(i) = ValueStartB(i)
                End If
            Next i

            OverWritenumericStringFormatData = ReturnArrayInFormatString(strData, Separator)

        Catch ex As Exception
            ProgramError(ex.Message, "OverWritenumericStringFormatData")
            MsgBox("Error: " & ex.Message, , "OverWritenumericStringFormatData")
            OverWritenumericStringFormatData = ""
        End Try

    End Function

    ''' <summary>
    ''' Returns the length of the longest field; "ab,cdef,g" with "," gives 4, and empty Data gives
    ''' 0.
    ''' </summary>
    Public Function CalcMaxWidthFromData(ByVal Data As String, ByVal Separator As String) As Integer

        Dim i As Integer
        Dim dataNo As Integer
        Dim CurrentData As String
        Dim MaxTextWidth As Integer

        Try

            dataNo = CountWords(Data, Separator)

            For i = 1 To dataNo
                CurrentData = Field(Data, Separator, i)
                If MaxTextWidth < Len(CurrentData) Then
                    MaxTextWidth = Len(CurrentData)
                End If
            Next i

            CalcMaxWidthFromData = MaxTextWidth

        Catch ex As Exception
            ProgramError(ex.Message, "CalcMaxWidthFromData")
            MsgBox("Error: " & ex.Message, , "CalcMaxWidthFromData")
        End Try

    End Function

    ''' <summary>
    ''' Joins NoRepeat copies of PrintText; a count of 0 or less gives "".
    ''' </summary>
    Public Function PrintRepeatText(ByVal PrintText As String, ByVal NoRepeat As Integer) As String

        Dim i As Integer
        Dim strData As String

        strData = ""
        Try
            For i = 1 To NoRepeat
                strData = strData & PrintText
            Next i

            PrintRepeatText = strData

        Catch ex As Exception
            ProgramError(ex.Message, "PrintRepeatText")
            MsgBox("Error: " & ex.Message, , "PrintRepeatText")
            PrintRepeatText = ""
        End Try

    End Function

    ''' <summary>
    ''' Pads a text line so that NewText, trimmed, starts at column TabPos, counted from 1.
    ''' CurrentText is updated to the whole line, and only the added part is returned, or the whole
    ''' line when CurrentText was empty. "ab" with TabPos 5 and " x " gets two spaces, CurrentText
    ''' becomes "ab  x", and "  x" is returned. When blank is 1 or less, no spaces are added and
    ''' NewText follows the existing text directly.
    ''' </summary>
    Public Function RTF_TextByTabNo(ByRef CurrentText As String, ByVal TabPos As Integer, ByVal NewText As String) As String

        Dim poslen As Integer
        Dim blank As Integer
        Dim i As Integer
        Dim strData As String
        Dim strReturnData As String

        Try
            'This process is to Generate the Line upto the startes of newtext value
            poslen = Len(CurrentText)

            strData = CurrentText
            blank = TabPos - poslen

            'Add required Space Charecter to format the newtext
            For i = 1 To blank - 1
                If i = 1 Then
                    strData = strData & " "
                Else
                    strData = strData & " "
                End If
            Next i

            'Add newtext in the line
            strData = strData & Trim(NewText)

            If CurrentText = "" Then
                strReturnData = strData
            Else
                strReturnData = Mid(strData, Len(CurrentText) + 1, Len(strData))
            End If

            'Reset the String Data with Newtext
            CurrentText = strData

            RTF_TextByTabNo = strReturnData

        Catch ex As Exception
            ProgramError(ex.Message, "RTF_TextByTabNo")
            MsgBox("Error: " & ex.Message, , "RTF_TextByTabNo")
            RTF_TextByTabNo = ""
        End Try

    End Function

    ''' <summary>
    ''' Any fractional part, used directly as the If condition, makes the value the truncated part
    ''' plus one: 2.3 gives 3, and -2.3 gives -2 + 1 = -1. Whole values stay as they are. number is
    ''' ByRef, so the caller's variable is changed too.
    ''' </summary>
    Public Function RoundUpNo(ByRef number As Single) As Integer

        Try
            If number - Fix(number) Then
                number = Fix(number) + 1
            End If
            RoundUpNo = number

        Catch ex As Exception
            ProgramError(ex.Message, "RoundUpNo")
            MsgBox("Error: " & ex.Message, , "RoundUpNo")
        End Try

    End Function

    ''' <summary>
    ''' Truncates toward zero with Fix, so 2.7 gives 2 and -2.7 gives -2; the caller's number is
    ''' changed too.
    ''' </summary>
    Public Function RoundDownNo(ByRef number As Single) As Integer

        Try
            If number - Fix(number) Then
                number = Fix(number)
            End If
            RoundDownNo = number

        Catch ex As Exception
            ProgramError(ex.Message, "RoundDownNo")
            MsgBox("Error: " & ex.Message, , "RoundDownNo")
        End Try

    End Function

    ''' <summary>
    ''' Returns the largest of the used entries 0 to UBound - 1. The search starts from 0, so an
    ''' array holding only negative values gives 0.
    ''' </summary>
    Public Function MaxNoInIntegerArrayData(ByRef BarData() As Integer) As Integer

        Dim i As Integer
        Dim max As Integer
        Dim MaxNo As Integer

        Try

            For i = LBound(BarData) To UBound(BarData) - 1
                If BarData(i) > max Then max = BarData(i)
            Next i

            MaxNo = max
            MaxNoInIntegerArrayData = MaxNo

        Catch ex As Exception
            ProgramError(ex.Message, "MaxNoInIntegerArrayData")
            MsgBox("Error: " & ex.Message, , "MaxNoInIntegerArrayData")
        End Try

    End Function

    ''' <summary>
    ''' Linear interpolation: the fraction of the way CurrentX lies from XLower to Xupper is applied
    ''' to the range from YLower to YUpper. (0, 5, 10, 100, 200) gives 150. Equal X bounds divide a
    ''' Single by zero, which yields Infinity or NaN rather than an exception.
    ''' </summary>
    Public Function InterPolationY(ByVal XLower As Single, ByVal CurrentX As Single, ByVal Xupper As Single, ByVal YLower As Single, ByVal YUpper As Single) As Single

        Try
            InterPolationY = (((CurrentX - XLower) / (Xupper - XLower)) * (YUpper - YLower)) + YLower

        Catch ex As Exception
            ProgramError(ex.Message, "InterPolationY")
            MsgBox("Error: " & ex.Message, , "InterPolationY")
        End Try

    End Function

    ''' <summary>
    ''' Returns False and sets ReturnChar as soon as Text contains any character with a code from 0
    ''' to 47, 58 to 64, 91 to 96 or 123 to 127; otherwise it returns True. The codes are tried in
    ''' ascending order, so ReturnChar is the matching character with the lowest code, not the first
    ''' one in Text. Codes above 127 are not tested.
    ''' </summary>
    Public Function CheckForInValidCharacter(ByVal Text As String, ByRef ReturnChar As String) As Boolean

        Dim i As Integer

        Try
            For i = 0 To 47
                If InStr(1, Text, Chr(i)) > 0 Then
                    ReturnChar = Chr(i)
                    CheckForInValidCharacter = False
                    Exit Function

                End If
            Next i

            For i = 58 To 64
                If InStr(1, Text, Chr(i)) > 0 Then
                    ReturnChar = Chr(i)
                    CheckForInValidCharacter = False
                    Exit Function
                End If
            Next i

            For i = 91 To 96
                If InStr(1, Text, Chr(i)) > 0 Then
                    ReturnChar = Chr(i)
                    CheckForInValidCharacter = False
                    Exit Function
                End If
            Next i

            For i = 123 To 127
                If InStr(1, Text, Chr(i)) > 0 Then
                    ReturnChar = Chr(i)
                    CheckForInValidCharacter = False
                    Exit Function
                End If
            Next i


            CheckForInValidCharacter = True


        Catch ex As Exception
            ProgramError(ex.Message, "CheckForInValidCharacter")
            MsgBox("Error: " & ex.Message, , "CheckForInValidCharacter")
        End Try

    End Function

    ''' <summary>
    ''' Builds initials: the first character of InString in upper case, then the upper-cased
    ''' character that follows each occurrence of DeLim. "hello big world" with " " gives "HBW". A
    ''' DeLim at the very end adds nothing, because Mid past the end gives "".
    ''' </summary>
    Public Function GetFirstLetter(ByRef InString As String, ByRef DeLim As String) As String

        Dim MCount As Integer
        Dim returnStr As String

        Try

            ' initialise
            returnStr = UCase(Mid(InString, 1, 1))

            ' now read the rest of the string
            MCount = InStr(InString, DeLim)
            Do While MCount
                returnStr = returnStr & UCase(Mid(InString, MCount + 1, 1))
                MCount = InStr(MCount + 1, InString, DeLim)
            Loop
            GetFirstLetter = returnStr

        Catch ex As Exception
            ProgramError(ex.Message, "GetFirstLetter")
            MsgBox("Error: " & ex.Message, , "GetFirstLetter")
            GetFirstLetter = ""
        End Try

    End Function

    ''' <summary>
    ''' For each used entry of ReplaceArray, the values that StrGroupNo and StrMemberNo hold after
    ''' Fileinfo.GetGroupInfo are joined into a key. Each used SearchArray entry whose key, built
    ''' the same way, is equal is overwritten with the key, a space and StrGeoGroup. Afterwards,
    ''' when beforeNO differs from AfterNO, ReplaceArray entries beforeNO to AfterNO - 1 are
    ''' appended to SearchArray with calc.AddStrArrayData.
    ''' </summary>
    Public Sub SearchArrayAndReplace(ByRef SearchArray() As String, ByRef ReplaceArray() As String, ByVal beforeNO As Integer, ByVal AfterNO As Integer)

        Dim i As Integer
        Dim j As Integer
        Dim StrGeoGroup As String
        Dim StrGroupNo As String
        Dim StrMemberNo As String
        Dim strStartFinal As String
        Dim strEndFinal As String
        Dim strMemberFinal As String


        StrGroupNo = ""
        StrMemberNo = ""
        StrGeoGroup = ""

        strStartFinal = ""
        strEndFinal = ""
        strMemberFinal = ""

        Try

            'Loop Replace Array & Search Through Search Array
            For i = LBound(ReplaceArray) To UBound(ReplaceArray) - 1

                'Get Group No & Member No from Replace Array
                Fileinfo.GetGroupInfo(ReplaceArray(i), StrGroupNo, StrMemberNo, StrGeoGroup)

                'Get Two String from replace Array first startA & EndB to Search in Replace Array
                StrGroupNo = StrGroupNo & StrMemberNo

                'Loop to Search Replace Array and Find Mach
                For j = LBound(SearchArray) To UBound(SearchArray) - 1

                    'Get StartA & EndB String & Group information from Search Array Also
                    Fileinfo.GetGroupInfo(SearchArray(j), strStartFinal, strEndFinal, strMemberFinal)
                    strStartFinal = strStartFinal & strEndFinal

                    'Rewrite Search Array With replace Array
                    If strStartFinal = StrGroupNo Then
                        SearchArray(j) = StrGroupNo & " " & StrGeoGroup

                    End If
                Next j

            Next i

            'Add Array if Its Mismatch in Dim
            If beforeNO <> AfterNO Then
                For i = beforeNO To AfterNO - 1
                    calc.AddStrArrayData(SearchArray, ReplaceArray(i))
                Next i
            End If

        Catch ex As Exception
            ProgramError(ex.Message, "SearchArrayAndReplace")
            MsgBox("Error: " & ex.Message & " - " & ex.Message, , "SearchArrayAndReplace")
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds SearchText without field Position, so ("a,b,c", ",", 2) gives "a,c". A Position
    ''' outside 1 to the field count removes nothing. An empty result so far lets the next field
    ''' start the text without a separator, so leading empty fields also disappear.
    ''' </summary>
    Public Sub DeleteGroupTextWithSeparatorAtPosition(ByRef SearchText As String, ByVal Separator As String, ByVal Position As Integer)

        Dim NoWords As Integer
        Dim i As Integer
        Dim strData As String
        strData = ""

        Try
            NoWords = CountWords(SearchText, Separator)

            For i = 1 To NoWords
                If i <> Position Then
                    If strData = "" Then
                        strData = Field(SearchText, Separator, i)
                    Else
                        strData = strData & Separator & calc.Field(SearchText, Separator, i)
                    End If
                End If
            Next i

            SearchText = strData

        Catch ex As Exception
            ProgramError(ex.Message, "DeleteGroupTextWithSeparatorAtPosition")
            MsgBox("Error: " & ex.Message & " - " & ex.Message, , "DeleteGroupTextWithSeparatorAtPosition")
        End Try

    End Sub

    ''' <summary>
    ''' Reverses the field order in the caller's SearchText, so "a,b,c" becomes "c,b,a". Empty
    ''' fields at the new start are dropped by the same empty-result check.
    ''' </summary>
    Public Sub RevertGroupTextWithSeparator(ByRef SearchText As String, ByVal Separator As String)

        Dim NoWords As Integer
        Dim i As Integer
        Dim strData As String

        strData = ""
        Try

            NoWords = CountWords(SearchText, Separator)

            For i = NoWords To 1 Step -1
                If strData = "" Then
                    strData = Field(SearchText, Separator, i)
                Else
                    strData = strData & Separator & calc.Field(SearchText, Separator, i)
                End If

            Next i

            SearchText = strData

        Catch ex As Exception
            ProgramError(ex.Message, "RevertGroupTextWithSeparator")
            MsgBox("Error: " & ex.Message & " - " & ex.Message, , "RevertGroupTextWithSeparator")
        End Try

    End Sub

    ''' <summary>
    ''' Returns Text up to and including the last character that is neither numeric nor a point, as
    ''' found by SearchLastOccurCharFromLeft; "AB12.5" gives "AB". Text with no such character gets
    ''' -1 as the length, which makes Mid throw, so the catch reports it and "" is returned.
    ''' </summary>
    Public Function GetCharof1stOccurNoFromRight(ByVal Text As String) As String

        Dim No As Integer
        Try
            No = SearchLastOccurCharFromLeft(Text)
            GetCharof1stOccurNoFromRight = Mid(Text, 1, No)

        Catch ex As Exception
            ProgramError(ex.Message, "GetCharof1stOccurNoFromRight")
            MsgBox("Error: " & ex.Message & " - " & ex.Message, , "GetCharof1stOccurNoFromRight")
            GetCharof1stOccurNoFromRight = ""
        End Try

    End Function

End Class
