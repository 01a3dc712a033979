''' <summary>
''' Takes an activation key from the user and asks the licence server about it. Only an accepted key
''' is saved and sets UActivated.
''' </summary>
Public Class UF_Activation

    Private Sub UF_Activation_Load(sender As Object, e As EventArgs) Handles Me.Load
        UF_InterfaceS.UF_applySinterface(Me, False, UF.getTranslationUF("80"), False, False, True, Nothing, Panel1)
        UF_InterfaceS.applyStyle2button(Button1)
        Label1.Text = UF.getTranslationUF("93")
        Button1.Text = UF.getTranslationUF("81")
        UF_InterfaceS.panelSHideAll()
        UF_InterfaceS.panelSShow(Panel1, Me, True, True)
    End Sub

    ''' <summary>
    ''' Only a key that the licence server accepts is saved and activates this copy.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A blank or all-space key is refused here, before any server request.
        If TextBox1.Text.Trim = "" Then
            Label1.Text = UF.getTranslationUF("82")
        ElseIf UF.checkActivationKey(TextBox1.Text.Trim) Then
            ' The key is saved trimmed, and initialization_APP checks it with the server again at
            ' each start.
            UF.prefsSave("UF", "ActivationKey", TextBox1.Text.Trim)
            UF.UActivated = True
            Label1.Text = UF.getTranslationUF("83")
        Else
            Label1.Text = UF.getTranslationUF("84")
        End If
    End Sub

End Class
