Imports System.Threading

' Windows Forms on Mono wants one thread, so no test runs beside another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs the tests' form code on one thread with its own message loop, as the program runs.
Module Ui
    Private ReadOnly Host As Control = StartHost()

    Private Function StartHost() As Control
        Dim ready As New ManualResetEvent(False)
        Dim made As Control = Nothing
        Dim t As New Thread(Sub()
                                made = New Control()
                                made.CreateControl()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        Return made
    End Function

    Public Sub Run(ByVal action As Action)
        Dim failure As Exception = Nothing
        Host.Invoke(New MethodInvoker(Sub()
                                          Try
                                              action()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' A new default instance of Form1, shown as the program shows it at start.
    Public Function ShownForm1() As Global.WindowsApplication1.Form1
        With Global.WindowsApplication1.My.MyProject.Forms
            .LineChartDemo = Nothing
            .Form4 = Nothing
            .Form1 = Nothing
            .Form1.Show()
            Return .Form1
        End With
    End Function

    ' Lets the message loop run, so that windows paint as they do for a user.
    Public Sub Wait(ByVal milliseconds As Integer)
        Dim stopAt As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < stopAt
    End Sub

    ' Runs action while a timer answers each modal dialog that it opens, in turn, with the next of
    ' replies: the reply is typed into the dialog's text box or file name box (Nothing leaves it),
    ' then OK or Open. Returns the message of each dialog.
    Public Function Answering(ByVal action As Action, ByVal ParamArray replies As String()) As List(Of String)
        Dim seen As New List(Of String)
        Dim shown As New Dictionary(Of Form, Date)
        Dim answered As New Dictionary(Of Form, Date)
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If Not f.Modal Then Continue For
                                       If answered.ContainsKey(f) Then
                                           ' Still open long after its answer: cancelled, so that the test fails rather than hangs.
                                           If Now > answered(f).AddSeconds(5) Then f.DialogResult = DialogResult.Cancel
                                       ElseIf Not shown.ContainsKey(f) Then
                                           shown.Add(f, Now)
                                       ElseIf Now > shown(f).AddMilliseconds(300) Then
                                           ' Answered once it has had time to show itself, as a user sees it.
                                           answered.Add(f, Now)
                                           seen.Add(MessageOf(f))
                                           Dim reply = If(seen.Count <= replies.Length, replies(seen.Count - 1), Nothing)
                                           Dim dialog = f
                                           ' Answered from the message loop, so that a dialog the answer opens is answered too.
                                           Host.BeginInvoke(New MethodInvoker(Sub()
                                                                                  If reply IsNot Nothing Then
                                                                                      Controls(dialog).First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = reply
                                                                                  End If
                                                                                  If dialog.AcceptButton Is Nothing Then dialog.DialogResult = DialogResult.OK Else dialog.AcceptButton.PerformClick()
                                                                              End Sub))
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return seen
    End Function

    Private Function MessageOf(ByVal f As Form) As String
        Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If text IsNot Nothing Then Return CStr(text.GetValue(f))
        Return String.Join(" ", Controls(f).OfType(Of Label)().Select(Function(l) l.Text))
    End Function

    Public Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function
End Module
