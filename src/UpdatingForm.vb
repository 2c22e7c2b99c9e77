Imports System.Net
Imports System.IO
''' <summary>
''' Downloads the installer package, runs it silently through cmd, which then restarts the app, and
''' ends this process.
''' </summary>
Public Class UpdatingForm
    ''' <summary>
    ''' If the installer file already exists and its last write date is today, error 02 is shown and
    ''' Offline_Update_Timer installs that file without downloading it. Otherwise Update_Timer
    ''' downloads the file first.
    ''' </summary>
    Private Sub UpdatingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim FilePath As String = globalvariables.localappdata + "\ValdaNix\aSysPanel\aSysPanelSetup.msi"
        Dim CheckDate As String

        If File.Exists(FilePath) = True Then
            ' Both dates use the same format, so comparing the strings compares calendar days. A
            ' file written at 23:59 yesterday does not match; one written at 00:01 today does.
            CheckDate = File.GetLastWriteTime(FilePath).ToString("dd/MM/yy")
            Dim CurrentDate As String = DateTime.Now.ToString("dd/MM/yy")
            If CheckDate = CurrentDate Then
                Update_Message_Label.Text = "The update encountered an error! Wait a moment to allow the update to run again. If you see this error message again then please download the latest update manually from our website. Please contact our support email for further assistance if neeeded. ERROR CODE: 02"
                Offline_Update_Timer.Start()
                Exit Sub
            End If

        End If

        Update_Timer.Start()

    End Sub

    Private Sub Update_Timer_Tick(sender As Object, e As EventArgs) Handles Update_Timer.Tick
        ' When the ASYSPANEL_UPDATE_URL environment variable is set, it replaces the default
        ' download address.
        Dim InternetURL As String = If(Environment.GetEnvironmentVariable("ASYSPANEL_UPDATE_URL"), "https://downloads.example/aSysPanelSetup.msi")
        Dim LocalPath As String = globalvariables.localappdata + "\ValdaNix\aSysPanel\aSysPanelSetup.msi"

        Try
            Dim WebClient As New WebClient
            ' DownloadFile overwrites LocalPath, which sets its write date to today, so the next
            ' Load takes the offline path.
            WebClient.DownloadFile(InternetURL, LocalPath)
        Catch ex As Exception
            ' On failure the timer is left running, so the download is tried again on each tick.
            Update_Message_Label.Text = "The update encountered an error! Wait a moment to allow the update to run again. If you see this error message again then please download the latest update manually from our website. Please contact our support email for further assistance if neeeded. ERROR CODE: 01"
            Exit Sub
        End Try

        Dim AppStartupPath = Application.StartupPath + "\aSysPanel.exe"

        Dim FiletoInstall As String = globalvariables.localappdata + "\ValdaNix\aSysPanel\aSysPanelSetup.msi"

        Dim InstallStartInfo As New ProcessStartInfo With {
                            .FileName = "cmd.exe",
                            .Arguments = "/C msiexec /i " + ControlChars.Quote + FiletoInstall + ControlChars.Quote + " /qn /passive /norestart && timeout /t 05 /nobreak && " + ControlChars.Quote + AppStartupPath + ControlChars.Quote,
                            .RedirectStandardOutput = True,
                            .UseShellExecute = False,
                            .CreateNoWindow = True
                        }

        Dim InstallProcess = New Process With {.StartInfo = InstallStartInfo}
        ' The install runs in its own cmd process, so it keeps going after this application ends.
        InstallProcess.Start()

        ' The End statement that follows terminates the application at once.
        Update_Timer.Stop()
        End
    End Sub

    ''' <summary>
    ''' Runs the same install command as Update_Timer_Tick, but reuses the installer already on disk
    ''' instead of downloading it.
    ''' </summary>
    Private Sub Offline_Update_Timer_Tick(sender As Object, e As EventArgs) Handles Offline_Update_Timer.Tick

        Dim AppStartupPath = Application.StartupPath + "\aSysPanel.exe"
        Dim FiletoInstall As String = globalvariables.localappdata + "\ValdaNix\aSysPanel\aSysPanelSetup.msi"

        Dim InstallStartInfo As New ProcessStartInfo With {
                                                        .FileName = "cmd.exe",
                                                        .Arguments = "/C msiexec /i " + ControlChars.Quote + FiletoInstall + ControlChars.Quote + " /qn /passive /norestart && timeout /t 05 /nobreak && " + ControlChars.Quote + AppStartupPath + ControlChars.Quote,
                                                        .RedirectStandardOutput = True,
                                                        .UseShellExecute = False,
                                                        .CreateNoWindow = True
                                                    }

        Dim InstallProcess = New Process With {.StartInfo = InstallStartInfo}
        InstallProcess.Start()

        Update_Timer.Stop()
        End
    End Sub
End Class
