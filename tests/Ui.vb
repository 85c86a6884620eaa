Imports System.Reflection
Imports System.Threading

''' <summary>
''' Starts the program (ModSlab.Main) on one UI thread, runs each test's work there, and answers
''' the dialogs the program opens: each test queues its answers before it acts. A message box
''' that no answer expects is recorded and closed, and so is any other unexpected modal dialog,
''' so that no test hangs.
''' </summary>
Module Ui
    Private Host As Control
    Private ReadOnly Answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private ReadOnly Seen As New HashSet(Of Form)
    ''' <summary>The texts of the message boxes shown since the last Reset.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>Runs work on the UI thread and waits for it; its exception is thrown here.</summary>
    Sub Run(ByVal work As Action)
        If Host Is Nothing Then Start()
        Dim failure As Exception = Nothing
        Dim done = Host.BeginInvoke(New MethodInvoker(Sub()
                                                          Try
                                                              work()
                                                          Catch ex As Exception
                                                              failure = ex
                                                          End Try
                                                      End Sub))
        If Not done.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("The program did not return: " & String.Join(" | ", Messages))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Clears the queued answers and the recorded messages.</summary>
    Sub Reset()
        SyncLock Answers
            Answers.Clear()
            Messages.Clear()
        End SyncLock
    End Sub

    ''' <summary>Answers the next shown form of type T.</summary>
    Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        Queue(Function(f) TypeOf f Is T, Sub(f) act(CType(f, T)))
    End Sub

    ''' <summary>Answers the next message box with the button whose text is given.</summary>
    Sub AnswerBox(ByVal button As String)
        Queue(AddressOf IsMessageBox, Sub(f) Click(f, button))
    End Sub

    ''' <summary>Answers the next file dialog with a file name, then its Open or Save button.</summary>
    Sub AnswerFile(ByVal fileName As String)
        Queue(Function(f) f.GetType().Assembly Is GetType(Form).Assembly AndAlso Not IsMessageBox(f),
              Sub(f)
                  FileNameBox(f).Text = fileName
                  Click(f, "Save", "Open")
              End Sub)
    End Sub

    Private Sub Queue(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        SyncLock Answers
            Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(match, act))
        End SyncLock
    End Sub

    Private Sub Start()
        Dim ready As New ManualResetEvent(False)
        Dim thread As New Thread(Sub()
                                     Host = New Control()
                                     Dim handle = Host.Handle
                                     Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                                     AddHandler timer.Tick, AddressOf Tick
                                     timer.Start()
                                     ready.Set()
                                     ' The program starts as a user starts it; the tests' work runs
                                     ' inside its main window's message loop.
                                     ModSlab.Main()
                                 End Sub)
        ' Mono finalizes the forms when the runner exits, and fails there on their disposed fonts.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            For Each f In Seen.Concat({FormMain, FormData, FormReinf, FormDefault})
                                                                GC.SuppressFinalize(f)
                                                            Next
                                                        End Sub
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        ready.WaitOne()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Seen.Add(f)
            If Not f.Visible OrElse Handled.Contains(f) Then Continue For
            Dim act As Action(Of Form) = Nothing
            SyncLock Answers
                Dim i = Answers.FindIndex(Function(a) a.Key(f))
                If i >= 0 Then
                    act = Answers(i).Value
                    Answers.RemoveAt(i)
                End If
                If IsMessageBox(f) Then Messages.Add(f.Text & ": " & BoxText(f))
            End SyncLock
            If act Is Nothing AndAlso Not f.Modal Then Continue For
            Handled.Add(f)
            RemoveHandler f.VisibleChanged, AddressOf Hidden
            AddHandler f.VisibleChanged, AddressOf Hidden
            ' Run after this tick returns: the timer does not tick again until then, and the
            ' answer may open a dialog of its own that needs answering.
            Dim shown = f
            If act Is Nothing AndAlso IsMessageBox(f) Then
                act = Sub(box) Click(box, "OK", "No")
            ElseIf act Is Nothing Then
                act = Sub(other) other.Close()
            End If
            Host.BeginInvoke(New MethodInvoker(Sub() act(shown)))
        Next
    End Sub

    '''<summary>A form that closes may be shown again, and is then answered again.</summary>
    Private Sub Hidden(ByVal sender As Object, ByVal e As EventArgs)
        If Not CType(sender, Form).Visible Then Handled.Remove(CType(sender, Form))
    End Sub

    Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Private Function BoxText(ByVal f As Form) As String
        Return CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    ''' <summary>Clicks the first button of the form whose text is one of those given.</summary>
    Sub Click(ByVal f As Form, ByVal ParamArray texts() As String)
        For Each caption In texts
            Dim b = FindControl(Of Button)(f, caption)
            If b IsNot Nothing Then
                b.PerformClick()
                Exit Sub
            End If
        Next
        f.Close()
    End Sub

    '''<summary>The file name box of Mono's file dialog: its one editable combo box.</summary>
    Private Function FileNameBox(ByVal parent As Control) As ComboBox
        For Each c As Control In parent.Controls
            If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Return CType(c, ComboBox)
            Dim found = FileNameBox(c)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Function FindControl(Of T As Control)(ByVal parent As Control, Optional ByVal text As String = Nothing) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso (text Is Nothing OrElse c.Text.Replace("&", "") = text) Then Return CType(c, T)
            Dim found = FindControl(Of T)(c, text)
            If found IsNot Nothing Then Return found
        Next
        If TypeOf parent Is Form AndAlso parent.GetType().Name = "MessageBoxForm" Then
            Dim buttons = CType(parent.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(parent), Button())
            For Each b In buttons
                If b IsNot Nothing AndAlso TypeOf b Is T AndAlso (text Is Nothing OrElse b.Text.Replace("&", "") = text) Then Return CType(CObj(b), T)
            Next
        End If
        Return Nothing
    End Function
End Module
