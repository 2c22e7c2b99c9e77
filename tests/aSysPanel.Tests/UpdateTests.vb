Imports System.Net
Imports System.Threading

'UpdatingForm ends the process, so these run the built aSysPanel.exe /update under mono
Public Class UpdateTests
    ''' <summary>
    ''' Each test instance gets its own empty home folder, which is passed to the app as HOME.
    ''' </summary>
    Private ReadOnly HomeFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' Under mono, with XDG_DATA_HOME unset, LocalApplicationData resolves to HOME/.local/share, so
    ''' this is where the updater keeps aSysPanelSetup.msi.
    ''' </summary>
    Private ReadOnly SetupFile As String = Directory.CreateDirectory(HomeFolder + "/.local/share/ValdaNix/aSysPanel").FullName + "/aSysPanelSetup.msi"
    ''' <summary>
    ''' This is the argument line expected at cmd.exe, which keeps the app's backslash path parts
    ''' after the HOME prefix.
    ''' </summary>
    Private ReadOnly InstallLine As String = "/C msiexec /i " + HomeFolder + "/.local/share\ValdaNix\aSysPanel\aSysPanelSetup.msi /qn"
    Private Requests As Integer

    Private Shared Function FreePort() As Integer
        ' Port 0 makes the system pick a free port, and stopping the probe releases it for the
        ' HttpListener.
        Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        FreePort = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
    End Function

    'Answers the first Failures requests with an error
    Private Function Serve(Content As Byte(), Optional Failures As Integer = 0) As String
        Dim Listener As New HttpListener
        Dim Address = "http://127.0.0.1:" + CStr(FreePort()) + "/"
        Listener.Prefixes.Add(Address)
        Listener.Start()
        Tasks.Task.Run(Sub()
                           Do
                               Dim Context = Listener.GetContext()
                               ' The counter is shared with the test thread, so it is incremented
                               ' atomically. With Failures = 1, the first request gets status 500
                               ' and later ones get 200, and every response still carries Content.
                               If Interlocked.Increment(Requests) <= Failures Then Context.Response.StatusCode = 500
                               Context.Response.OutputStream.Write(Content, 0, Content.Length)
                               Context.Response.Close()
                           Loop
                       End Sub)
        Return Address + "aSysPanelSetup.msi"
    End Function

    'Returns the lines that the stand-in cmd.exe logged
    Private Function RunUpdate(Address As String) As String()
        Dim LogFile = HomeFolder + "/cmd.log"
        ' UseShellExecute must be False for EnvironmentVariables to apply to the child process.
        Dim Start As New ProcessStartInfo("mono", ControlChars.Quote + Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "aSysPanel.exe") + ControlChars.Quote + " /update") With {.UseShellExecute = False}
        Start.EnvironmentVariables("HOME") = HomeFolder
        Start.EnvironmentVariables.Remove("XDG_DATA_HOME")
        ' The stubs folder goes first on PATH, so its cmd.exe runs and logs its arguments to
        ' CMD_EXE_LOG.
        Start.EnvironmentVariables("PATH") = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs")) + ":" + Start.EnvironmentVariables("PATH")
        Start.EnvironmentVariables("CMD_EXE_LOG") = LogFile
        ' This setting lets mono resolve the app's backslash paths on this file system.
        Start.EnvironmentVariables("MONO_IOMAP") = "all"
        Start.EnvironmentVariables("ASYSPANEL_UPDATE_URL") = Address
        Dim Update = Process.Start(Start)
        ' A run that hangs is killed after 30 seconds so the test can still read whatever was
        ' logged.
        If Not Update.WaitForExit(30000) Then Update.Kill()
        ' This waits up to 5 seconds for the log, and ReadAllLines throws if it never appears.
        SpinWait.SpinUntil(Function() File.Exists(LogFile), 5000)
        Return File.ReadAllLines(LogFile)
    End Function

    <Fact>
    Public Sub OnlineUpdateDownloadsAndInstalls()
        Dim Address = Serve({1, 2, 3})
        ' Assert.Single requires exactly one cmd invocation, which is the install.
        Assert.StartsWith(InstallLine, Assert.Single(RunUpdate(Address)))
        Assert.Equal({CByte(1), CByte(2), CByte(3)}, File.ReadAllBytes(SetupFile))
    End Sub

    <Fact>
    Public Sub FailedDownloadInstallsNothingAndRunsAgain()
        Dim Address = Serve({1, 2, 3}, 1)
        Assert.StartsWith(InstallLine, Assert.Single(RunUpdate(Address)))
        ' Two requests means one failed download followed by a successful repeat.
        Assert.Equal(2, Requests)
        Assert.Equal({CByte(1), CByte(2), CByte(3)}, File.ReadAllBytes(SetupFile))
    End Sub

    <Fact>
    Public Sub SetupFileFromTodayInstallsWithoutDownload()
        File.WriteAllText(SetupFile, "today")
        Dim Address = Serve({1, 2, 3})
        Dim Started = DateTime.Now
        Assert.StartsWith(InstallLine, Assert.Single(RunUpdate(Address)))
        ' The run must take longer than 8 seconds even though nothing is downloaded.
        Assert.True(DateTime.Now - Started > TimeSpan.FromSeconds(8))
        ' A setup file written today must be installed as it is, with no request and unchanged
        ' contents.
        Assert.Equal(0, Requests)
        Assert.Equal("today", File.ReadAllText(SetupFile))
    End Sub
End Class
