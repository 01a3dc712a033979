''' <summary>
''' Shows the app's title and its full file version, with a link that opens the website's site
''' target in the browser.
''' </summary>
Public Class UF_About

    Private Sub UF_About_Load(sender As Object, e As EventArgs) Handles Me.Load
        UF_InterfaceS.UF_applySinterface(Me, True, UF.getTranslationUF("68"), False, False, True, Nothing, Panel1)
        Label1.Text = perAppOnly.SoftwareTitle & vbNewLine & UF.GetProgramFileVersion(Application.ExecutablePath, True)
        LinkLabel1.Text = UF.getTranslationUF("62")
        UF_InterfaceS.panelSHideAll()
        UF_InterfaceS.panelSShow(Panel1, Me, True, True)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The address carries the app code and the current language.
        UF.openURL(UF.getURL_forJump2WebViaBrowser("site"))
    End Sub

End Class
