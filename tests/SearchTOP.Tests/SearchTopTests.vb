<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' SearchTOP's jobs, each from the program's own start, with no serial stored unless a test stores
' one. The vendor's hosts are the stand-in server, this process's proxy.
Public Class SearchTopTests
    ''' <summary>
    ''' Starts the test server on a free port, serving from the temp folder. It becomes the default
    ''' proxy for every WebRequest in this process, which includes the program's thread, so the
    ''' program's own plain-HTTP URLs reach the server unchanged.
    ''' </summary>
    Shared Sub New()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", VendorServer.VendorServer.Start(0, IO.Path.GetTempPath()))
    End Sub

    ''' <summary>
    ''' Runs SearchTOP1 through its real Main and returns the texts of the message boxes it showed,
    ''' in order.
    ''' </summary>
    Private Shared Function Start(ByVal act As Action) As List(Of String)
        Return Ui.Start(AddressOf SearchTOP1.My.MyApplication.Main, act)
    End Function

    ''' <summary>
    ''' Returns Nothing when no form of type T is open; if two are open, SingleOrDefault throws and
    ''' the test fails.
    ''' </summary>
    Private Shared Function Open(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().SingleOrDefault()
    End Function

    ''' <summary>
    ''' Requests is shared by every test. Test parallelization is turned off, so the last entry is
    ''' always this test's own request.
    ''' </summary>
    Private Shared Function LastRequest() As String
        Return VendorServer.VendorServer.Requests.Last()
    End Function

    ''' <summary>
    ''' Reads the same value that MyApplication checks at start; it is Nothing when absent.
    ''' </summary>
    Private Shared Function StoredSerial() As Object
        Return Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP", Nothing)
    End Function

    <Fact>
    Public Sub WithoutSerialTheRegistrationWindowShowsAndTheMainWindowStaysHidden()
        Start(Sub()
                  ' Form1 is open and FrmMain is hidden, because ShowRegistration hides FrmMain on
                  ' its Shown event.
                  Assert.True(Open(Of Form1)().Visible)
                  Assert.False(Open(Of FrmMain)().Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub WithSerialStoredTheMainWindowShows()
        ' The serial must be stored before Start, because it is only read when the main form is
        ' created. Finally removes it so that the other tests start unregistered.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP", "serial of this test")
        Try
            Start(Sub()
                      Assert.True(Open(Of FrmMain)().Visible)
                      ' Form1 was never shown, so it does not appear in OpenForms.
                      Assert.Null(Open(Of Form1)())
                  End Sub)
        Finally
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True).DeleteValue("bribeRelSearchTOP")
        End Try
    End Sub

    <Fact>
    Public Sub Form1RegisterNamesTheFirstEmptyFieldThenTheLicenceServerRefuses()
        Dim messages = Start(Sub()
                                 Dim form = Open(Of Form1)()
                                 ' Each click fills one more field than the one before, so four
                                 ' clicks each hit a different empty field, and the fifth click
                                 ' reaches the server.
                                 form.Button2.PerformClick()
                                 form.UserName.Text = "Wang Da"
                                 form.Button2.PerformClick()
                                 form.sn.Text = "ABC-123"
                                 form.Button2.PerformClick()
                                 form.Tel.Text = "0912345678"
                                 form.Button2.PerformClick()
                                 form.email.Text = "a@b.example"
                                 form.Button2.PerformClick()
                                 Assert.True(form.Visible)
                             End Sub)
        ' The four prompts come in field order, followed by the server's refusal.
        Assert.Equal({"請輸入註冊人姓名", "請輸入產品搜權碼", "請輸入註冊手機號碼", "請輸入Email 信箱", "產品授權碼錯誤！"}, messages)
        ' Unlike RegistrationForm's request, this one goes to a different host and sends the
        ' email's @ escaped as %40.
        Assert.Matches("^http://reg\.vendor\.example/SN\.php\?DeviceID=\S+&sn=ABC-123&UserName=Wang%20Da&Tel=0912345678&PC=yes&&email=a%40b\.example$", LastRequest())
        ' A refusal leaves the registry value unset.
        Assert.Null(StoredSerial())
    End Sub

    <Fact>
    Public Sub Form1RegisterWithTheLicenceServerOutOfReachShowsTheMainWindow()
        ' The proxy points at a port whose listener was just stopped, so the connection is
        ' refused. The proxy is process-wide, so Finally restores it.
        Dim proxy = Net.WebRequest.DefaultWebProxy
        Dim closed As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        closed.Start()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", CType(closed.LocalEndpoint, Net.IPEndPoint).Port)
        closed.Stop()
        Try
            Dim messages = Start(Sub()
                                     Dim form = Open(Of Form1)()
                                     form.UserName.Text = "Wang Da"
                                     form.sn.Text = "ABC-123"
                                     form.Tel.Text = "0912345678"
                                     form.email.Text = "a@b.example"
                                     form.Button2.PerformClick()
                                     ' The failed request shows no message; the window closes and
                                     ' FrmMain appears, which is why the message list stays empty.
                                     Assert.True(form.IsDisposed)
                                     Assert.True(Open(Of FrmMain)().Visible)
                                 End Sub)
            Assert.Empty(messages)
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Public Sub Form1CancelEndsTheProgram()
        Start(Sub()
                  Dim main = Open(Of FrmMain)(), form = Open(Of Form1)()
                  form.Button1.PerformClick()
                  Assert.True(form.IsDisposed)
                  ' Cancel disposes the main window too, not just Form1.
                  Assert.True(main.IsDisposed)
              End Sub)
    End Sub

    ' Maximized can't be seen here: with no window manager, X keeps the window's size.
    <Fact>
    Public Sub Form1TrialOpensTheRegistrationWindow()
        Start(Sub()
                  Dim form = Open(Of Form1)()
                  form.Button3.PerformClick()
                  Assert.True(form.IsDisposed)
                  Assert.True(Open(Of RegistrationForm)().Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub Form1BuyOpensTheRegistrationWindow()
        Start(Sub()
                  Dim form = Open(Of Form1)()
                  form.Button4.PerformClick()
                  Assert.True(form.IsDisposed)
                  Assert.True(Open(Of RegistrationForm)().Visible)
              End Sub)
    End Sub

    ' A press on the close box (WM_NCLBUTTONDOWN on HTCLOSE).
    <Fact>
    Public Sub Form1CloseBoxEndsTheProgram()
        Start(Sub()
                  Dim main = Open(Of FrmMain)(), form = Open(Of Form1)()
                  Dim closeBoxDown = Message.Create(form.Handle, &HA1, New IntPtr(20), IntPtr.Zero)
                  ' WndProc is protected, so reflection is used to feed the message straight into
                  ' Form1's override, as a click would.
                  GetType(Form1).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {closeBoxDown})
                  Assert.True(form.IsDisposed)
                  Assert.True(main.IsDisposed)
              End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationFormRegisterSendsTheFieldsAsTypedAndTheLicenceServerRefuses()
        Dim messages = Start(Sub()
                                 Open(Of Form1)().Button3.PerformClick()
                                 Dim form = Open(Of RegistrationForm)()
                                 ' Index 1 is the tab that holds the registration fields and
                                 ' buttons.
                                 form.TabControl1.SelectedIndex = 1
                                 form.Button2.PerformClick()
                                 form.UserName.Text = "Wang Da"
                                 form.SerialNumberTextBox.Text = "ABC-123"
                                 form.PhoneTextBox.Text = "0912345678"
                                 form.email.Text = "a@b.example"
                                 form.Button2.PerformClick()
                             End Sub)
        ' The first click finds the name empty; after every field is filled, the second click gets
        ' the refusal.
        Assert.Equal({"請輸入註冊人姓名", "產品授權碼錯誤！"}, messages)
        ' Here the @ arrives unescaped, and the host differs from Form1's request.
        Assert.Matches("^http://activation\.example/SN\.php\?DeviceID=\S+&sn=ABC-123&UserName=Wang%20Da&Tel=0912345678&PC=yes&&email=a@b\.example$", LastRequest())
        Assert.Null(StoredSerial())
    End Sub

    <Fact>
    Public Sub RegistrationFormCancelEndsTheProgram()
        Start(Sub()
                  Dim main = Open(Of FrmMain)()
                  Open(Of Form1)().Button3.PerformClick()
                  Dim form = Open(Of RegistrationForm)()
                  form.TabControl1.SelectedIndex = 1
                  form.Button1.PerformClick()
                  Assert.True(form.IsDisposed)
                  Assert.True(main.IsDisposed)
              End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationFormTrialAndBuyButtonsGoBackToTheBrowserTab()
        Start(Sub()
                  Open(Of Form1)().Button3.PerformClick()
                  Dim form = Open(Of RegistrationForm)()
                  ' Both buttons are started from tab 1, and each must bring back tab 0.
                  For Each button In {form.Button3, form.Button4}
                      form.TabControl1.SelectedIndex = 1
                      button.PerformClick()
                      Assert.Equal(0, form.TabControl1.SelectedIndex)
                  Next
              End Sub)
    End Sub

    ' The menu's owner is the main window, which outlives Form1.
    <Fact>
    Public Sub RegistrationFormBrowserMenuOpensAndItsItemsRun()
        Start(Sub()
                  Open(Of Form1)().Button3.PerformClick()
                  Dim form = Open(Of RegistrationForm)()
                  ' Showing the menu at the browser's corner proves it opens. The item clicks then
                  ' navigate, and any exception they throw fails the test through Ui.
                  form.ContextMenuStrip1.Show(form.WebBrowser1, Drawing.Point.Empty)
                  Assert.True(form.ContextMenuStrip1.Visible)
                  For Each item In {form.購買軟體ToolStripMenuItem, form.關於我們ToolStripMenuItem, form.申請試用ToolStripMenuItem}
                      item.PerformClick()
                  Next
              End Sub)
    End Sub
End Class
