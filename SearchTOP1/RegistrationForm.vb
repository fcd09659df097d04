Imports System.IO
''' <summary>
''' Registration window, opened from Form1's trial and buy buttons. It has a browser tab (index 0)
''' showing the vendor's pages, each keyed by the first disk's serial. Its form tab sends the typed
''' fields to the licence server and stores the server's answer in the registry under
''' HKEY_CURRENT_USER\Software.
''' </summary>
Public Class RegistrationForm

    ''' <summary>
    ''' Looks up the processor whose DeviceID is CPU0 by its object path and returns its
    ''' ProcessorId; the form's own calls all pass an index and so reach the disk overload instead.
    ''' </summary>
    Private Function Get_PscDrv_SNo() As String
        Dim ClsName As Object
        Dim DeviceId As String
        Dim colItems As Object

        ClsName = "Win32_Processor"
        DeviceId = "CPU0"
        colItems = GetObject("winmgmts:").InstancesOf(ClsName)
        ' The collection's default indexer takes a full object path, here
        ' Win32_Processor.DeviceID="CPU0".
        DeviceId = colItems(ClsName & ".DeviceID=""" & DeviceId & """").ProcessorId
        Return DeviceId
    End Function
    '======================================================================

    Private Function Get_PscDrv_SNo(ByVal DrvIdx As Byte) As String
        '-----for disk physical ID codes (even if there are more than one disk, 
        ' this may cause a problem: the user must identify the correct(boot) disk
        Dim objWMIService As Object
        Dim colItems As Object
        Dim objItem As Object
        Dim ClsName As String
        Dim TagId As String

        objWMIService = GetObject("winmgmts:")

        ClsName = "Win32_PhysicalMedia"
        ' Backslashes are doubled because quoted key values in an object path escape each
        ' backslash; DrvIdx is appended in decimal, so index 0 selects the first physical drive.
        TagId = ClsName & ".Tag=" & Chr(34) _
                & "\\\\.\\PHYSICALDRIVE" & DrvIdx & Chr(34)
        colItems = objWMIService.InstancesOf(ClsName)
        objItem = colItems(TagId)

        ' Trim drops padding around the reported serial, so the same disk always yields the same
        ' text for the URLs built from it.
        Get_PscDrv_SNo = objItem.SerialNumber.ToString.Trim
    End Function
    '======================================================================

    Private Function Get_MB_SNo() As String
        Dim objWMIService As Object
        Dim colItems As Object
        Dim objItem As Object
        Dim ClsName As String
        Dim TagId As String

        objWMIService = GetObject("winmgmts:")

        ClsName = "Win32_BaseBoard"
        ' The base board has a single instance, addressed by its fixed Tag value.
        TagId = ClsName & ".Tag=" & Chr(34) & "Base Board" & Chr(34)

        colItems = objWMIService.InstancesOf(ClsName)
        objItem = colItems(TagId)

        Get_MB_SNo = objItem.SerialNumber.ToString.Trim
    End Function
    '======================================================================
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim result As String
        Dim sn1 As String

        sn1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP", Nothing)
        ' Fields are checked in the order name, serial, phone, email, and the first empty one
        ' shows its prompt and returns; a click with several blanks therefore reports only the
        ' first of them.
        If UserName.Text = "" Then
            MessageBox.Show("請輸入註冊人姓名")
            Exit Sub
        End If
        If SerialNumberTextBox.Text = "" Then
            MessageBox.Show("請輸入產品搜權碼")
            Exit Sub
        End If
        If PhoneTextBox.Text = "" Then
            MessageBox.Show("請輸入註冊手機號碼")
            Exit Sub
        End If
        If email.Text = "" Then
            MessageBox.Show("請輸入Email 信箱")
            Exit Sub
        End If
        ' Without a network this shows its message and falls through to the registry check below,
        ' without sending anything.
        If My.Computer.Network.IsAvailable Then

            ' Field text is concatenated unescaped, and the Uri constructor escapes what it must;
            ' a name typed as "A B" is sent as A%20B, while an @ in the email is sent as it
            ' stands.
            Dim address As Uri = New Uri("http://activation.example/SN.php?DeviceID=" & Get_PscDrv_SNo(0) & "&sn=" & SerialNumberTextBox.Text & "&UserName=" & UserName.Text & "&Tel=" & PhoneTextBox.Text & "&PC=yes" & "&&email=" & email.Text)
            Try
                Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(address)
                Dim response As System.Net.WebResponse = request.GetResponse()
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream, System.Text.Encoding.Default)
                Dim urlText As String = reader.ReadToEnd()
                ' The answer has all its spaces removed. Exactly "no" means refused: a message is
                ' shown and nothing is stored. Any other text is taken as the serial.
                urlText = urlText.Replace(" ", "")
                If urlText = "no" Then
                    MessageBox.Show("產品授權碼錯誤！")
                    Exit Sub
                End If


                ' The same answer goes under both names. MyApplication checks the first at start
                ' to skip registration; the Load handler sends the second as osn.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP", urlText)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP2", urlText)

                MessageBox.Show("註冊成功！　請重新啟動系統。")
                ' The program ends here because the stored serial is only read at start, in
                ' OnCreateMainForm, so the new state takes effect on the next launch.
                Me.Dispose()
                Application.Exit()
            Catch
            End Try

        Else
            MessageBox.Show("目前網路無法連線")
        End If
        ' This is reached when there is no network or when the request threw inside the empty
        ' Catch. If no serial has been stored, the hidden main window is shown and this window
        ' closes; otherwise this window stays open.
        result = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP", Nothing)
        If result = "" Then
            FrmMain.Show()
            Me.Close()
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' When nothing is stored under bribeRelSearchTOP2, sn1 is Nothing, which &amp; turns into an
    ''' empty string, so the URL ends in "&amp;osn=".
    ''' </summary>
    Private Sub RegistrationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sn1 As String
        sn1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP2", Nothing)
        Me.WebBrowser1.Navigate("http://www.vendor.example/webreg.php?DeviceID=" & Get_PscDrv_SNo(0) & "&osn=" & sn1)
    End Sub

    ''' <summary>
    ''' Closing FrmMain, the application's main form, ends the message loop; Application.Exit also
    ''' closes any other open window.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Dispose()
        FrmMain.Close()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Each browser menu item loads a different vendor page, always passing the first disk's serial
    ''' as DeviceID.
    ''' </summary>
    Private Sub 關於我們ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關於我們ToolStripMenuItem.Click
        Me.WebBrowser1.Navigate("http://www.vendor.example/about.php?DeviceID=" & Get_PscDrv_SNo(0))
    End Sub

    Private Sub 申請試用ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 申請試用ToolStripMenuItem.Click
        Me.WebBrowser1.Navigate("http://www.vendor.example/webreg.php?DeviceID=" & Get_PscDrv_SNo(0))
    End Sub

    Private Sub 購買軟體ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 購買軟體ToolStripMenuItem.Click
        Me.WebBrowser1.Navigate("http://www.vendor.example/buy.php?DeviceID=" & Get_PscDrv_SNo(0))
    End Sub

    ''' <summary>
    ''' The trial and buy buttons on the form tab load their page and then switch to the browser tab
    ''' so that it can be seen.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WebBrowser1.Navigate("http://www.vendor.example/webreg.php?DeviceID=" & Get_PscDrv_SNo(0))
        Me.TabControl1.SelectedTab = TabControl1.TabPages.Item(0)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.WebBrowser1.Navigate("http://www.vendor.example/buy.php?DeviceID=" & Get_PscDrv_SNo(0))
        Me.TabControl1.SelectedTab = TabControl1.TabPages.Item(0)
    End Sub
End Class
