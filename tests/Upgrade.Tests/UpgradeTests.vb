<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Upgrade's jobs from the program's own start. SearchTOP.exe lies beside Upgrade.exe, as installed;
' updates.example is the stand-in server, this process's proxy, serving the new files from "served" over HTTPS.
Public Class UpgradeTests
    ''' <summary>
    ''' The folder holding Upgrade's assembly, which is the folder the dialog downloads into and
    ''' starts SearchTOP.exe from.
    ''' </summary>
    Private Shared ReadOnly folder As String = IO.Path.GetDirectoryName(New Uri(GetType(Global.Upgrade.Upgrade).Assembly.CodeBase).LocalPath)
    ''' <summary>
    ''' A fresh random folder for each test run, holding the files the server hands out.
    ''' </summary>
    Private Shared ReadOnly served As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    Shared Sub New()
        ' The content includes the current ticks, so each run's AUTO.exe differs from any older
        ' copy, and the byte comparison proves a real download.
        IO.File.WriteAllText(IO.Path.Combine(served, "AUTO.exe"), "AUTO.exe of " & Date.Now.Ticks)
        ' A copy of the real SearchTOP.exe is served, so that the downloaded file can still be
        ' started.
        IO.File.Copy(IO.Path.Combine(folder, "SearchTOP.exe"), IO.Path.Combine(served, "SearchTOP.exe"))
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", VendorServer.VendorServer.Start(0, served))
        ' This process trusts the stand-in's certificate for updates.example, as the README's start has it trusted.
        Net.ServicePointManager.ServerCertificateValidationCallback = Function(sender, certificate, chain, errors) certificate.GetCertHashString() = VendorServer.VendorServer.Certificate.GetCertHashString()
    End Sub

    Private Shared Function Start(ByVal act As Action(Of Global.Upgrade.Upgrade)) As List(Of String)
        ' The action receives the single Upgrade dialog; if none or more than one is open, the
        ' test fails.
        Return Ui.Start(AddressOf Global.Upgrade.My.MyApplication.Main, Sub() act(Application.OpenForms.OfType(Of Global.Upgrade.Upgrade)().Single()))
    End Function

    ' Ends the processes started from the program's folder's SearchTOP.exe, and counts them.
    Private Shared Function StopSearchTop() As Integer
        Dim exe = IO.Path.Combine(folder, "SearchTOP.exe")
        ' Finds processes by scanning each /proc entry's cmdline for the full path of
        ' SearchTOP.exe and kills each one. The returned count lets a test require exactly one
        ' start.
        Dim started = IO.Directory.GetDirectories("/proc").Where(Function(d) IO.File.Exists(d & "/cmdline") AndAlso IO.File.ReadAllText(d & "/cmdline").Contains(exe)).ToList()
        For Each process In started
            Diagnostics.Process.GetProcessById(CInt(IO.Path.GetFileName(process))).Kill()
        Next
        Return started.Count
    End Function

    <Fact>
    Public Sub StartOpensTheUpgradeDialog()
        Start(Sub(dialog) Assert.True(dialog.Visible))
    End Sub

    <Fact>
    Public Sub ConfirmDownloadsBothFilesIntoTheProgramsFolderAndStartsSearchTop()
        ' Deleting the file first means that whatever is there afterwards must have come from the
        ' download.
        IO.File.Delete(IO.Path.Combine(folder, "SearchTOP.exe"))
        Dim result As DialogResult
        Start(Sub(dialog)
                  dialog.OK_Button.PerformClick()
                  result = dialog.DialogResult
              End Sub)
        Assert.Equal(1, StopSearchTop())
        Assert.Equal(DialogResult.OK, result)
        For Each name In {"AUTO.exe", "SearchTOP.exe"}
            Assert.Contains("https://updates.example/webadmin/upgrade/" & name, VendorServer.VendorServer.Requests)
            Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(served, name)), IO.File.ReadAllBytes(IO.Path.Combine(folder, name)))
        Next
    End Sub

    <Fact>
    Public Sub CancelStartsSearchTopWithoutDownloading()
        ' The count is taken before the test; if it is unchanged afterwards, Cancel sent no
        ' request at all.
        Dim asked = VendorServer.VendorServer.Requests.Count
        Dim result As DialogResult
        Start(Sub(dialog)
                  dialog.Cancel_Button.PerformClick()
                  result = dialog.DialogResult
              End Sub)
        Assert.Equal(1, StopSearchTop())
        Assert.Equal(DialogResult.Cancel, result)
        Assert.Equal(asked, VendorServer.VendorServer.Requests.Count)
    End Sub
End Class
