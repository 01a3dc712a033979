''' <summary>
''' Starts the program itself, as the user or its menu does, and looks for the window that it
''' shows on the display.
''' </summary>
Public Class LauncherTests
    Inherits TestApp

    ''' <summary>
    ''' Each row gives the program's arguments, whether the disk is opened before start, and the
    ''' window title that must appear. With the same arguments oh 1, the expected window follows the
    ''' disk's state.
    ''' </summary>
    <Theory>
    <InlineData("", False, "Secret Disk 1.0")>
    <InlineData("o 1", False, "Open Safe (S:)")>
    <InlineData("h 1", True, "Close Safe (S:)")>
    <InlineData("oh 1", True, "Close Safe (S:)")>
    <InlineData("oh 1", False, "Open Safe (S:)")>
    <InlineData("uf_form_offerpro", False, "Upgrade to Professional")>
    <InlineData("uf_form_activation", False, "Activation")>
    <InlineData("uf_form_subscription", False, "Newsletter")>
    <InlineData("uf_form_language", False, "Language")>
    <InlineData("uf_form_about", False, "About")>
    <InlineData("uf_form_manualupdate", False, "Check for updates")>
    Public Sub TheProgramShowsTheWindowThatItsArgumentsName(arguments As String, diskIsOpen As Boolean, title As String)
        ' A disk named Safe on S: is created before each start.
        Dim disk As SD_Disk = secretDisk_Create("Safe", "S", "secret")
        ' Maps S: with subst, so the program finds the disk open.
        If diskIsOpen Then secretDisk_Open(disk.ID)
        Using program As Process = Process.Start("mono", "SecretDisk.exe " & arguments)
            Dim deadline As Date = Now.AddSeconds(20)
            ' Polls every 250 ms for up to 20 seconds. xwininfo prints each window name in double
            ' quotes, so the title is matched with its quotes.
            Do Until windowTitles().Contains("""" & title & """") OrElse Now > deadline
                Threading.Thread.Sleep(250)
            Loop
            Dim shown As Boolean = windowTitles().Contains("""" & title & """")
            ' The program is killed before the assertion, so a failing row leaves no program
            ' running.
            program.Kill()
            program.WaitForExit()
            Assert.True(shown, title)
        End Using
    End Sub

    Private Shared Function windowTitles() As String
        Dim info As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Return Process.Start(info).StandardOutput.ReadToEnd
    End Function

End Class
