Namespace My

    Partial Friend Class MyApplication

        ' FrmMain is the main window. Without a serial stored, the registration window Form1 shows
        ' in its place and FrmMain stays hidden until Form1 or RegistrationForm shows it.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SearchTOP1.FrmMain
            If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software", "bribeRelSearchTOP", Nothing) = "" Then
                AddHandler Me.MainForm.Shown, AddressOf ShowRegistration
            End If
        End Sub

        Private Sub ShowRegistration(ByVal sender As Object, ByVal e As EventArgs)
            Me.MainForm.Hide()
            Global.SearchTOP1.Form1.Show()
        End Sub
    End Class
End Namespace
