''' <summary>
''' Sends an e-mail address to the server's subscription address and shows the server's answer, or a
''' message when the server cannot be reached.
''' </summary>
Public Class UF_Subscription

    Private Sub UF_Subscription_Load(sender As Object, e As EventArgs) Handles Me.Load
        UF_InterfaceS.UF_applySinterface(Me, False, UF.getTranslationUF("63"), False, False, True, Nothing, Panel1)
        UF_InterfaceS.applyStyle2button(Button1)
        Label1.Text = UF.getTranslationUF("94")
        Button1.Text = UF.getTranslationUF("85")
        UF_InterfaceS.panelSHideAll()
        UF_InterfaceS.panelSShow(Panel1, Me, True, True)
    End Sub

    ''' <summary>
    ''' Hands the address to the server's subscription address and shows its answer.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A blank or all-space field stops the request before it is sent.
        If TextBox1.Text.Trim = "" Then
            Label1.Text = UF.getTranslationUF("86")
            Return
        End If
        Try
            ' The address is trimmed and escaped for the query. The label shows whatever text the
            ' server answers, unchanged.
            Label1.Text = UF.askServer("subscribe?scn=" & perAppOnly.SCN & "&lang=" & UF.ULanguage & "&email=" & Uri.EscapeDataString(TextBox1.Text.Trim))
        Catch ex As Net.WebException
            ' Only a WebException is caught here.
            Label1.Text = UF.getTranslationUF("87")
        End Try
    End Sub

End Class
