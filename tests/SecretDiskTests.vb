''' <summary>
''' Tests that drive the disk windows by setting their text boxes, clicking their buttons and then
''' checking labels, list rows, disposal and files on disk. The TestApp base constructor clears
''' preferences, disks, mappings and open windows before each test. The tests also share
''' module-level state such as SD_selectedDiskID, which must be set before a SECRET_DISK_OPEN or
''' SECRET_DISK_CLOSE window is shown. Opening a disk is checked through the mapping folder under
''' HOME and through the subst listing.
''' </summary>
Public Class SecretDiskTests
    Inherits TestApp

    ''' <summary>
    ''' Opened drives appear here as one subfolder per drive letter, so an opened disk's files can
    ''' be read through this path.
    ''' </summary>
    Private ReadOnly substFolder As String = Environment.GetEnvironmentVariable("HOME") & "/.subst/"

    <Fact>
    Public Sub MainWindow_CreatesTwoDisks_AndSaysWhatANewDiskNeeds()
        Dim main As SECRET_DISK = Shown(Of SECRET_DISK)()
        ' Clicking with empty fields must only report what is missing.
        main.Button2.PerformClick()
        Assert.Equal("A new disk needs a name, a free drive letter and a password.", main.Label1.Text)
        For Each name As String In {"Safe", "Archive"}
            main.TextBox1.Text = name
            main.TextBox2.Text = "secret"
            main.Button2.PerformClick()
        Next
        ' Each row is joined as letter|name|state. The disks received D and E in creation order,
        ' so the combo box then offers F.
        Assert.Equal({"D:|Safe|closed", "E:|Archive|closed"}, main.ListView1.Items.Cast(Of ListViewItem).Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(column) column.Text))))
        Assert.Equal("F", main.ComboBox1.Text)
        ' Loading again from saved data shows the disks were stored, with the password kept in a
        ' form other than its plain text.
        secretDisk_Initialization()
        Assert.Equal({"Safe", "Archive"}, SD_Disks.Select(Function(disk) disk.Name))
        Assert.NotEqual("secret", SD_Disks(0).PasswordHash)
        Assert.True(IO.Directory.Exists(secretDisk_Folder(2)))
    End Sub

    <Fact>
    Public Sub OpenWindow_SaysAnEmptyAndAWrongPassword_AndTheRightOneOpensTheDisk()
        Dim disk As SD_Disk = secretDisk_Create("Safe", "S", "secret")
        ' This file is read back through the S mapping later, which proves the mapping points at
        ' this disk's folder.
        IO.File.WriteAllText(secretDisk_Folder(disk.ID) & "\note.txt", "hidden")
        SD_selectedDiskID = disk.ID
        Dim window As SECRET_DISK_OPEN = Shown(Of SECRET_DISK_OPEN)()
        window.Button1.PerformClick()
        Assert.Equal("Please enter the password.", window.Label1.Text)
        window.TextBox1.Text = "guess"
        window.Button1.PerformClick()
        Assert.Equal("Wrong password.", window.Label1.Text)
        ' A wrong password keeps the window open, while the right one disposes it.
        Assert.False(window.IsDisposed)
        window.TextBox1.Text = "secret"
        window.Button1.PerformClick()
        Assert.True(window.IsDisposed)
        Assert.Equal("hidden", IO.File.ReadAllText(substFolder & "S/note.txt"))
    End Sub

    <Fact>
    Public Sub CloseWindow_ClosesTheOpenDisk_AndSaysWhenItIsNotOpen()
        SD_selectedDiskID = secretDisk_Create("Safe", "S", "secret").ID
        Assert.True(secretDisk_Open(SD_selectedDiskID))
        Dim window As SECRET_DISK_CLOSE = Shown(Of SECRET_DISK_CLOSE)()
        window.Button1.PerformClick()
        Assert.True(window.IsDisposed)
        ' With no arguments, subst lists the current mappings, so empty output means no drive is
        ' left.
        Assert.Equal("", Subst())
        window = Shown(Of SECRET_DISK_CLOSE)()
        window.Button1.PerformClick()
        Assert.Equal("This disk is not open.", window.Label1.Text)
    End Sub

    <Fact>
    Public Sub OpenDisks_AreTheDisksFoldersInSubstsList_AndATakenLetterOpensNothing()
        Dim disk As SD_Disk = secretDisk_Create("Safe", "S", "secret")
        ' Q is mapped to a folder outside the disks, so the letter is taken and the open-disk list
        ' ignores it.
        Subst("Q: /tmp")
        Assert.True(secretDisk_Open(disk.ID))
        secretDisk_getOpenDisks()
        Assert.Equal({"S"}, SD_openDisksHASH.Keys.Cast(Of String))
        Assert.Equal(disk.ID.ToString, SD_openDisksHASH("S"))
        SD_selectedDiskID = secretDisk_Create("Other", "Q", "other").ID
        Dim window As SECRET_DISK_OPEN = Shown(Of SECRET_DISK_OPEN)()
        window.TextBox1.Text = "other"
        window.Button1.PerformClick()
        Assert.Equal("The drive letter is in use.", window.Label1.Text)
    End Sub

    <Fact>
    Public Sub MainWindow_OpensAndClosesTheSelectedDisk()
        secretDisk_Create("Safe", "S", "secret")
        Dim main As SECRET_DISK = Shown(Of SECRET_DISK)()
        main.ListView1.Items(0).Selected = True
        main.Button1.PerformClick()
        ' Single fails unless exactly one open window was shown.
        Dim openWindow As SECRET_DISK_OPEN = Application.OpenForms.OfType(Of SECRET_DISK_OPEN).Single
        openWindow.TextBox1.Text = "secret"
        openWindow.Button1.PerformClick()
        Assert.Equal("open", main.ListView1.Items(0).SubItems(2).Text)
        ' Because the disk is now open, Button1 brings up the close window.
        main.ListView1.Items(0).Selected = True
        main.Button1.PerformClick()
        Application.OpenForms.OfType(Of SECRET_DISK_CLOSE).Single.Button1.PerformClick()
        Assert.Equal("closed", main.ListView1.Items(0).SubItems(2).Text)
    End Sub

End Class
