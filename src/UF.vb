''' <summary>
''' The framework: its folder, settings, preferences, texts, web addresses and its windows.
''' </summary>
Module UF

    ''' <summary>
    ''' Whether this copy is activated. Only a key that the licence server accepts sets it, in
    ''' initialization_APP and in UF_Activation.
    ''' </summary>
    Public UActivated As Boolean = False

    ''' <summary>
    ''' The framework folder, beside the executable.
    ''' </summary>
    Public ReadOnly Property Path_ProgramFiles_AppFramework As String
        Get
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppFramework")
        End Get
    End Property

    ''' <summary>
    ''' Reads one key of an INI file. Sections and keys are found whatever their case; a missing
    ''' file, section or key gives defaultValue.
    ''' </summary>
    Public Function readINI(section As String, key As String, file As String, defaultValue As String) As String
        If Not CheckFile(file) Then Return defaultValue
        Dim inSection As Boolean = False
        For Each line As String In IO.File.ReadAllLines(file)
            line = line.Trim
            If line.StartsWith("[") Then
                inSection = String.Equals(line, "[" & section & "]", StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso line.Contains("=") AndAlso String.Equals(line.Substring(0, line.IndexOf("=")).Trim, key, StringComparison.OrdinalIgnoreCase) Then
                Return line.Substring(line.IndexOf("=") + 1).Trim
            End If
        Next
        Return defaultValue
    End Function

    Public Sub prefsSave(section As String, key As String, value As String)
        SaveSetting(perAppOnly.SCN, section, key, value)
    End Sub

    Public Function prefsGet_String(section As String, key As String, defaultValue As String) As String
        Return GetSetting(perAppOnly.SCN, section, key, defaultValue)
    End Function

    Public Function prefsGet_Long(section As String, key As String, defaultValue As Long) As Long
        Return CLng(prefsGet_String(section, key, defaultValue))
    End Function

    Public Function prefsGet_Integer(section As String, key As String, defaultValue As Integer) As Integer
        Return CInt(prefsGet_String(section, key, defaultValue))
    End Function

    ''' <summary>
    ''' Seconds since 1970-01-01 UTC.
    ''' </summary>
    Public Function GetUnixTimeNOW() As Long
        Return DateTimeOffset.UtcNow.ToUnixTimeSeconds()
    End Function

    Public Function CheckFile(path As String) As Boolean
        Return IO.File.Exists(path)
    End Function

    Public Function reSizeImage(image As Image, width As Integer, height As Integer) As Image
        Return New Bitmap(image, width, height)
    End Function

    ''' <summary>
    ''' Loads the image from a copy of the file's bytes, so the file is not kept open.
    ''' </summary>
    Public Function GetImageFromFile_WithoutLocking(path As String) As Image
        Using stream As New IO.MemoryStream(IO.File.ReadAllBytes(path))
            Return New Bitmap(Image.FromStream(stream))
        End Using
    End Function

    ''' <summary>
    ''' The file's version: all its parts when full is True, else major.minor.
    ''' </summary>
    Public Function GetProgramFileVersion(path As String, full As Boolean) As String
        Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(path)
        If full Then Return info.FileVersion
        Return info.FileMajorPart & "." & info.FileMinorPart
    End Function

    ''' <summary>
    ''' The language code: the one chosen in UF_Language, else the system's, as long as a language
    ''' file exists for it, else "en".
    ''' </summary>
    Public ReadOnly Property ULanguage As String
        Get
            Dim code As String = prefsGet_String("UF", "Language", Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName)
            If CheckFile(Path_ProgramFiles_AppFramework & "\Languages\" & code & ".ini") Then Return code
            Return "en"
        End Get
    End Property

    ''' <summary>
    ''' The numbered text in the language file of ULanguage.
    ''' </summary>
    Public Function getTranslationUF(number As String) As String
        Return readINI("UF", number, Path_ProgramFiles_AppFramework & "\Languages\" & ULanguage & ".ini", "")
    End Function

    ''' <summary>
    ''' The language's name in that language, such as "Deutsch" for "de".
    ''' </summary>
    Public Function languageNameConvertor(code As String) As String
        Return Globalization.CultureInfo.GetCultureInfo(code).NativeName
    End Function

    ''' <summary>
    ''' Hands the address to the system's browser.
    ''' </summary>
    Public Sub openURL(url As String)
        Process.Start(url)
    End Sub

    ''' <summary>
    ''' The base URL of the maker's web server, from the framework's settings file.
    ''' </summary>
    Private Function serverURL() As String
        Return readINI("Web", "BaseURL", Path_ProgramFiles_AppFramework & "\settings.ini", "")
    End Function

    ''' <summary>
    ''' The website's address for a target such as "buy", "support", "site" or "download".
    ''' </summary>
    Public Function getURL_forJump2WebViaBrowser(target As String) As String
        Return serverURL() & "jump?scn=" & perAppOnly.SCN & "&lang=" & ULanguage & "&target=" & target
    End Function

    ''' <summary>
    ''' Asks the maker's web server, at the address below its base URL, and returns its answer.
    ''' Throws a WebException when the server cannot be reached.
    ''' </summary>
    Public Function askServer(address As String) As String
        Using client As New Net.WebClient
            client.Encoding = Text.Encoding.UTF8
            Return client.DownloadString(serverURL() & address)
        End Using
    End Function

    ''' <summary>
    ''' Whether the licence server accepts the key. An unreachable server accepts none.
    ''' </summary>
    Public Function checkActivationKey(key As String) As Boolean
        Try
            Return askServer("license?scn=" & perAppOnly.SCN & "&key=" & Uri.EscapeDataString(key)).Trim = "VALID"
        Catch ex As Net.WebException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets up the language. Where the first command-line argument names a framework window, shows
    ''' that window and returns True; else returns False.
    ''' </summary>
    Public Function initialization_UFRAMEWORK(startForm As Form) As Boolean
        Threading.Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.GetCultureInfo(ULanguage)
        Dim args() As String = Environment.GetCommandLineArgs()
        If args.Length < 2 Then Return False
        Select Case args(1)
            Case "uf_form_offerpro" : My.Forms.UF_OfferPRO.Show()
            Case "uf_form_activation" : My.Forms.UF_Activation.Show()
            Case "uf_form_subscription" : My.Forms.UF_Subscription.Show()
            Case "uf_form_language" : My.Forms.UF_Language.Show()
            Case "uf_form_about" : My.Forms.UF_About.Show()
            Case "uf_form_manualupdate" : My.Forms.UF_ManualUpdate.Show()
            Case Else : Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' The application's own start of the framework: a saved activation key is checked with the
    ''' licence server.
    ''' </summary>
    Public Sub initialization_APP()
        Dim savedKey As String = prefsGet_String("UF", "ActivationKey", "")
        If savedKey <> "" Then UActivated = checkActivationKey(savedKey)
    End Sub

End Module
