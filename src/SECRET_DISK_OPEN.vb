''' <summary>
''' Opens the disk whose ID is in SD_selectedDiskID once its password is given. That ID must be set
''' before the window loads.
''' </summary>
Public Class SECRET_DISK_OPEN

    Private Sub SECRET_DISK_OPEN_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim disk As SD_Disk = secretDisk_Get(SD_selectedDiskID)
        UF_InterfaceS.UF_applySinterface(Me, True, "Open " & disk.Name & " (" & disk.Letter & ":)", False, False, True, Nothing, Panel1)
        UF_InterfaceS.applyStyle2button(Button1)
        UF_InterfaceS.panelSHideAll()
        UF_InterfaceS.panelSShow(Panel1, Me, True, True)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            Label1.Text = "Please enter the password."
        ElseIf Not secretDisk_PasswordIsRight(SD_selectedDiskID, TextBox1.Text) Then
            Label1.Text = "Wrong password."
        ElseIf secretDisk_Open(SD_selectedDiskID) Then
            Me.Close()
        Else
            Label1.Text = "The drive letter is in use."
        End If
    End Sub

End Class
