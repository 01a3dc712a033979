''' <summary>
''' What the framework needs to know of this application.
''' </summary>
Module perAppOnly

    ''' <summary>
    ''' The app's short code name: it names the app's preferences and web addresses, and its
    ''' upper-case form is the app's section in colors.ini.
    ''' </summary>
    Public Const SCN As String = "sd"
    Public Const SoftwareTitle As String = "Secret Disk"

End Module
