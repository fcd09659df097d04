Imports System.IO
Imports System.Reflection

''' <summary>
''' OK downloads AUTO.exe and SearchTOP.exe into the folder of this assembly and then starts
''' SearchTOP.exe. Cancel starts it without downloading. Both then end this program.
''' </summary>
Public Class Upgrade

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim updatefolder As String
        ' CodeBase is a file: URI, so its directory still carries the scheme; removing "file:\" or
        ' "file:" leaves a path that can be used on disk.
        updatefolder = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
        updatefolder = updatefolder.Replace("file:\", "").Replace("file:", "")
        ' Existing files are overwritten, the connection timeout is 500 ms, and no credentials are
        ' sent. AUTO.exe is fetched first; a failed download throws before anything is started.
        My.Computer.Network.DownloadFile("https://updates.example/webadmin/upgrade/AUTO.exe", updatefolder + "\AUTO.exe", "", "", True, 500, True)
        My.Computer.Network.DownloadFile("https://updates.example/webadmin/upgrade/SearchTOP.exe", updatefolder + "\SearchTOP.exe", "", "", True, 500, True)
        Dim filepath As String
        filepath = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase) + IO.Path.DirectorySeparatorChar + "SearchTOP.exe"
        filepath = filepath.Replace("file:\", "").Replace("file:", "")
        ' Shell returns without waiting, so the new SearchTOP runs on while this dialog closes and
        ' the application exits.
        Shell(filepath, AppWinStyle.MaximizedFocus)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
        Application.Exit()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Dim filepath As String
        filepath = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase) + IO.Path.DirectorySeparatorChar + "SearchTOP.exe"
        filepath = filepath.Replace("file:\", "").Replace("file:", "")
        Shell(filepath, AppWinStyle.MaximizedFocus)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Application.Exit()
    End Sub

    Private Sub Upgrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
