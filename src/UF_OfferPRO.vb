''' <summary>
''' Promotes a Professional upgrade in a form that has three panel layouts. Load fills one layout
''' with translated texts and images according to option2apply, then shows that layout's panel.
''' Every layout has a button that opens the "buy" web page and a link that starts a new instance of
''' the program for activation and then ends this one. In the first layout, the changePromoText
''' timer rotates four promo messages through promoText. The index of the message shown last is kept
''' in the "UF" preferences, so the rotation carries on across runs.
''' </summary>
Public Class UF_OfferPRO
    Const CS_DROPSHADOW As Integer = &H20000

    ''' <summary>
    ''' Windows reads this when it creates the form's handle, so OR-ing CS_DROPSHADOW into the class
    ''' style gives the window a drop shadow from its first appearance.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or UF_OfferPRO.CS_DROPSHADOW
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' These are the four rotating promo messages, filled only by the first layout's branch in Load
    ''' and indexed 0 to 3 by giveNextPromoText.
    ''' </summary>
    Dim promoTexts() As String = {"", "", "", ""}

    ''' <summary>
    ''' Each of the three If blocks checks a distinct value of option2apply, so only one layout gets
    ''' filled and made visible.
    ''' </summary>
    Private Sub UF_OfferPRO_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim option2apply As Integer = 0
        Randomize()
        Dim randomValue As Integer = CInt(Int(Rnd() * 100))
        If randomValue < 33 Then option2apply = 0
        If randomValue >= 33 And randomValue < 66 Then option2apply = 1
        If randomValue >= 66 Then option2apply = 2

        option2apply = 0

        If option2apply = 0 Then
            UF_InterfaceS.UF_applySinterface(Me, False, UF.getTranslationUF("65"), False, False, False, Panel2, Panel1, Panel3, Panel4)
            UF_InterfaceS.applyStyle2button(Button2)

            Label2.Text = UF.getTranslationUF("39") & " " & perAppOnly.SoftwareTitle & " Professional"
            Label7.Text = perAppOnly.SoftwareTitle & " Professional:"
            LinkLabel2.Text = UF.getTranslationUF("47")
            Button1.Text = UF.getTranslationUF("48")
            Button2.Text = UF.getTranslationUF("49")
            PictureBox1.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\UForms\pro-250-241.png")
            PictureBox2.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\UForms\starred.png")
            PictureBox3.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\UForms\starred.png")
            PictureBox4.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\UForms\starred.png")

            Label1.Text = UF.getTranslationUF("44")
            Label3.Text = UF.getTranslationUF("45")
            Label4.Text = UF.getTranslationUF("46")

            promoTexts(0) = UF.getTranslationUF("40")
            promoTexts(1) = UF.getTranslationUF("41")
            promoTexts(2) = UF.getTranslationUF("42")
            promoTexts(3) = UF.getTranslationUF("43")

            ' This must come after promoTexts is filled, or the first message shown would be empty.
            giveNextPromoText()

            UF_InterfaceS.panelSHideAll()
            UF_InterfaceS.panelSShow(Panel1, Me, True, True)
        End If

        If option2apply = 1 Then
            ' Layouts 1 and 2 hide Panel2 and pass Nothing where layout 0 passes Panel2.
            Panel2.Visible = False
            UF_InterfaceS.UF_applySinterface(Me, False, UF.getTranslationUF("65"), False, False, True, Nothing, Panel1, Panel3, Panel4)
            UF_InterfaceS.applyStyle2button(Button3)

            Label5.Text = perAppOnly.SoftwareTitle & " Professional"
            Label6.Text = UF.getTranslationUF("76") & vbNewLine & vbNewLine & UF.getTranslationUF("77")
            Button3.Text = UF.getTranslationUF("49")
            LinkLabel1.Text = UF.getTranslationUF("47")
            PictureBox5.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\UForms\pro-223-440.png")

            UF_InterfaceS.panelSHideAll()
            UF_InterfaceS.panelSShow(Panel3, Me, False, False)
        End If

        If option2apply = 2 Then
            Panel2.Visible = False
            UF_InterfaceS.UF_applySinterface(Me, True, perAppOnly.SoftwareTitle & " Professional", False, False, True, Nothing, Panel1, Panel3, Panel4)
            UF_InterfaceS.applyStyle2button(Button4)

            Button4.Text = UF.getTranslationUF("49")
            LinkLabel3.Text = UF.getTranslationUF("47")
            PictureBox6.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\UForms\pro-340-140.png")
            Label8.Text = UF.getTranslationUF("78") & vbNewLine & vbNewLine & UF.getTranslationUF("79")

            UF_InterfaceS.panelSHideAll()
            UF_InterfaceS.panelSShow(Panel4, Me, True, False)
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole process at once, so the program quits here rather than only closing the
    ''' form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        End
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' The new instance gets "uf_form_activation" as its command-line argument, and this
        ' instance then terminates with End.
        Process.Start(Application.ExecutablePath, "uf_form_activation")
        End
    End Sub

    ''' <summary>
    ''' Button2, Button3 and Button4 all open the same "buy" address, one button for each layout.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        UF.openURL(UF.getURL_forJump2WebViaBrowser("buy"))
    End Sub

    Private Sub changePromoText_Tick(sender As Object, e As EventArgs) Handles changePromoText.Tick
        ' Clearing the text, then letting DoEvents paint it, makes a visible blank between
        ' messages.
        promoText.Text = ""
        Application.DoEvents()
        ' This sleep runs on the UI thread, so the form stops responding for 200 ms on every tick.
        Threading.Thread.Sleep(200)

        giveNextPromoText()
    End Sub

    Private Sub giveNextPromoText()
        ' The stored value is the index shown last. The default of -1 makes the first call ever
        ' show promoTexts(0).
        Dim promoIndex As Integer = UF.prefsGet_Integer("UF", "RecentProPromoText", -1)
        ' The stored index advances and wraps at promoTexts.Length. With four messages, a stored 3
        ' becomes 4, which resets to 0.
        promoIndex += 1
        If promoIndex = promoTexts.Length Then promoIndex = 0
        ' The index is saved before it is shown, so the next call or the next run continues from
        ' the following message.
        UF.prefsSave("UF", "RecentProPromoText", promoIndex.ToString)
        promoText.Text = promoTexts(promoIndex)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        UF.openURL(UF.getURL_forJump2WebViaBrowser("buy"))
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start(Application.ExecutablePath, "uf_form_activation")
        End
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        UF.openURL(UF.getURL_forJump2WebViaBrowser("buy"))
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Process.Start(Application.ExecutablePath, "uf_form_activation")
        End
    End Sub
End Class
