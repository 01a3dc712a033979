''' <summary>
''' Drives the framework's windows in-process against the server that WebServerFixture runs. That
''' server refuses every licence key, answers update requests with its version file's text, and
''' appends each subscribed address to its subscribers file. Each test shows a window through Shown,
''' clicks or sets its controls, and checks the texts, preferences and files that result.
''' OfflineTests opens the same windows with no server to reach.
''' </summary>
Public Class FrameworkTests
    Inherits TestApp
    Implements IClassFixture(Of WebServerFixture)

    ''' <summary>
    ''' The fixture is shared by the class's tests and gives the paths of the version and
    ''' subscribers files that the server reads and writes.
    ''' </summary>
    Private ReadOnly web As WebServerFixture

    Public Sub New(web As WebServerFixture)
        Me.web = web
    End Sub

    <Fact>
    Public Sub OfferPRO_OpensSkinnedWithItsTexts_AndItsPromoTextRotatesAcrossStarts()
        Dim offer As UF_OfferPRO = Shown(Of UF_OfferPRO)()
        ' Panel1 beside the navigation panel, with a border of 1 on each side.
        Assert.Equal(offer.Panel1.Width + offer.Panel2.Width + 2, offer.Width)
        ' A control with this name must be present, as on a skinned window.
        Assert.NotNull(offer.Controls("UFramework_TopMPanel"))
        Assert.Equal("Upgrade to Professional", offer.Text)
        Assert.Equal("Upgrade to Secret Disk Professional", offer.Label2.Text)
        Assert.Equal("Upgrade now", offer.Button2.Text)
        ' The first start shows one promo text, and the next start shows the following one.
        Assert.Equal(UF.getTranslationUF("40"), offer.promoText.Text)
        offer.Close()
        Assert.Equal(UF.getTranslationUF("41"), Shown(Of UF_OfferPRO)().promoText.Text)
        ' With 3 saved as RecentProPromoText, the next start is expected to show the first text
        ' again, so the rotation wraps round.
        UF.prefsSave("UF", "RecentProPromoText", "3")
        Assert.Equal(UF.getTranslationUF("40"), Shown(Of UF_OfferPRO)().promoText.Text)
    End Sub

    <Fact>
    Public Sub MenuButton_OpensTheMenuWithTheUpgradeItem_ForACopyNotActivated()
        Dim main As SECRET_DISK = Shown(Of SECRET_DISK)()
        ' Showing the main window is expected to leave a positive MenuBlinker preference.
        Assert.True(UF.prefsGet_Long("UF", "MenuBlinker", 0) > 0)
        Dim menuButton As PictureBox = main.Controls.Find("UFramework_Top_MenuButton", True)(0)
        ' OnClick is protected, so reflection calls it to click the picture box as a mouse would.
        Dim click As Reflection.MethodInfo = GetType(PictureBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        click.Invoke(menuButton, {EventArgs.Empty})
        Dim menu As ContextMenuStrip = menuButton.ContextMenuStrip
        ' Checks the exact names and order of the menu items. OfType leaves out anything that is
        ' not a menu item, such as separators.
        Assert.Equal({"pro2", "manualupdate", "subscribe", "contact", "clanguage", "about", "site"}, menu.Items.OfType(Of ToolStripMenuItem).Select(Function(item) item.Name))
        Assert.Equal("Upgrade to Professional", menu.Items("pro2").Text)
        ' The language item shows the current language's native name.
        Assert.Equal("English", menu.Items("clanguage").Text)
        menu.Hide()
        ' The menu is shared: a click in a new main window leaves the closed window's button out.
        main.Close()
        Dim nextButton As PictureBox = Shown(Of SECRET_DISK)().Controls.Find("UFramework_Top_MenuButton", True)(0)
        click.Invoke(nextButton, {EventArgs.Empty})
        ' Both images are cleared, so the mouse-enter below shows which button the shared menu now
        ' updates. Only the new window's button should get an image.
        menuButton.Image = Nothing
        nextButton.Image = Nothing
        GetType(ContextMenuStrip).GetMethod("OnMouseEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(menu, {EventArgs.Empty})
        Assert.Null(menuButton.Image)
        Assert.NotNull(nextButton.Image)
        menu.Hide()
    End Sub

    <Fact>
    Public Sub Language_ListsTheLanguageFiles_MarksTheCurrent_AndTheChoiceChangesTheTexts()
        Dim chooser As UF_Language = Shown(Of UF_Language)()
        ' The names are sorted here because Directory.GetFiles gives no set order. There is one
        ' name for each language file.
        Assert.Equal({"Deutsch", "English"}, chooser.ListBox1.Items.Cast(Of String).OrderBy(Function(name) name))
        Assert.Equal("English", chooser.ListBox1.SelectedItem)
        chooser.ListBox1.SelectedItem = "Deutsch"
        chooser.Button1.PerformClick()
        ' Closing the window after saving the choice disposes it.
        Assert.True(chooser.IsDisposed)
        Assert.Equal("de", UF.ULanguage)
        ' A window opened after the choice shows its texts in German.
        Assert.Equal("Jetzt upgraden", Shown(Of UF_OfferPRO)().Button2.Text)
    End Sub

    <Fact>
    Public Sub ULanguage_IsTheChosenOne_ElseTheSystems_WhereItHasAFile_ElseEnglish()
        ' The thread's culture is saved here and restored in Finally, so the change cannot reach
        ' other tests.
        Dim systemCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Try
            ' The two-letter code of de-DE is de, and a de language file exists.
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("de-DE")
            Assert.Equal("de", UF.ULanguage)
            UF.prefsSave("UF", "Language", "en")
            Assert.Equal("en", UF.ULanguage)
            ' xx has no language file, so English is used even though xx was chosen.
            UF.prefsSave("UF", "Language", "xx")
            Assert.Equal("en", UF.ULanguage)
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = systemCulture
        End Try
    End Sub

    <Fact>
    Public Sub ReadINI_FindsSectionAndKeyInAnyCase_ElseGivesTheDefault()
        Dim colors As String = UF.Path_ProgramFiles_AppFramework & "\Interface\colors.ini"
        ' Section sd and a lower-case key still match, because readINI ignores case in both.
        Assert.Equal("#FFFFFF", UF.readINI("sd", "siv_firm_text_on_background", colors, "none"))
        ' A missing section, a missing key and a missing file each give the default.
        Assert.Equal("none", UF.readINI("XX", "SIV_FORM_BORDER", colors, "none"))
        Assert.Equal("none", UF.readINI("SD", "MISSING", colors, "none"))
        Assert.Equal("none", UF.readINI("SD", "SIV_FORM_BORDER", colors & ".missing", "none"))
    End Sub

    <Fact>
    Public Sub WebsiteAddress_CarriesTheAppTheLanguageAndTheTarget()
        UF.prefsSave("UF", "Language", "de")
        ' The expected address is the base URL from settings.ini, then the app code sd, the saved
        ' language de and the target.
        Assert.Equal("http://127.0.0.1:8765/jump?scn=sd&lang=de&target=buy", UF.getURL_forJump2WebViaBrowser("buy"))
    End Sub

    <Fact>
    Public Sub Activation_SaysAnEmptyKey_AndAKeyTheServerRefusesActivatesNothing()
        Dim activation As UF_Activation = Shown(Of UF_Activation)()
        ' With an empty key, the window shows its message and sends nothing.
        activation.Button1.PerformClick()
        Assert.Equal("Please enter your activation key.", activation.Label1.Text)
        activation.TextBox1.Text = "ABCD-1234"
        activation.Button1.PerformClick()
        ' The server refuses every key, so no key is saved and the copy stays unactivated.
        Assert.Equal("This activation key was refused.", activation.Label1.Text)
        Assert.False(UF.UActivated)
        Assert.Equal("", UF.prefsGet_String("UF", "ActivationKey", ""))
        ' A key saved directly is checked again at start and, once refused, leaves UActivated
        ' False.
        UF.prefsSave("UF", "ActivationKey", "ABCD-1234")
        UF.initialization_APP()
        Assert.False(UF.UActivated)
    End Sub

    <Fact>
    Public Sub Subscription_SaysAnEmptyField_AndTheServerRecordsTheAddress()
        Dim subscription As UF_Subscription = Shown(Of UF_Subscription)()
        subscription.Button1.PerformClick()
        Assert.Equal("Please enter your e-mail address.", subscription.Label1.Text)
        subscription.TextBox1.Text = "reader@example.org"
        subscription.Button1.PerformClick()
        ' The label shows the server's answer as it came.
        Assert.Equal("Subscribed: reader@example.org", subscription.Label1.Text)
        ' The server appended the address and a line feed to the subscribers file.
        Assert.Equal("reader@example.org" & vbLf, IO.File.ReadAllText(web.SubscribersFile))
    End Sub

    <Fact>
    Public Sub About_ShowsTheTitleAndTheProgramsVersion()
        Dim about As UF_About = Shown(Of UF_About)()
        ' GetProgramFileVersion with full set to True gives the whole FileVersion, on the line
        ' after the title.
        Assert.Equal("Secret Disk" & vbNewLine & FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion, about.Label1.Text)
        Assert.Equal("Website", about.LinkLabel1.Text)
    End Sub

    <Fact>
    Public Sub ManualUpdate_OffersANewerVersion_AndSaysTheSameOneIsUpToDate()
        ' 999.0 is greater than any running version whose major part is below 999, so the download
        ' button is offered.
        IO.File.WriteAllText(web.VersionFile, "999.0")
        Dim update As UF_ManualUpdate = Shown(Of UF_ManualUpdate)()
        Assert.Equal("A newer version is available: 999.0", update.Label1.Text)
        Assert.True(update.Button1.Visible)
        ' The running version itself parses to an equal Version, so nothing newer is offered.
        IO.File.WriteAllText(web.VersionFile, FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion)
        update = Shown(Of UF_ManualUpdate)()
        Assert.Equal("You have the newest version.", update.Label1.Text)
        Assert.False(update.Button1.Visible)
    End Sub

End Class

''' <summary>
''' This class has no web server fixture, so every request to the server fails with a WebException.
''' </summary>
Public Class OfflineTests
    Inherits TestApp

    <Fact>
    Public Sub AnUnreachableServer_IsSaidSo_AndAcceptsNoKey()
        Assert.Equal("The server cannot be reached.", Shown(Of UF_ManualUpdate)().Label1.Text)
        Dim subscription As UF_Subscription = Shown(Of UF_Subscription)()
        subscription.TextBox1.Text = "reader@example.org"
        subscription.Button1.PerformClick()
        Assert.Equal("The server cannot be reached.", subscription.Label1.Text)
        ' checkActivationKey turns the failed request into False.
        Assert.False(UF.checkActivationKey("ABCD-1234"))
    End Sub

End Class
