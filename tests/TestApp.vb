<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts from a program with no preferences, disks, drive mappings or open windows.
''' The test run's HOME (tests.runsettings) holds them, never the user's own.
''' </summary>
Public MustInherit Class TestApp

    Protected Sub New()
        For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToList
            openForm.Close()
        Next
        Try
            DeleteSetting(perAppOnly.SCN)
        Catch ex As ArgumentException
        End Try
        Process.Start("rm", "-rf " & Environment.GetEnvironmentVariable("HOME") & "/.subst " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/" & perAppOnly.SCN).WaitForExit()
        UF.UActivated = False
        secretDisk_Initialization()
    End Sub

    Protected Shared Function Shown(Of T As {Form, New})() As T
        Dim window As New T
        window.Show()
        Application.DoEvents()
        Return window
    End Function

    Protected Shared Function Subst(Optional arguments As String = "") As String
        Dim info As New ProcessStartInfo("subst", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Return Process.Start(info).StandardOutput.ReadToEnd
    End Function

End Class

''' <summary>
''' Runs the stand-in web server of stubs/ on the port of the framework's settings file, with a
''' version file and a subscribers file of its own.
''' </summary>
Public Class WebServerFixture
    Implements IDisposable

    Public ReadOnly VersionFile As String = IO.Path.GetFullPath("version.txt")
    Public ReadOnly SubscribersFile As String = IO.Path.GetFullPath("subscribers.txt")
    Private ReadOnly server As Process

    Public Sub New()
        IO.File.WriteAllText(VersionFile, "1.0.0.0")
        IO.File.WriteAllText(SubscribersFile, "")
        Dim port As Integer = New Uri(UF.readINI("Web", "BaseURL", UF.Path_ProgramFiles_AppFramework & "\settings.ini", "")).Port
        server = Process.Start("mono", "WebServer.exe " & port & " " & VersionFile & " " & SubscribersFile)
        Threading.Thread.Sleep(1500)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.WaitForExit()
    End Sub

End Class
