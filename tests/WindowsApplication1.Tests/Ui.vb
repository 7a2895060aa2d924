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

    ' Form1's default instance, shown as the program shows it at start.
    Public Function ShownForm1() As Global.WindowsApplication1.Form1
        Dim f = Global.WindowsApplication1.My.MyProject.Forms.Form1
        f.Show()
        Return f
    End Function
End Module
