Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Public Class clsControlReadWrite

    '-------------------------------------------------------------------------------
    ' CheckBox Read/Write Functions
    '-------------------------------------------------------------------------------
    Public Sub ReadCheckBox(ByRef Check As CheckBox, ByVal Value As Boolean)
        'Read the value from Value into the Check Box
        '   Check = The Check Box on the form
        '   Value = Variable to read FROM

        Try
            If Value = True Then
                Check.Checked = True
            Else
                Check.Checked = False
            End If

        Catch ex As Exception
            ' Errors are logged and shown, not rethrown, so the caller carries on with the box
            ' unchanged.
            calc.ProgramError(ex.Message, "ReadCheckBox")
            MsgBox("Error: " & ex.Message, , "ReadCheckBox")
        End Try
    End Sub
    ''' <summary>
    ''' Value is ByRef, so the caller's own variable receives the box state. If reading the box
    ''' fails, that variable keeps its earlier value.
    ''' </summary>
    Public Sub WriteCheckBox(ByRef Check As CheckBox, ByRef Value As Boolean)
        'Write the value from the Check Box into Value
        '   Check = The Check Box on the form
        '   Value = Variable to write TO
        Try
            If Check.Checked = True Then
                Value = True
            Else
                Value = False
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "WriteCheckBox")
            MsgBox("Error: " & ex.Message, , "WriteCheckBox")
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' Boolean Read/Write Functions
    '-------------------------------------------------------------------------------
    Public Sub ReadBoolean(ByRef Check As Boolean, ByVal Value As String)
        'Read Value from the file as a "True" or "False" string
        '   Value = Equipment Type String "TRUE" or "FALSE"
        '   Check = The Variable TRUE or FALSE
        Try
            ' Starts False so that any string other than "TRUE" or "FALSE", including an empty
            ' one, still leaves a defined result.
            Check = False
            If Value = "TRUE" Then
                Check = True
            ElseIf Value = "FALSE" Then
                Check = False
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "ReadBoolean")
            MsgBox("Error: " & ex.Message, , "ReadBoolean")
        End Try
    End Sub

    Public Function ReadYesNo(ByRef Value As String) As Boolean
        'Read Value from the file as a "Yes" or "No" string
        '   Value = Equipment Type String "Yes" or "No"
        '   Returns the BOOLEAN value if the string is "Yes" (TRUE) or "No" (FALSE)
        Try
            ' Any string other than "Yes" or "No" matches neither branch. The function then
            ' ends without a Return and yields the Boolean default, False.
            If Value = "Yes" Then
                Return True
            ElseIf Value = "No" Then
                Return False
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "ReadYesNo")
            MsgBox("Error: " & ex.Message, , "ReadYesNo")
        End Try
    End Function

    Public Function WriteBoolean(ByRef Check As Boolean) As String
        'Write Value as a "True" or "False" string to the file
        '   Value = Equipment Type Variable TRUE or FALSE
        '   Check = The String "TRUE" or "FALSE"
        Try
            ' This writes the "TRUE"/"FALSE" pair that ReadBoolean parses. Keep the two
            ' spellings in step.
            If Check = True Then
                Return "TRUE"
            Else
                Return "FALSE"
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "WriteBoolean")
            MsgBox("Error: " & ex.Message, , "WriteBoolean")
            ' The empty string is returned only when the handler runs, so callers can tell it
            ' apart from a real value.
            Return ""
        End Try
    End Function

    Public Function WriteYesNo(ByRef Check As Boolean) As String
        'Write Value as a "Yes" or "No" string to the file
        '   Value = Equipment Type Variable TRUE or FALSE
        '   Check = The String "Yes" or "No"
        Try
            ' This writes the "Yes"/"No" pair that ReadYesNo parses.
            If Check = True Then
                Return "Yes"
            Else
                Return "No"
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "WriteYesNo")
            MsgBox("Error: " & ex.Message, , "WriteYesNo")
            Return ""
        End Try
    End Function

    '-------------------------------------------------------------------------------
    ' RadioButton Read/Write Functions
    '-------------------------------------------------------------------------------
    Public Sub ReadRadioButton(ByRef Check As RadioButton, ByVal Value As Boolean)
        'Read the value from Value into the Check Box
        '   Check = The RadioButton on the form
        '   Value = Variable to read FROM

        Try
            ' Setting a RadioButton to True unchecks the others in its container when
            ' AutoCheck is on. Setting it to False checks none of them, so a group can end
            ' with nothing selected.
            If Value = True Then
                Check.Checked = True
            Else
                Check.Checked = False
            End If

        Catch ex As Exception
            calc.ProgramError(ex.Message, "ReadRadioButton")
            MsgBox("Error: " & ex.Message, , "ReadRadioButton")
        End Try
    End Sub
    ''' <summary>
    ''' Value is ByRef and receives this button's state only. Each button in a group needs its
    ''' own call.
    ''' </summary>
    Public Sub WriteRadioButton(ByRef Check As RadioButton, ByRef Value As Boolean)
        'Write the value from the Check Box into Value
        '   Check = The CheckBox on the form
        '   Value = Variable to write TO
        Try
            If Check.Checked = True Then
                Value = True
            Else
                Value = False
            End If
        Catch ex As Exception
            calc.ProgramError(ex.Message, "WriteRadioButton")
            MsgBox("Error: " & ex.Message, , "WriteRadioButton")
        End Try
    End Sub

End Class
