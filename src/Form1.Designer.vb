Partial Public Class Form1
    Inherits System.Windows.Forms.Form
        Implements IMessageFilter

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim TabStripOffice2003Renderer1 As ActiproSoftware.UIStudio.TabStrip.Office2003DocumentWindowTabStripRenderer = New ActiproSoftware.UIStudio.TabStrip.Office2003DocumentWindowTabStripRenderer(ActiproSoftware.Drawing.WindowsColorSchemeType.Blue)
        Dim LinearGradient1 As ActiproSoftware.Drawing.MultiColorLinearGradient = New ActiproSoftware.Drawing.MultiColorLinearGradient
        Dim LinearGradient2 As ActiproSoftware.Drawing.MultiColorLinearGradient = New ActiproSoftware.Drawing.MultiColorLinearGradient
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbl_tooltip = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pic_password = New System.Windows.Forms.PictureBox
        Me.ContextMenuPassword = New System.Windows.Forms.ContextMenu
        Me.CMFillPassword = New System.Windows.Forms.MenuItem
        Me.CMNewPassword = New System.Windows.Forms.MenuItem
        Me.CMViewPasswords = New System.Windows.Forms.MenuItem
        Me.pic_formwizard = New System.Windows.Forms.PictureBox
        Me.pic_mediaPlayer = New System.Windows.Forms.PictureBox
        Me.cb_address = New System.Windows.Forms.ComboBox
        Me.cb_search = New System.Windows.Forms.ComboBox
        Me.btn_search = New System.Windows.Forms.Button
        Me.pic_stop = New System.Windows.Forms.PictureBox
        Me.pic_back = New System.Windows.Forms.PictureBox
        Me.btn_go = New System.Windows.Forms.Button
        Me.pic_news = New System.Windows.Forms.PictureBox
        Me.pic_favorites = New System.Windows.Forms.PictureBox
        Me.pic_forward = New System.Windows.Forms.PictureBox
        Me.pic_messenger = New System.Windows.Forms.PictureBox
        Me.pic_refresh = New System.Windows.Forms.PictureBox
        Me.pic_games = New System.Windows.Forms.PictureBox
        Me.pic_home = New System.Windows.Forms.PictureBox
        Me.pic_weather = New System.Windows.Forms.PictureBox
        Me.pic_print = New System.Windows.Forms.PictureBox
        Me.pic_email = New System.Windows.Forms.PictureBox
        Me.pic_music = New System.Windows.Forms.PictureBox
        Me.pic_history = New System.Windows.Forms.PictureBox
        Me.ContextMenuMail = New System.Windows.Forms.ContextMenu
        Me.CMOutlook = New System.Windows.Forms.MenuItem
        Me.CMYahoo = New System.Windows.Forms.MenuItem
        Me.CMMSN = New System.Windows.Forms.MenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BrowserTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseBrowserTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindOnThisPagectlFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ForwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FavoritesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddToFavoritesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PopupBlockerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FormWizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasswordWizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OnlineHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabStrip1 = New ActiproSoftware.UIStudio.TabStrip.TabStrip
        Me.TabStripPage1 = New ActiproSoftware.UIStudio.TabStrip.TabStripPage
        Me.AxWebBrowser1 = New AxSHDocVw.AxWebBrowser
        Me.AxInet1 = New AxInetCtlsObjects.AxInet
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusBarPanelURL = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.pic_password, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_formwizard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_mediaPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_stop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_back, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_news, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_favorites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_forward, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_messenger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_refresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_games, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_home, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_weather, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_print, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_email, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_music, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_history, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.TabStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabStrip1.SuspendLayout()
        Me.TabStripPage1.SuspendLayout()
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxInet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(510, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Address:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(4, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Search:"
        '
        'lbl_tooltip
        '
        Me.lbl_tooltip.AutoSize = True
        Me.lbl_tooltip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.lbl_tooltip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_tooltip.Location = New System.Drawing.Point(830, 8)
        Me.lbl_tooltip.Name = "lbl_tooltip"
        Me.lbl_tooltip.Size = New System.Drawing.Size(2, 15)
        Me.lbl_tooltip.TabIndex = 14
        Me.lbl_tooltip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_tooltip.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lbl_tooltip)
        Me.Panel1.Controls.Add(Me.pic_password)
        Me.Panel1.Controls.Add(Me.pic_formwizard)
        Me.Panel1.Controls.Add(Me.pic_mediaPlayer)
        Me.Panel1.Controls.Add(Me.cb_address)
        Me.Panel1.Controls.Add(Me.cb_search)
        Me.Panel1.Controls.Add(Me.btn_search)
        Me.Panel1.Controls.Add(Me.pic_stop)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.pic_back)
        Me.Panel1.Controls.Add(Me.btn_go)
        Me.Panel1.Controls.Add(Me.pic_news)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.pic_favorites)
        Me.Panel1.Controls.Add(Me.pic_forward)
        Me.Panel1.Controls.Add(Me.pic_messenger)
        Me.Panel1.Controls.Add(Me.pic_refresh)
        Me.Panel1.Controls.Add(Me.pic_games)
        Me.Panel1.Controls.Add(Me.pic_home)
        Me.Panel1.Controls.Add(Me.pic_weather)
        Me.Panel1.Controls.Add(Me.pic_print)
        Me.Panel1.Controls.Add(Me.pic_email)
        Me.Panel1.Controls.Add(Me.pic_music)
        Me.Panel1.Controls.Add(Me.pic_history)
        Me.Panel1.Location = New System.Drawing.Point(0, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(856, 74)
        Me.Panel1.TabIndex = 24
        '
        'pic_password
        '
        Me.pic_password.BackColor = System.Drawing.Color.Transparent
        Me.pic_password.ContextMenu = Me.ContextMenuPassword
        Me.pic_password.Location = New System.Drawing.Point(666, 6)
        Me.pic_password.Name = "pic_password"
        Me.pic_password.Size = New System.Drawing.Size(37, 32)
        Me.pic_password.TabIndex = 25
        Me.pic_password.TabStop = False
        '
        'ContextMenuPassword
        '
        Me.ContextMenuPassword.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMFillPassword, Me.CMNewPassword, Me.CMViewPasswords})
        '
        'CMFillPassword
        '
        Me.CMFillPassword.Index = 0
        Me.CMFillPassword.Text = "Login to this Website"
        '
        'CMNewPassword
        '
        Me.CMNewPassword.Index = 1
        Me.CMNewPassword.Text = "Add New Password"
        '
        'CMViewPasswords
        '
        Me.CMViewPasswords.Index = 2
        Me.CMViewPasswords.Text = "View All Passwords"
        '
        'pic_formwizard
        '
        Me.pic_formwizard.BackColor = System.Drawing.Color.Transparent
        Me.pic_formwizard.Location = New System.Drawing.Point(586, 6)
        Me.pic_formwizard.Name = "pic_formwizard"
        Me.pic_formwizard.Size = New System.Drawing.Size(32, 32)
        Me.pic_formwizard.TabIndex = 23
        Me.pic_formwizard.TabStop = False
        '
        'pic_mediaPlayer
        '
        Me.pic_mediaPlayer.BackColor = System.Drawing.Color.Transparent
        Me.pic_mediaPlayer.Location = New System.Drawing.Point(506, 6)
        Me.pic_mediaPlayer.Name = "pic_mediaPlayer"
        Me.pic_mediaPlayer.Size = New System.Drawing.Size(32, 32)
        Me.pic_mediaPlayer.TabIndex = 21
        Me.pic_mediaPlayer.TabStop = False
        '
        'cb_address
        '
        Me.cb_address.Location = New System.Drawing.Point(560, 44)
        Me.cb_address.Name = "cb_address"
        Me.cb_address.Size = New System.Drawing.Size(224, 21)
        Me.cb_address.TabIndex = 26
        '
        'cb_search
        '
        Me.cb_search.Location = New System.Drawing.Point(52, 43)
        Me.cb_search.Name = "cb_search"
        Me.cb_search.Size = New System.Drawing.Size(332, 21)
        Me.cb_search.TabIndex = 25
        '
        'btn_search
        '
        Me.btn_search.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_search.Image = CType(resources.GetObject("btn_search.Image"), System.Drawing.Image)
        Me.btn_search.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_search.Location = New System.Drawing.Point(396, 44)
        Me.btn_search.Name = "btn_search"
        Me.btn_search.Size = New System.Drawing.Size(72, 20)
        Me.btn_search.TabIndex = 7
        Me.btn_search.Text = "    Search"
        '
        'pic_stop
        '
        Me.pic_stop.BackColor = System.Drawing.Color.Transparent
        Me.pic_stop.Enabled = False
        Me.pic_stop.Location = New System.Drawing.Point(87, 6)
        Me.pic_stop.Name = "pic_stop"
        Me.pic_stop.Size = New System.Drawing.Size(32, 32)
        Me.pic_stop.TabIndex = 11
        Me.pic_stop.TabStop = False
        '
        'pic_back
        '
        Me.pic_back.BackColor = System.Drawing.Color.Transparent
        Me.pic_back.Enabled = False
        Me.pic_back.Location = New System.Drawing.Point(9, 6)
        Me.pic_back.Name = "pic_back"
        Me.pic_back.Size = New System.Drawing.Size(32, 32)
        Me.pic_back.TabIndex = 9
        Me.pic_back.TabStop = False
        '
        'btn_go
        '
        Me.btn_go.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_go.Image = CType(resources.GetObject("btn_go.Image"), System.Drawing.Image)
        Me.btn_go.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_go.Location = New System.Drawing.Point(788, 44)
        Me.btn_go.Name = "btn_go"
        Me.btn_go.Size = New System.Drawing.Size(56, 20)
        Me.btn_go.TabIndex = 4
        Me.btn_go.Text = "    Go"
        '
        'pic_news
        '
        Me.pic_news.BackColor = System.Drawing.Color.Transparent
        Me.pic_news.Location = New System.Drawing.Point(626, 6)
        Me.pic_news.Name = "pic_news"
        Me.pic_news.Size = New System.Drawing.Size(32, 32)
        Me.pic_news.TabIndex = 24
        Me.pic_news.TabStop = False
        '
        'pic_favorites
        '
        Me.pic_favorites.BackColor = System.Drawing.Color.Transparent
        Me.pic_favorites.Location = New System.Drawing.Point(302, 6)
        Me.pic_favorites.Name = "pic_favorites"
        Me.pic_favorites.Size = New System.Drawing.Size(32, 32)
        Me.pic_favorites.TabIndex = 23
        Me.pic_favorites.TabStop = False
        '
        'pic_forward
        '
        Me.pic_forward.BackColor = System.Drawing.Color.Transparent
        Me.pic_forward.Enabled = False
        Me.pic_forward.Location = New System.Drawing.Point(48, 6)
        Me.pic_forward.Name = "pic_forward"
        Me.pic_forward.Size = New System.Drawing.Size(32, 32)
        Me.pic_forward.TabIndex = 10
        Me.pic_forward.TabStop = False
        '
        'pic_messenger
        '
        Me.pic_messenger.BackColor = System.Drawing.Color.Transparent
        Me.pic_messenger.Location = New System.Drawing.Point(546, 6)
        Me.pic_messenger.Name = "pic_messenger"
        Me.pic_messenger.Size = New System.Drawing.Size(32, 32)
        Me.pic_messenger.TabIndex = 22
        Me.pic_messenger.TabStop = False
        '
        'pic_refresh
        '
        Me.pic_refresh.BackColor = System.Drawing.Color.Transparent
        Me.pic_refresh.Location = New System.Drawing.Point(126, 6)
        Me.pic_refresh.Name = "pic_refresh"
        Me.pic_refresh.Size = New System.Drawing.Size(32, 32)
        Me.pic_refresh.TabIndex = 12
        Me.pic_refresh.TabStop = False
        '
        'pic_games
        '
        Me.pic_games.BackColor = System.Drawing.Color.Transparent
        Me.pic_games.Location = New System.Drawing.Point(466, 6)
        Me.pic_games.Name = "pic_games"
        Me.pic_games.Size = New System.Drawing.Size(32, 32)
        Me.pic_games.TabIndex = 20
        Me.pic_games.TabStop = False
        '
        'pic_home
        '
        Me.pic_home.BackColor = System.Drawing.Color.Transparent
        Me.pic_home.Location = New System.Drawing.Point(166, 6)
        Me.pic_home.Name = "pic_home"
        Me.pic_home.Size = New System.Drawing.Size(32, 32)
        Me.pic_home.TabIndex = 13
        Me.pic_home.TabStop = False
        '
        'pic_weather
        '
        Me.pic_weather.BackColor = System.Drawing.Color.Transparent
        Me.pic_weather.Location = New System.Drawing.Point(426, 6)
        Me.pic_weather.Name = "pic_weather"
        Me.pic_weather.Size = New System.Drawing.Size(32, 32)
        Me.pic_weather.TabIndex = 19
        Me.pic_weather.TabStop = False
        '
        'pic_print
        '
        Me.pic_print.BackColor = System.Drawing.Color.Transparent
        Me.pic_print.Location = New System.Drawing.Point(206, 6)
        Me.pic_print.Name = "pic_print"
        Me.pic_print.Size = New System.Drawing.Size(32, 32)
        Me.pic_print.TabIndex = 15
        Me.pic_print.TabStop = False
        '
        'pic_email
        '
        Me.pic_email.BackColor = System.Drawing.Color.Transparent
        Me.pic_email.Location = New System.Drawing.Point(342, 6)
        Me.pic_email.Name = "pic_email"
        Me.pic_email.Size = New System.Drawing.Size(37, 32)
        Me.pic_email.TabIndex = 18
        Me.pic_email.TabStop = False
        '
        'pic_music
        '
        Me.pic_music.BackColor = System.Drawing.Color.Transparent
        Me.pic_music.Location = New System.Drawing.Point(386, 6)
        Me.pic_music.Name = "pic_music"
        Me.pic_music.Size = New System.Drawing.Size(32, 32)
        Me.pic_music.TabIndex = 16
        Me.pic_music.TabStop = False
        '
        'pic_history
        '
        Me.pic_history.BackColor = System.Drawing.Color.Transparent
        Me.pic_history.Location = New System.Drawing.Point(246, 6)
        Me.pic_history.Name = "pic_history"
        Me.pic_history.Size = New System.Drawing.Size(32, 32)
        Me.pic_history.TabIndex = 17
        Me.pic_history.TabStop = False
        '
        'ContextMenuMail
        '
        Me.ContextMenuMail.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMOutlook, Me.CMYahoo, Me.CMMSN})
        '
        'CMOutlook
        '
        Me.CMOutlook.Index = 0
        Me.CMOutlook.Text = "Outlook Express"
        '
        'CMYahoo
        '
        Me.CMYahoo.Index = 1
        Me.CMYahoo.Text = "Yahoo! Mail"
        '
        'CMMSN
        '
        Me.CMMSN.Index = 2
        Me.CMMSN.Text = "MSN HotMail"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.FavoritesToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(856, 24)
        Me.MenuStrip1.TabIndex = 31
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.PrintToolStripMenuItem, Me.PropertiesToolStripMenuItem, Me.CloseBrowserTabToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BrowserTabToolStripMenuItem})
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'BrowserTabToolStripMenuItem
        '
        Me.BrowserTabToolStripMenuItem.Name = "BrowserTabToolStripMenuItem"
        Me.BrowserTabToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.BrowserTabToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.BrowserTabToolStripMenuItem.Text = "Browser Tab"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.PropertiesToolStripMenuItem.Text = "Properties"
        '
        'CloseBrowserTabToolStripMenuItem
        '
        Me.CloseBrowserTabToolStripMenuItem.Name = "CloseBrowserTabToolStripMenuItem"
        Me.CloseBrowserTabToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.CloseBrowserTabToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.CloseBrowserTabToolStripMenuItem.Text = "Close Browser Tab"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindOnThisPagectlFToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'FindOnThisPagectlFToolStripMenuItem
        '
        Me.FindOnThisPagectlFToolStripMenuItem.Name = "FindOnThisPagectlFToolStripMenuItem"
        Me.FindOnThisPagectlFToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindOnThisPagectlFToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.FindOnThisPagectlFToolStripMenuItem.Text = "Find on this Page"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoToToolStripMenuItem, Me.StopToolStripMenuItem, Me.RefreshToolStripMenuItem, Me.SourceToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'GoToToolStripMenuItem
        '
        Me.GoToToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackToolStripMenuItem, Me.ForwardToolStripMenuItem})
        Me.GoToToolStripMenuItem.Name = "GoToToolStripMenuItem"
        Me.GoToToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.GoToToolStripMenuItem.Text = "Go to"
        '
        'BackToolStripMenuItem
        '
        Me.BackToolStripMenuItem.Name = "BackToolStripMenuItem"
        Me.BackToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.BackToolStripMenuItem.Text = "Back"
        '
        'ForwardToolStripMenuItem
        '
        Me.ForwardToolStripMenuItem.Name = "ForwardToolStripMenuItem"
        Me.ForwardToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.ForwardToolStripMenuItem.Text = "Forward"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'SourceToolStripMenuItem
        '
        Me.SourceToolStripMenuItem.Name = "SourceToolStripMenuItem"
        Me.SourceToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.SourceToolStripMenuItem.Text = "Source"
        '
        'FavoritesToolStripMenuItem
        '
        Me.FavoritesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToFavoritesToolStripMenuItem})
        Me.FavoritesToolStripMenuItem.Name = "FavoritesToolStripMenuItem"
        Me.FavoritesToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.FavoritesToolStripMenuItem.Text = "Favorites"
        '
        'AddToFavoritesToolStripMenuItem
        '
        Me.AddToFavoritesToolStripMenuItem.Name = "AddToFavoritesToolStripMenuItem"
        Me.AddToFavoritesToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.AddToFavoritesToolStripMenuItem.Text = "Add to Favorites"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.PopupBlockerToolStripMenuItem, Me.HistoryToolStripMenuItem, Me.FormWizardToolStripMenuItem, Me.PasswordWizardToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SettingsToolStripMenuItem.Text = "All Settings"
        '
        'PopupBlockerToolStripMenuItem
        '
        Me.PopupBlockerToolStripMenuItem.Name = "PopupBlockerToolStripMenuItem"
        Me.PopupBlockerToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.PopupBlockerToolStripMenuItem.Text = "Popup Blocker"
        '
        'HistoryToolStripMenuItem
        '
        Me.HistoryToolStripMenuItem.Name = "HistoryToolStripMenuItem"
        Me.HistoryToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.HistoryToolStripMenuItem.Text = "History"
        '
        'FormWizardToolStripMenuItem
        '
        Me.FormWizardToolStripMenuItem.Name = "FormWizardToolStripMenuItem"
        Me.FormWizardToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.FormWizardToolStripMenuItem.Text = "Form Wizard"
        '
        'PasswordWizardToolStripMenuItem
        '
        Me.PasswordWizardToolStripMenuItem.Name = "PasswordWizardToolStripMenuItem"
        Me.PasswordWizardToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.PasswordWizardToolStripMenuItem.Text = "Password Wizard"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.OnlineHelpToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.AboutToolStripMenuItem.Text = "About Security Browser"
        '
        'OnlineHelpToolStripMenuItem
        '
        Me.OnlineHelpToolStripMenuItem.Name = "OnlineHelpToolStripMenuItem"
        Me.OnlineHelpToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.OnlineHelpToolStripMenuItem.Text = "Online Help"
        '
        'TabStrip1
        '
        Me.TabStrip1.AutoInternalDragDrop = True
        Me.TabStrip1.AutoSetFocusOnClick = True
        Me.TabStrip1.Controls.Add(Me.TabStripPage1)
        Me.TabStrip1.Location = New System.Drawing.Point(0, 101)
        Me.TabStrip1.Name = "TabStrip1"
        LinearGradient1.Angle = 90.0!
        LinearGradient1.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(136, Byte), Integer))
        LinearGradient1.IntermediateColors = New ActiproSoftware.Drawing.LinearGradientColorPosition() {New ActiproSoftware.Drawing.LinearGradientColorPosition(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(172, Byte), Integer)), 0.5!)}
        LinearGradient1.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer))
        TabStripOffice2003Renderer1.TabStripButtonHotBackgroundFill = LinearGradient1
        LinearGradient2.Angle = 90.0!
        LinearGradient2.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(154, Byte), Integer))
        LinearGradient2.IntermediateColors = New ActiproSoftware.Drawing.LinearGradientColorPosition() {New ActiproSoftware.Drawing.LinearGradientColorPosition(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(109, Byte), Integer)), 0.5!)}
        LinearGradient2.StartColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(62, Byte), Integer))
        TabStripOffice2003Renderer1.TabStripButtonHotPressedBackgroundFill = LinearGradient2
        TabStripOffice2003Renderer1.TabStripTabContainerBackgroundFill = New ActiproSoftware.Drawing.TwoColorLinearGradient(System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(220, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(220, Byte), Integer)), 90.0!, ActiproSoftware.Drawing.TwoColorLinearGradientStyle.RadialToTopLeft, ActiproSoftware.Drawing.BackgroundFillRotationType.RotateFlipNone)
        TabStripOffice2003Renderer1.TabStripTabUnselectedBackgroundFill = New ActiproSoftware.Drawing.TwoColorLinearGradient(System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer)), 90.0!, ActiproSoftware.Drawing.TwoColorLinearGradientStyle.RadialToTopLeft, ActiproSoftware.Drawing.BackgroundFillRotationType.RotateFlipNone)
        Me.TabStrip1.Renderer = TabStripOffice2003Renderer1
        Me.TabStrip1.Size = New System.Drawing.Size(844, 412)
        Me.TabStrip1.TabIndex = 32
        Me.TabStrip1.TabOverflowStyle = ActiproSoftware.UIStudio.TabStrip.TabStripTabOverflowStyle.HorizontalAndDropDown
        Me.TabStrip1.Text = "TabStrip1"
        '
        'TabStripPage1
        '
        Me.TabStripPage1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TabStripPage1.Controls.Add(Me.AxWebBrowser1)
        Me.TabStripPage1.Key = "TabStripPage"
        Me.TabStripPage1.Location = New System.Drawing.Point(0, 21)
        Me.TabStripPage1.Name = "TabStripPage1"
        Me.TabStripPage1.Size = New System.Drawing.Size(844, 391)
        Me.TabStripPage1.TabIndex = 0
        Me.TabStripPage1.Text = ""
        '
        'AxWebBrowser1
        '
        Me.AxWebBrowser1.Enabled = True
        Me.AxWebBrowser1.Location = New System.Drawing.Point(167, 142)
        Me.AxWebBrowser1.OcxState = CType(resources.GetObject("AxWebBrowser1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWebBrowser1.Size = New System.Drawing.Size(300, 150)
        Me.AxWebBrowser1.TabIndex = 0
        '
        'AxInet1
        '
        Me.AxInet1.Enabled = True
        Me.AxInet1.Location = New System.Drawing.Point(747, -14)
        Me.AxInet1.Name = "AxInet1"
        Me.AxInet1.OcxState = CType(resources.GetObject("AxInet1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxInet1.Size = New System.Drawing.Size(38, 38)
        Me.AxInet1.TabIndex = 34
        Me.AxInet1.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarPanelURL, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 552)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(856, 22)
        Me.StatusStrip1.TabIndex = 33
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusBarPanelURL
        '
        Me.StatusBarPanelURL.AutoSize = False
        Me.StatusBarPanelURL.BackColor = System.Drawing.Color.Transparent
        Me.StatusBarPanelURL.Name = "StatusBarPanelURL"
        Me.StatusBarPanelURL.Size = New System.Drawing.Size(700, 17)
        Me.StatusBarPanelURL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(856, 574)
        Me.Controls.Add(Me.AxInet1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Security Browser"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pic_password, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_formwizard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_mediaPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_stop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_back, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_news, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_favorites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_forward, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_messenger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_refresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_games, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_home, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_weather, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_print, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_email, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_music, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_history, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.TabStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabStrip1.ResumeLayout(False)
        Me.TabStripPage1.ResumeLayout(False)
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxInet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
