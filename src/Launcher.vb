Public Class Launcher

    Private Sub Launcher_Load(sender As Object, e As EventArgs) Handles Me.Load
        If UF.initialization_UFRAMEWORK(Me) Then
            Me.Close()
        Else
            UF.initialization_APP()
            'INITIALISIERUNG DER SECRET DISK OBJEKTE
            secretDisk_Initialization()
            'PRÜFEN VON kommandozeilen parameter
            Dim splitParameters() As String = Environment.GetCommandLineArgs()
            ' Element 0 is the program path, so more than one element means at least one argument
            ' was given. An unrecognised first argument opens no form.
            If splitParameters.Length > 1 Then

                ' "oh", "o" and "h" all read the disk ID from index 2, which must exist and must
                ' be numeric for CInt.
                If splitParameters(1) = "oh" Then
                    Dim DiskIsOpen As Boolean = False
                    secretDisk_getOpenDisks()
                    For Each SD_OBJECT As DictionaryEntry In SD_openDisksHASH
                        ' A disk counts as open when any entry's value equals the ID text, so "oh"
                        ' shows the close form for it and the open form otherwise.
                        If SD_OBJECT.Value = splitParameters(2) Then
                            DiskIsOpen = True
                        End If
                    Next
                    If DiskIsOpen = True Then
                        'selected disk muss als globale VAR festgelegt werden!
                        SD_selectedDiskID = CInt(splitParameters(2))
                        My.Forms.SECRET_DISK_CLOSE.Show()
                    Else
                        'selected disk muss als globale VAR festgelegt werden!
                        SD_selectedDiskID = CInt(splitParameters(2))
                        My.Forms.SECRET_DISK_OPEN.Show()
                    End If

                End If

                If splitParameters(1) = "o" Then
                    'selected disk muss als globale VAR festgelegt werden!
                    SD_selectedDiskID = CInt(splitParameters(2))
                    My.Forms.SECRET_DISK_OPEN.Show()
                End If

                If splitParameters(1) = "h" Then
                    'selected disk muss als globale VAR festgelegt werden!
                    SD_selectedDiskID = CInt(splitParameters(2))
                    My.Forms.SECRET_DISK_CLOSE.Show()
                End If

            Else
                My.Forms.SECRET_DISK.Show()
            End If
            Me.Close()
        End If

    End Sub
End Class
