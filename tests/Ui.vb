' Starts a program through its own Main on a thread of its own, as its UI thread, and runs act once
' its first window is up; then ends the program if act left it running. Every message box shown
' meanwhile is closed at once, and its text returned; a failure anywhere in the program fails the test.
Friend Module Ui
    Public Function Start(ByVal main As Action(Of String()), ByVal act As Action) As List(Of String)
        Dim messages As New List(Of String)
        Dim failure As Exception = Nothing
        Dim closeMessageBoxes As EventHandler =
            Sub(sender, e)
                For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    messages.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                    box.Close()
                Next
            End Sub
        Dim program As New Threading.Thread(
            Sub()
                Dim timer As New Timer With {.Interval = 300}
                AddHandler timer.Tick, Sub()
                                           timer.Stop()
                                           Try
                                               act()
                                           Finally
                                               Application.Exit()
                                           End Try
                                       End Sub
                Dim keepFailure As Threading.ThreadExceptionEventHandler = Sub(sender, e) failure = If(failure, e.Exception)
                AddHandler Application.ThreadException, keepFailure
                AddHandler Application.Idle, closeMessageBoxes
                timer.Start()
                Try
                    main(New String() {})
                Catch ex As Exception
                    failure = If(failure, ex)
                Finally
                    RemoveHandler Application.Idle, closeMessageBoxes
                    RemoveHandler Application.ThreadException, keepFailure
                End Try
            End Sub)
        program.SetApartmentState(Threading.ApartmentState.STA)
        program.Start()
        program.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Return messages
    End Function
End Module
