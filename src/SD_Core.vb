''' <summary>
''' The secret disks. Each disk is a folder of its own that Windows' subst maps to the disk's drive
''' letter while the disk is open. The list of disks is kept with the app's preferences.
''' </summary>
Module SD_Core

    Public Class SD_Disk
        Public ID As Integer
        Public Name As String
        Public Letter As String
        ''' <summary>
        ''' SHA-256 of the password, in hex: the password itself is never kept.
        ''' </summary>
        Public PasswordHash As String
    End Class

    Public SD_Disks As New List(Of SD_Disk)
    ''' <summary>
    ''' The disk that SECRET_DISK_OPEN and SECRET_DISK_CLOSE act on.
    ''' </summary>
    Public SD_selectedDiskID As Integer
    ''' <summary>
    ''' The open disks, as secretDisk_getOpenDisks found them: key the drive letter, value the
    ''' disk ID as text.
    ''' </summary>
    Public SD_openDisksHASH As New Hashtable

    Private ReadOnly Property SD_DisksFolder As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & perAppOnly.SCN & "\disks"
        End Get
    End Property

    ''' <summary>
    ''' A disk's folder is named by its ID.
    ''' </summary>
    Public Function secretDisk_Folder(id As Integer) As String
        Return SD_DisksFolder & "\" & id
    End Function

    Public Sub secretDisk_Initialization()
        IO.Directory.CreateDirectory(SD_DisksFolder)
        SD_Disks.Clear()
        For id As Integer = 1 To UF.prefsGet_Integer("SecretDisks", "LastID", 0)
            SD_Disks.Add(New SD_Disk With {.ID = id, .Name = UF.prefsGet_String("Disk" & id, "Name", ""),
                         .Letter = UF.prefsGet_String("Disk" & id, "Letter", ""), .PasswordHash = UF.prefsGet_String("Disk" & id, "PasswordHash", "")})
        Next
    End Sub

    Public Function secretDisk_Create(name As String, letter As String, password As String) As SD_Disk
        Dim disk As New SD_Disk With {.ID = UF.prefsGet_Integer("SecretDisks", "LastID", 0) + 1, .Name = name, .Letter = letter, .PasswordHash = secretDisk_Hash(password)}
        IO.Directory.CreateDirectory(secretDisk_Folder(disk.ID))
        UF.prefsSave("Disk" & disk.ID, "Name", name)
        UF.prefsSave("Disk" & disk.ID, "Letter", letter)
        UF.prefsSave("Disk" & disk.ID, "PasswordHash", disk.PasswordHash)
        UF.prefsSave("SecretDisks", "LastID", disk.ID)
        SD_Disks.Add(disk)
        Return disk
    End Function

    Public Function secretDisk_Get(id As Integer) As SD_Disk
        Return SD_Disks.Find(Function(disk) disk.ID = id)
    End Function

    Private Function secretDisk_Hash(password As String) As String
        Using sha As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
            Return BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(password))).Replace("-", "")
        End Using
    End Function

    Public Function secretDisk_PasswordIsRight(id As Integer, password As String) As Boolean
        Return secretDisk_Get(id).PasswordHash = secretDisk_Hash(password)
    End Function

    ''' <summary>
    ''' Maps the disk's folder to its drive letter; False where subst refuses, as for a letter
    ''' that is mapped already.
    ''' </summary>
    Public Function secretDisk_Open(id As Integer) As Boolean
        Return secretDisk_Subst(secretDisk_Get(id).Letter & ": """ & secretDisk_Folder(id) & """") = 0
    End Function

    ''' <summary>
    ''' Removes the mapping of the disk's drive letter; False where the letter is not mapped.
    ''' </summary>
    Public Function secretDisk_Close(id As Integer) As Boolean
        Return secretDisk_Subst(secretDisk_Get(id).Letter & ": /D") = 0
    End Function

    ''' <summary>
    ''' Fills SD_openDisksHASH from subst's list, whose lines read "S:\: => folder". Only the
    ''' mappings of the disks' folders count.
    ''' </summary>
    Public Sub secretDisk_getOpenDisks()
        Dim list As String = ""
        secretDisk_Subst("", list)
        SD_openDisksHASH.Clear()
        Dim disksFolder As String = SD_DisksFolder.Replace("/", "\") & "\"
        For Each line As String In list.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim folder As String = line.Substring(line.IndexOf("=>") + 2).Trim.Replace("/", "\")
            If folder.StartsWith(disksFolder, StringComparison.OrdinalIgnoreCase) Then SD_openDisksHASH(line.Substring(0, 1)) = folder.Substring(disksFolder.Length)
        Next
    End Sub

    ''' <summary>
    ''' Runs subst with the arguments and returns its exit code; what it prints goes to output.
    ''' </summary>
    Private Function secretDisk_Subst(arguments As String, Optional ByRef output As String = "") As Integer
        Dim info As New ProcessStartInfo("subst", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .CreateNoWindow = True}
        Using substProcess As Process = Process.Start(info)
            output = substProcess.StandardOutput.ReadToEnd()
            substProcess.WaitForExit()
            Return substProcess.ExitCode
        End Using
    End Function

End Module
