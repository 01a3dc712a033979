''' <summary>
''' Builds and runs a custom title bar and panel switcher for a Windows Forms window, with colours
''' read from a shared colors.ini. UF_applySinterface is called once per form. It lays out the
''' navigation and content panels, sizes and centres the form, and adds a top panel holding a logo,
''' title label, underline and close, minimise and menu picture buttons, each wired to the handlers
''' below. panelSShow and panelSHideAll then switch the content panels at run time. They depend on
''' the panel list kept in allSPanels and on the control names that UF_applySinterface assigns, so
''' they only work after it has run. The menu button rebuilds one shared ContextMenuStrip on every
''' click, and a timer may make that button blink.
''' </summary>
Module UF_InterfaceS

    ''' <summary>
    ''' Created only when the menu button is due to blink; the tick handler sets it back to Nothing
    ''' once the blink ends.
    ''' </summary>
    Dim sMenuBlinkerTimer As Timer
    ''' <summary>
    ''' Used with ReleaseCapture by UFI_FormDrag to send the window a caption mouse-down, so
    ''' dragging the custom bar moves the form.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HTCAPTION As Integer = &H2

    ''' <summary>
    ''' Height of the custom top bar and of each bar button; content panels start one pixel below
    ''' it.
    ''' </summary>
    Private Height_Of_Bar_And_Pics As Integer = 40
    Private Width_Of_Pics As Integer = 45
    Private SContextMenu As New ContextMenuStrip
    Private SContextMenuEnter As EventHandler
    Private SContextMenuLeave As EventHandler
    ''' <summary>
    ''' Counts blink ticks and flips the shown image on each one; both fields persist between ticks.
    ''' </summary>
    Private menuBlinkTicks As Integer = 0
    Private menuBlinkHoverShown As Boolean = False
    ''' <summary>
    ''' Filled by UF_applySinterface with the content panels; panelSHideAll reads it, so it is empty
    ''' until that call.
    ''' </summary>
    Private allSPanels() As Panel = {}

    ''' <summary>
    ''' Looks up colorCode under the INI section named by the upper-cased perAppOnly.SCN and parses
    ''' the value as an HTML colour such as #1E90FF. The file is read again on every call, including
    ''' every Paint.
    ''' </summary>
    Private Function getFirmColor_FromInterfaceINI(colorCode As String) As Color
        Dim fileContent As String = UF.readINI(UCase(perAppOnly.SCN), colorCode, UF.Path_ProgramFiles_AppFramework & "\Interface\colors.ini", "")
        Return ColorTranslator.FromHtml(fileContent)
    End Function

    Public Sub panelSHideAll()
        For Each sPanel As Panel In allSPanels
            sPanel.Visible = False
        Next
        ' Lets the hidden panels repaint before the caller goes on.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Shows one panel and sets the bar's logo, title and underline visibility. It does not hide
    ''' other panels, which is the job of panelSHideAll. It finds the bar controls by the names
    ''' UF_applySinterface gives them, so calling it before that method fails on a missing control.
    ''' A logo placeholder is always created, so TopLogo is found even when showIcon was False.
    ''' </summary>
    Public Sub panelSShow(thePanel As Panel, myForm As Form, showIconAndText As Boolean, showUndLine As Boolean)
        ' SuspendLayout and ResumeLayout batch the visibility changes into one layout pass.
        myForm.SuspendLayout()
        Application.DoEvents()
        thePanel.Visible = True
        Dim TopPanel As Panel = myForm.Controls("UFramework_TopMPanel")
        Dim TopULine As Panel = TopPanel.Controls("UFramework_TopULine")
        Dim TopLogo As PictureBox = TopPanel.Controls("UFramework_TopAppLogo")
        Dim TopText As Label = TopPanel.Controls("UFramework_TopTitleText")

        If showIconAndText = True Then
            TopLogo.Visible = True
            TopText.Visible = True
        Else
            TopLogo.Visible = False
            TopText.Visible = False
        End If

        If showUndLine = True Then
            TopULine.Visible = True
        Else
            TopULine.Visible = False
        End If

        myForm.ResumeLayout()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Gives a button the firm's text and background colours with a flat, borderless look.
    ''' UseVisualStyleBackColor must be False or the BackColor set here is not drawn.
    ''' </summary>
    Public Sub applyStyle2button(theButton As Button)
        theButton.ForeColor = getFirmColor_FromInterfaceINI("SIV_FIRM_TEXT_ON_BACKGROUND")
        theButton.BackColor = getFirmColor_FromInterfaceINI("SIV_FIRM_BACKGROUND")
        theButton.FlatStyle = FlatStyle.Flat
        theButton.FlatAppearance.BorderSize = 0
        theButton.UseVisualStyleBackColor = False
    End Sub

    ''' <summary>
    ''' allPanels2Hide must hold at least one panel, because its first element sets the size of the
    ''' form and of the navigation panel. Every content panel is stacked at the same spot, so they
    ''' are meant to be shown one at a time.
    ''' </summary>
    Public Sub UF_applySinterface(theForm As Form, showIcon As Boolean, titleBarText_Empty4Default As String, showMenuButton As Boolean,
                                 showMinButton As Boolean, showCloseButton As Boolean, navigationPanel As Panel, ParamArray allPanels2Hide() As Panel)

        Dim navW As Integer = 0
        Dim baseLeft As Integer = 1

        If navigationPanel IsNot Nothing Then
            navW = navigationPanel.Width
            navigationPanel.Left = 1
            navigationPanel.Top = 1
            ' The navigation panel spans the bar height plus the content height, running down the
            ' form's whole left side.
            navigationPanel.Height = (allPanels2Hide(0).Height + Height_Of_Bar_And_Pics)
            navigationPanel.BackColor = getFirmColor_FromInterfaceINI("SIV_FIRM_BACKGROUND")
            baseLeft = (navW + 1)
        End If

        For Each sPanel As Panel In allPanels2Hide
            sPanel.Visible = False
            sPanel.Top = (Height_Of_Bar_And_Pics + 1)
            sPanel.Left = (1 + navW)
        Next
        allSPanels = allPanels2Hide

        ' Example: a 200-wide navigation panel and a 600x400 first panel give a form of 600+200+2
        ' = 802 by 400+40+2 = 442. Content panels sit at Top 41 and Left 201, leaving a one-pixel
        ' border on each side.
        theForm.Width = allPanels2Hide(0).Width + navW + 2
        theForm.Height = (allPanels2Hide(0).Height + Height_Of_Bar_And_Pics + 2)
        ' Centres the form in the screen's working area, which excludes the taskbar.
        theForm.Top = Int((My.Computer.Screen.WorkingArea.Height / 2) - (theForm.Height / 2))
        theForm.Left = Int((My.Computer.Screen.WorkingArea.Width / 2) - (theForm.Width / 2))

        Dim titleText As String = perAppOnly.SoftwareTitle
        ' The title gets " Professional" when the app is activated, then the program file version,
        ' and is used only when titleBarText_Empty4Default is empty.
        If UF.UActivated = True Then titleText = titleText & " Professional"
        titleText = titleText & " " & UF.GetProgramFileVersion(Application.ExecutablePath, False)
        If titleBarText_Empty4Default.Length = 0 Then
            theForm.Text = titleText
        Else
            theForm.Text = titleBarText_Empty4Default
        End If

        Dim tPanel As New Panel
        tPanel.Name = "UFramework_TopMPanel"
        tPanel.Top = 1
        tPanel.Left = baseLeft
        ' The bar starts right of the navigation panel and stops one pixel short of the right
        ' edge. In the 802-wide example this gives Left 201 and Width 802-1-201 = 600; with no
        ' navigation panel the width is the form width minus 2.
        tPanel.Width = theForm.Width - 1 - baseLeft
        tPanel.Height = Height_Of_Bar_And_Pics
        tPanel.BackColor = Color.White
        tPanel.Visible = True
        theForm.Controls.Add(tPanel)

        Dim rightAway As Integer = 0
        Dim ic As Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        theForm.Icon = ic
        ' With an icon, the 26x26 logo sits at x 8 and the title at 8+26+6 = 40. Without one, a
        ' hidden 1x1 placeholder keeps the control name present and the title starts at 10. The
        ' logo and title start hidden until panelSShow turns them on.
        If showIcon = True Then
            Dim bmp As Bitmap = ic.ToBitmap
            rightAway += 8
            Dim tLogo As New PictureBox
            tLogo.Name = "UFramework_TopAppLogo"
            tLogo.Width = 26
            tLogo.Height = 26
            tLogo.Top = 6
            tLogo.Left = rightAway
            tLogo.Image = UF.reSizeImage(bmp, 26, 26)
            tLogo.Visible = False
            tPanel.Controls.Add(tLogo)
            rightAway += (tLogo.Width + 6)
        Else
            Dim tLogo As New PictureBox
            tLogo.Name = "UFramework_TopAppLogo"
            tLogo.Width = 1
            tLogo.Height = 1
            tLogo.Top = 1
            tLogo.Left = rightAway
            tLogo.Image = Nothing
            tLogo.Visible = False
            tPanel.Controls.Add(tLogo)
            rightAway = 10
        End If

        Dim tUnderline As New Panel
        tUnderline.Name = "UFramework_TopULine"
        tUnderline.Top = (tPanel.Height - 1)
        tUnderline.Left = 0
        ' The underline runs along the bar's bottom pixel row for 40% of the form width (320 for
        ' an 802-wide form) and stays hidden until panelSShow shows it.
        tUnderline.Width = Int(theForm.Width * 0.4)
        tUnderline.Height = 1
        tUnderline.Visible = False
        If navigationPanel IsNot Nothing Then
            tUnderline.BackColor = getFirmColor_FromInterfaceINI("SIV_FIRM_BACKGROUND")
        Else
            tUnderline.BackColor = getFirmColor_FromInterfaceINI("SIV_FORM_BORDER")
        End If
        tPanel.Controls.Add(tUnderline)

        Dim tText As New Label
        tText.Name = "UFramework_TopTitleText"
        tText.AutoSize = True
        tText.Top = 12
        tText.Left = rightAway
        tText.Visible = False
        tText.ForeColor = Color.Black
        tText.Font = New Font("Tahoma", 9, FontStyle.Bold)
        If titleBarText_Empty4Default.Length = 0 Then
            tText.Text = titleText
        Else
            tText.Text = titleBarText_Empty4Default
        End If
        ' Pressing on the title label drags the form just as pressing on the bar does.
        AddHandler tText.MouseDown, Sub(senderX, eX) UFI_FormDrag(senderX, eX, theForm)
        tPanel.Controls.Add(tText)

        ' Buttons are placed from the right edge leftward, one button width apart. With a 600-wide
        ' bar, close is at 555, minimise at 510 and menu at 465. Any button left out lets the next
        ' one take its place, but the close slot at 555 is always skipped.
        Dim rightLimit As Integer = tPanel.Width - Width_Of_Pics

        '#CLOSE WINDOW BUTTON
        If showCloseButton = True Then
            Dim imP As New PictureBox
            imP.Name = "UFramework_Top_CloseButton"
            imP.Width = Width_Of_Pics
            imP.Height = Height_Of_Bar_And_Pics
            imP.Top = 0
            imP.Left = rightLimit
            imP.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_closeButton_flat.png")
            imP.Visible = True
            ' Each button's imP is a fresh variable inside its If block, so every lambda captures
            ' its own PictureBox.
            AddHandler imP.MouseEnter, Sub(sender, e) UFI_bClose_MouseENTER(sender, e, imP)
            AddHandler imP.MouseLeave, Sub(sender, e) UFI_bClose_MouseLEAVE(sender, e, imP)
            AddHandler imP.Click, Sub(sender, e) theForm.Close()
            tPanel.Controls.Add(imP)
        End If

        'MINIMIZE WINDOW BUTTON
        If showMinButton = True Then
            rightLimit = rightLimit - Width_Of_Pics
            Dim imP As New PictureBox
            imP.Name = "UFramework_Top_MinimizeButton"
            imP.Width = Width_Of_Pics
            imP.Height = Height_Of_Bar_And_Pics
            imP.Top = 0
            imP.Left = rightLimit
            imP.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_minButton_flat.png")
            imP.Visible = True
            AddHandler imP.MouseEnter, Sub(sender, e) UFI_bMin_MouseENTER(sender, e, imP)
            AddHandler imP.MouseLeave, Sub(sender, e) UFI_bMin_MouseLEAVE(sender, e, imP)
            AddHandler imP.Click, Sub(sender, e) UFI_bMin_MouseCLICK(sender, e, theForm)
            tPanel.Controls.Add(imP)
        End If

        'MENU BUTTON
        If showMenuButton = True Then
            rightLimit = rightLimit - Width_Of_Pics
            Dim imP As New PictureBox
            imP.Name = "UFramework_Top_MenuButton"
            imP.Width = Width_Of_Pics
            imP.Height = Height_Of_Bar_And_Pics
            imP.Top = 0
            imP.Left = rightLimit
            imP.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_menuButton_flat.png")
            imP.Visible = True
            AddHandler imP.MouseEnter, Sub(sender, e) UFI_bMenu_MouseENTER(sender, e, imP)
            AddHandler imP.MouseLeave, Sub(sender, e) UFI_bMenu_MouseLEAVE(sender, e, imP)
            AddHandler imP.Click, Sub(sender, e) UFI_bMenu_MouseCLICK(sender, e, imP)
            tPanel.Controls.Add(imP)

            ' The blink runs at most once per 1209600 seconds, which is 14 days. The time is saved
            ' before the timer is created, so a failure in the Try block still counts as a blink.
            Dim lastBlink As Long = UF.prefsGet_Long("UF", "MenuBlinker", 0)
            If lastBlink < UF.GetUnixTimeNOW - 1209600 Then
                UF.prefsSave("UF", "MenuBlinker", UF.GetUnixTimeNOW)
                Try
                    sMenuBlinkerTimer = New Timer()
                    ' The first tick comes 12 seconds after setup; the tick handler then shortens
                    ' the interval for the blink itself.
                    sMenuBlinkerTimer.Interval = 12000
                    sMenuBlinkerTimer.Enabled = True
                    AddHandler sMenuBlinkerTimer.Tick, Sub(senderA, eA) sMenuBlinkerTimer_Tick(senderA, eA, imP)
                Catch ex As Exception
                End Try
            End If

        End If

        AddHandler tPanel.MouseDown, Sub(senderA, eA) UFI_FormDrag(senderA, eA, theForm)
        ' The border is redrawn on every Paint, so it survives resizes and overlapping windows.
        AddHandler theForm.Paint, Sub(sender, e) UFI_FormUpdates_Paint(sender, e, theForm)

        ' KeyPreview lets the form see keys before the focused control does, so Escape closes it
        ' from anywhere. This is wired only when a close button is shown.
        If showCloseButton = True Then
            theForm.KeyPreview = True
            AddHandler theForm.KeyDown, Sub(sender, e) UFI_FormKeyDown(sender, e, theForm)
        End If

    End Sub

    ''' <summary>
    ''' Each tick flips the menu button between its flat and hover images at 50 ms intervals.
    ''' Starting from flat, tick 1 shows hover and tick 10 shows flat again, so five flashes end on
    ''' the normal image before the timer is stopped and dropped. Errors are swallowed so a failed
    ''' image load never breaks the UI thread.
    ''' </summary>
    Private Function sMenuBlinkerTimer_Tick(sender As Object, e As EventArgs, p As PictureBox)
        Try
            menuBlinkTicks = menuBlinkTicks + 1
            sMenuBlinkerTimer.Interval = 50
            If menuBlinkHoverShown = True Then
                menuBlinkHoverShown = False
                p.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_menuButton_flat.png")
            Else
                menuBlinkHoverShown = True
                p.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_menuButton_hover.png")
            End If
            If menuBlinkTicks = 10 Then menuBlinkTicks = 0 : sMenuBlinkerTimer.Enabled = False : sMenuBlinkerTimer = Nothing
        Catch ex As Exception
        End Try
        Return True
    End Function

    Private Function UFI_FormUpdates_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs, myform As Form)
        Call ControlPaint.DrawBorder(e.Graphics, myform.ClientRectangle, getFirmColor_FromInterfaceINI("SIV_FORM_BORDER"), ButtonBorderStyle.Solid)
        Return True
    End Function

    ''' <summary>
    ''' ReleaseCapture ends the control's mouse capture. The window then handles the simulated
    ''' caption mouse-down as a title-bar press and starts its own move loop.
    ''' </summary>
    Private Function UFI_FormDrag(sender As Object, e As EventArgs, myform As Form) As Boolean
        ReleaseCapture()
        SendMessage(myform.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        Return True
    End Function

    Private Function UFI_FormKeyDown(sender As Object, e As KeyEventArgs, f As Form)
        If e.KeyCode = Keys.Escape Then f.Close()
        Return True
    End Function

    ''' <summary>
    ''' The close, minimise and menu hover handlers swap between "_hover" and "_flat" images from
    ''' the framework's Interface folder. They reload the file on each event.
    ''' </summary>
    Private Function UFI_bClose_MouseENTER(sender As Object, e As EventArgs, b As PictureBox)
        b.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_closeButton_hover.png")
        Return True
    End Function

    Private Function UFI_bClose_MouseLEAVE(sender As Object, e As EventArgs, b As PictureBox)
        b.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_closeButton_flat.png")
        Return True
    End Function

    Private Function UFI_bMin_MouseCLICK(sender As Object, e As EventArgs, f As Form)
        f.WindowState = FormWindowState.Minimized
        Return True
    End Function

    Private Function UFI_bMin_MouseENTER(sender As Object, e As EventArgs, b As PictureBox)
        b.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_minButton_hover.png")
        Return True
    End Function

    Private Function UFI_bMin_MouseLEAVE(sender As Object, e As EventArgs, b As PictureBox)
        b.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_minButton_flat.png")
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the shared menu on every click, so the activation state and current language are
    ''' read fresh each time. Clearing the items drops the old items along with their click
    ''' handlers.
    ''' </summary>
    Private Function UFI_bMenu_MouseCLICK(sender As Object, e As EventArgs, p As PictureBox)
        Dim it2add As ToolStripMenuItem
        p.ContextMenuStrip = SContextMenu
        SContextMenu.DropShadowEnabled = True
        SContextMenu.ForeColor = Color.Black
        SContextMenu.BackColor = Color.White
        SContextMenu.Font = New Font("Tahoma", 9, FontStyle.Regular)
        If SContextMenu.Items.Count > 0 Then SContextMenu.Items.Clear()

        ' Activated copies get item pro1 and the others get pro2; mnuItem_Clicked launches a
        ' different form for each.
        If UF.UActivated = True Then
            it2add = New ToolStripMenuItem
            it2add.Text = perAppOnly.SoftwareTitle & " Professional"
            it2add.Name = "pro1"
            it2add.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\UForms\pro_menu.png")
            AddHandler it2add.Click, Sub(sender1, e1) mnuItem_Clicked(sender1, e1, p)
            SContextMenu.Items.Add(it2add)
        Else
            it2add = New ToolStripMenuItem
            it2add.Text = UF.getTranslationUF("65")
            it2add.Name = "pro2"
            it2add.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\UForms\pro_menu.png")
            AddHandler it2add.Click, Sub(sender1, e1) mnuItem_Clicked(sender1, e1, p)
            SContextMenu.Items.Add(it2add)
        End If

        it2add = New ToolStripMenuItem
        it2add.Text = UF.getTranslationUF("69")
        it2add.Name = "manualupdate"
        AddHandler it2add.Click, Sub(sender1, e1) mnuItem_Clicked(sender1, e1, p)
        SContextMenu.Items.Add(it2add)

        it2add = New ToolStripMenuItem
        it2add.Text = UF.getTranslationUF("63")
        it2add.Name = "subscribe"
        AddHandler it2add.Click, Sub(sender1, e1) mnuItem_Clicked(sender1, e1, p)
        SContextMenu.Items.Add(it2add)

        SContextMenu.Items.Add(New ToolStripSeparator)

        it2add = New ToolStripMenuItem
        it2add.Text = UF.getTranslationUF("66")
        it2add.Name = "contact"
        AddHandler it2add.Click, Sub(sender1, e1) mnuItem_Clicked(sender1, e1, p)
        SContextMenu.Items.Add(it2add)

        SContextMenu.Items.Add(New ToolStripSeparator)

        ' The current language's flag is shown only when its PNG exists; otherwise the item has
        ' text only.
        If UF.CheckFile(UF.Path_ProgramFiles_AppFramework & "\Languages-flags\" & UF.ULanguage & ".png") = True Then
            it2add = New ToolStripMenuItem
            it2add.Text = UF.languageNameConvertor(UF.ULanguage)
            it2add.Name = "clanguage"
            it2add.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Languages-flags\" & UF.ULanguage & ".png")
            AddHandler it2add.Click, Sub(sender1, e1) mnuItem_Clicked(sender1, e1, p)
            SContextMenu.Items.Add(it2add)
        Else
            it2add = New ToolStripMenuItem
            it2add.Text = UF.languageNameConvertor(UF.ULanguage)
            it2add.Name = "clanguage"
            AddHandler it2add.Click, Sub(sender1, e1) mnuItem_Clicked(sender1, e1, p)
            SContextMenu.Items.Add(it2add)
        End If

        it2add = New ToolStripMenuItem
        it2add.Text = UF.getTranslationUF("68")
        it2add.Name = "about"
        AddHandler it2add.Click, Sub(sender1, e1) mnuItem_Clicked(sender1, e1, p)
        SContextMenu.Items.Add(it2add)

        it2add = New ToolStripMenuItem
        it2add.Text = UF.getTranslationUF("62")
        it2add.Name = "site"
        AddHandler it2add.Click, Sub(sender1, e1) mnuItem_Clicked(sender1, e1, p)
        SContextMenu.Items.Add(it2add)

        ' The menu is shared, so the handlers of the previous click are taken off first.
        RemoveHandler SContextMenu.MouseEnter, SContextMenuEnter
        RemoveHandler SContextMenu.MouseLeave, SContextMenuLeave
        ' The delegates are kept in fields so the next click can remove exactly these handlers.
        ' The first RemoveHandler, with fields still Nothing, removes nothing.
        SContextMenuEnter = Sub(sender1, e1) UFI_contextMenu_ENTER(sender1, e1, p)
        SContextMenuLeave = Sub(sender1, e1) UFI_contextMenu_LEAVE(sender1, e1, p)
        AddHandler SContextMenu.MouseEnter, SContextMenuEnter
        AddHandler SContextMenu.MouseLeave, SContextMenuLeave
        ' Opens just under the button at y 39, overlapping the bar's last pixel row so the pointer
        ' can move into the menu without a gap.
        SContextMenu.Show(p, New Point(0, Height_Of_Bar_And_Pics - 1))
        Return True
    End Function

    Private Function UFI_contextMenu_ENTER(sender As Object, e As EventArgs, b As PictureBox)
        b.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_menuButton_hover.png")
        Return True
    End Function

    ''' <summary>
    ''' Leaving the menu closes it at once and resets the button image, so the menu acts like a
    ''' hover drop-down.
    ''' </summary>
    Private Function UFI_contextMenu_LEAVE(sender As Object, e As EventArgs, b As PictureBox)
        b.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_menuButton_flat.png")
        SContextMenu.Hide()
        Return True
    End Function

    ''' <summary>
    ''' Dispatches on the item Name set when the menu was built. Most items relaunch this executable
    ''' with an argument naming the form to open, and contact and site open a web address.
    ''' Separators have no click handler, so they never get here.
    ''' </summary>
    Private Function mnuItem_Clicked(sender As Object, e As EventArgs, b As PictureBox)
        b.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_menuButton_flat.png")
        SContextMenu.Hide()
        Dim mnuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        If mnuItem IsNot Nothing Then
            If mnuItem.Name = "pro1" Then Process.Start(Application.ExecutablePath, "uf_form_activation")
            If mnuItem.Name = "pro2" Then Process.Start(Application.ExecutablePath, "uf_form_offerpro")
            If mnuItem.Name = "subscribe" Then Process.Start(Application.ExecutablePath, "uf_form_subscription")
            If mnuItem.Name = "clanguage" Then Process.Start(Application.ExecutablePath, "uf_form_language")
            If mnuItem.Name = "about" Then Process.Start(Application.ExecutablePath, "uf_form_about")
            If mnuItem.Name = "contact" Then UF.openURL(UF.getURL_forJump2WebViaBrowser("support"))
            If mnuItem.Name = "site" Then UF.openURL(UF.getURL_forJump2WebViaBrowser("site"))
            ' After the update process starts, End stops this instance immediately, without the
            ' usual form closing events.
            If mnuItem.Name = "manualupdate" Then Process.Start(Application.ExecutablePath, "uf_form_manualupdate") : End
        End If
        Return True
    End Function

    Private Function UFI_bMenu_MouseENTER(sender As Object, e As EventArgs, b As PictureBox)
        b.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_menuButton_hover.png")
        Return True
    End Function

    Private Function UFI_bMenu_MouseLEAVE(sender As Object, e As EventArgs, b As PictureBox)
        b.Image = UF.GetImageFromFile_WithoutLocking(UF.Path_ProgramFiles_AppFramework & "\Interface\ui_menuButton_flat.png")
        Return True
    End Function

End Module
