Imports System.IO
''' <summary>
''' Collects a user's name, product code, phone and email, sends them with a hardware serial read
''' through WMI to a registration server, and stores the server's reply in two registry values under
''' HKEY_CURRENT_USER\Software. Button2 drives that flow: it checks the fields, makes the request,
''' and on any reply other than "no" writes the registry and exits the application. Afterwards it
''' rereads the first registry value and, if that is still empty, opens FrmMain and closes this
''' form. The other buttons and WndProc dispose this form and then either close FrmMain or open
''' RegistrationForm maximized, optionally on a purchase page keyed by the same drive serial.
''' </summary>
Public Class Form1

#Region "獨特序號偵測"
    ''' <summary>
    ''' Asks WMI for the Win32_Processor instance whose DeviceID is CPU0 and returns its
    ''' ProcessorId, assigned through the function name.
    ''' </summary>
    Private Function Get_PscDrv_SNo() As String
        Dim vObj As Object
        Dim tmp_Dev As String

        ''取得系統及時資源:
        vObj = "Win32_Processor" : tmp_Dev = "CPU0"
        ''設定取得裝置代碼:
        Get_PscDrv_SNo = GetObject("winmgmts:").InstancesOf(vObj)(vObj & ".DeviceID=""" & tmp_Dev & """").ProcessorId
    End Function

    ''' <summary>
    ''' Builds a WMI object path for the Win32_PhysicalMedia instance tagged with the given drive
    ''' index, where the doubled backslashes follow WMI path escaping, so index 0 names
    ''' \\.\PHYSICALDRIVE0; the serial is trimmed before it is returned.
    ''' </summary>
    Private Function Get_PscDrv_SNo(ByVal DrvIdx As Byte) As String
        Dim Res2 As Object
        Dim vObj As String
        Dim tmpS As String
        Dim UtilSvc As Object
        UtilSvc = GetObject("winmgmts:")

        vObj = "Win32_PhysicalMedia"
        tmpS = vObj & ".Tag=""\\\\.\\PHYSICALDRIVE" & DrvIdx & """"

        ''設定取得裝置序號:
        Res2 = UtilSvc.InstancesOf(vObj)
        Return Res2(tmpS).SerialNumber.ToString.Trim
    End Function
    ''' <summary>
    ''' Same lookup pattern as the drive overload, but keyed on the Win32_BaseBoard instance tagged
    ''' Base Board.
    ''' </summary>
    Private Function Get_MB_SNo() As String
        Dim Res2 As Object
        Dim vObj As String
        Dim tmpS As String
        Dim UtilSvc As Object
        UtilSvc = GetObject("winmgmts:")

        vObj = "Win32_BaseBoard"
        tmpS = vObj & ".Tag=""Base Board"""

        Res2 = UtilSvc.InstancesOf(vObj)
        Return Res2(tmpS).SerialNumber.ToString.Trim
    End Function
#End Region
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub sn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sn.TextChanged

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim strSN, Key2 As String
        strSN = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP", Nothing)

        ' The fields are checked in the order name, code, phone, email; the first empty one shows
        ' its prompt and ends the handler before any network access.
        If UserName.Text = "" Then
            MessageBox.Show("請輸入註冊人姓名")
            Exit Sub
        End If

        If sn.Text = "" Then
            MessageBox.Show("請輸入產品搜權碼")
            Exit Sub
        End If

        If Tel.Text = "" Then
            MessageBox.Show("請輸入註冊手機號碼")
            Exit Sub
        End If

        If email.Text = "" Then
            MessageBox.Show("請輸入Email 信箱")
            Exit Sub
        End If


        If My.Computer.Network.IsAvailable Then
            Dim url As Uri
            Dim sr As System.IO.StreamReader
            Dim s As String
            Dim stream As Stream
            Dim req As System.Net.WebRequest
            Dim resp As System.Net.WebResponse
            ' The literal 0 fits in a Byte, so this calls the drive-serial overload; that serial
            ' goes into the query as it is, while the four user fields are escaped with
            ' EscapeDataString.
            url = New Uri("http://reg.vendor.example/SN.php?DeviceID=" & Get_PscDrv_SNo(0) & "&sn=" & Uri.EscapeDataString(sn.Text) & "&UserName=" & Uri.EscapeDataString(UserName.Text) & "&Tel=" & Uri.EscapeDataString(Tel.Text) & "&PC=yes&&email=" & Uri.EscapeDataString(email.Text))


            ' Any exception from the request or the read is caught and ignored, so control falls
            ' through to the registry check below.
            Try
                req = System.Net.WebRequest.Create(url)
                resp = req.GetResponse
                stream = resp.GetResponseStream
                sr = New StreamReader(stream, System.Text.Encoding.Default)
                s = sr.ReadToEnd()
                ' Spaces are removed so that a reply such as " no " still matches; any other
                ' reply, even an empty one, is stored as the registration value.
                s = s.Replace(" ", "")
                If s = "no" Then
                    MessageBox.Show("產品授權碼錯誤！")
                    Exit Sub
                Else
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP", s)
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP2", s)

                    MessageBox.Show("註冊成功！　請重新啟動系統。")

                    Me.Dispose()


                    Application.Exit()

                End If
            Catch

            End Try

        Else
            MessageBox.Show("目前網路無法連線")
        End If
        strSN = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP", Nothing)
        ' GetValue returns Nothing when the value is missing, and VB string comparison treats
        ' Nothing as equal to "", so a user who is not registered reaches FrmMain.
        If strSN = "" Then
            FrmMain.Show()
            Me.Close()
        End If
    End Sub


    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' For this one message and WParam pair the base handler is skipped; instead this form is
        ' disposed and FrmMain is closed.
        If m.Msg = &HA1 And m.WParam = 20 Then
            Me.Dispose()

            FrmMain.Close()
            Exit Sub
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub email_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles email.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Dispose()

        FrmMain.Close()


        Application.Exit()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Dispose()

        RegistrationForm.Show()
        RegistrationForm.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Dispose()
        RegistrationForm.Show()
        RegistrationForm.WindowState = FormWindowState.Maximized
        ' Opens the purchase page with the same drive-0 serial that registration sends as
        ' DeviceID.
        RegistrationForm.WebBrowser1.Navigate("http://www.vendor.example/buy.php?DeviceID=" & Get_PscDrv_SNo(0))

    End Sub
End Class
