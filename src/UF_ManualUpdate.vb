''' <summary>
''' On load, asks the update server for the newest version and compares it with the running
''' executable's version. The download button is shown only when the server's version is greater,
''' and an unreachable server is reported in the label.
''' </summary>
Public Class UF_ManualUpdate

    ''' <summary>
    ''' Asks the update server for the newest version and compares it with the running one.
    ''' </summary>
    Private Sub UF_ManualUpdate_Load(sender As Object, e As EventArgs) Handles Me.Load
        UF_InterfaceS.UF_applySinterface(Me, False, UF.getTranslationUF("69"), False, False, True, Nothing, Panel1)
        UF_InterfaceS.applyStyle2button(Button1)
        Button1.Text = UF.getTranslationUF("91")
        Try
            Dim newestVersion As String = UF.askServer("update?scn=" & perAppOnly.SCN).Trim
            If New Version(newestVersion) > New Version(UF.GetProgramFileVersion(Application.ExecutablePath, True)) Then
                Label1.Text = UF.getTranslationUF("90") & " " & newestVersion
                Button1.Visible = True
            Else
                Label1.Text = UF.getTranslationUF("92")
            End If
        Catch ex As Net.WebException
            ' The button stays hidden, because only the newer-version branch shows it.
            Label1.Text = UF.getTranslationUF("87")
        End Try
        UF_InterfaceS.panelSHideAll()
        UF_InterfaceS.panelSShow(Panel1, Me, True, True)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        UF.openURL(UF.getURL_forJump2WebViaBrowser("download"))
    End Sub

End Class
