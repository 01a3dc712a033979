Public Class UF_Language

    ''' <summary>
    ''' The codes of the listed languages, in the order of ListBox1.
    ''' </summary>
    Private languageCodes As New List(Of String)

    Private Sub UF_Language_Load(sender As Object, e As EventArgs) Handles Me.Load
        UF_InterfaceS.UF_applySinterface(Me, False, UF.getTranslationUF("88"), False, False, True, Nothing, Panel1)
        UF_InterfaceS.applyStyle2button(Button1)
        Button1.Text = UF.getTranslationUF("89")
        For Each languageFile As String In IO.Directory.GetFiles(UF.Path_ProgramFiles_AppFramework & "\Languages", "*.ini")
            languageCodes.Add(IO.Path.GetFileNameWithoutExtension(languageFile))
            ListBox1.Items.Add(UF.languageNameConvertor(languageCodes.Last))
        Next
        ListBox1.SelectedIndex = languageCodes.IndexOf(UF.ULanguage)
        UF_InterfaceS.panelSHideAll()
        UF_InterfaceS.panelSShow(Panel1, Me, True, True)
    End Sub

    ''' <summary>
    ''' Saves the chosen language; the windows opened from now on show their texts in it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        UF.prefsSave("UF", "Language", languageCodes(ListBox1.SelectedIndex))
        Me.Close()
    End Sub

End Class
