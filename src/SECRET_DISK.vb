''' <summary>
''' Lists the secret disks with their drive letter, name and open or closed state, and creates new
''' ones. Each refresh first reads subst's mappings into SD_openDisksHASH. The State column and
''' Button1's choice of window both read that table. Button1 puts the selected disk's ID in
''' SD_selectedDiskID, which the open or close window reads when it loads, and it lists the disks
''' again once that window closes.
''' </summary>
Public Class SECRET_DISK

    Private Sub SECRET_DISK_Load(sender As Object, e As EventArgs) Handles Me.Load
        UF_InterfaceS.UF_applySinterface(Me, True, "", True, True, True, Nothing, Panel1)
        UF_InterfaceS.applyStyle2button(Button1)
        UF_InterfaceS.applyStyle2button(Button2)
        ListView1.Columns.Add("Drive", 60)
        ListView1.Columns.Add("Name", 300)
        ListView1.Columns.Add("State", 100)
        showDisks()
        UF_InterfaceS.panelSHideAll()
        UF_InterfaceS.panelSShow(Panel1, Me, True, True)
    End Sub

    ''' <summary>
    ''' Lists the disks with their letter, name and state, and offers the letters that no disk
    ''' uses for a new one.
    ''' </summary>
    Private Sub showDisks()
        ' This must run before the list is filled, or the State column and Button1 would use stale
        ' mappings.
        secretDisk_getOpenDisks()
        ListView1.Items.Clear()
        For Each disk As SD_Disk In SD_Disks
            Dim item As ListViewItem = ListView1.Items.Add(disk.Letter & ":")
            item.SubItems.Add(disk.Name)
            ' The table's values are the part of the mapped path after the disks folder, which is
            ' the ID as text. A mapping to ...\disks\3 marks disk 3 as open.
            item.SubItems.Add(If(SD_openDisksHASH.ContainsValue(disk.ID.ToString), "open", "closed"))
            item.Tag = disk.ID
        Next
        ComboBox1.Items.Clear()
        ' Only letters D to Z are offered, and any letter that a disk already owns is left out.
        For Each letter As Char In "DEFGHIJKLMNOPQRSTUVWXYZ"
            If Not SD_Disks.Exists(Function(disk) disk.Letter = letter) Then ComboBox1.Items.Add(letter.ToString)
        Next
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens or closes the selected disk as Launcher does, and shows its new state once that
    ''' window is closed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ListView1.SelectedItems.Count = 0 Then Return
        ' The Tag holds the disk ID that was set when the list was filled.
        SD_selectedDiskID = ListView1.SelectedItems(0).Tag
        Dim diskWindow As Form = My.Forms.SECRET_DISK_OPEN
        If SD_openDisksHASH.ContainsValue(SD_selectedDiskID.ToString) Then diskWindow = My.Forms.SECRET_DISK_CLOSE
        ' The handler lists the disks again when that window closes, so the new state shows.
        AddHandler diskWindow.FormClosed, Sub() showDisks()
        diskWindow.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If TextBox1.Text = "" Or ComboBox1.Text = "" Or TextBox2.Text = "" Then
            Label1.Text = "A new disk needs a name, a free drive letter and a password."
            Return
        End If
        ' The new disk takes the ID LastID + 1 and an empty folder of that name.
        secretDisk_Create(TextBox1.Text, ComboBox1.Text, TextBox2.Text)
        TextBox1.Text = ""
        TextBox2.Text = ""
        showDisks()
    End Sub

End Class
