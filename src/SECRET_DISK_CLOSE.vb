''' <summary>
''' Closes the disk whose ID is in SD_selectedDiskID, so that value must be set before this window
''' loads. The window closes itself only when subst removes the letter's mapping.
''' </summary>
Public Class SECRET_DISK_CLOSE

    Private Sub SECRET_DISK_CLOSE_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim disk As SD_Disk = secretDisk_Get(SD_selectedDiskID)
        UF_InterfaceS.UF_applySinterface(Me, True, "Close " & disk.Name & " (" & disk.Letter & ":)", False, False, True, Nothing, Panel1)
        UF_InterfaceS.applyStyle2button(Button1)
        UF_InterfaceS.panelSHideAll()
        UF_InterfaceS.panelSShow(Panel1, Me, True, True)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' subst fails when the letter has no mapping.
        If secretDisk_Close(SD_selectedDiskID) Then
            Me.Close()
        Else
            Label1.Text = "This disk is not open."
        End If
    End Sub

End Class
