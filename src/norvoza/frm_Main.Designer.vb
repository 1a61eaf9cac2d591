Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'UserControl überschreibt den Löschvorgang zum Bereinigen der Komponentenliste.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Private WithEvents MenuBar1 As TD.SandBar.MenuBar
    Private WithEvents mnu_file As TD.SandBar.MenuBarItem
    Private WithEvents mnu_Close As TD.SandBar.MenuButtonItem
    Private WithEvents mnu_Language As TD.SandBar.MenuBarItem
    Private WithEvents mnu_Other As TD.SandBar.MenuBarItem
    Private WithEvents mnu_FindUsbDevice As TD.SandBar.MenuButtonItem
    Private WithEvents mnu_FindNetworkDevice As TD.SandBar.MenuButtonItem
    Private WithEvents mnu_Help As TD.SandBar.MenuBarItem
    Private WithEvents mnu_HelpNorvoza As TD.SandBar.MenuButtonItem
    Private WithEvents mnu_AboutNorvoza As TD.SandBar.MenuButtonItem
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Private WithEvents WindowBar As TD.SandBar.ToolBar
    Friend WithEvents TrayMenue As System.Windows.Forms.ContextMenu
    Friend WithEvents mnu_TrayClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TrayShow As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Main))
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.MenuBar1 = New TD.SandBar.MenuBar()
        Me.mnu_file = New TD.SandBar.MenuBarItem()
        Me.mnu_Close = New TD.SandBar.MenuButtonItem()
        Me.mnu_Language = New TD.SandBar.MenuBarItem()
        Me.mnu_Other = New TD.SandBar.MenuBarItem()
        Me.mnu_FindUsbDevice = New TD.SandBar.MenuButtonItem()
        Me.mnu_FindNetworkDevice = New TD.SandBar.MenuButtonItem()
        Me.mnu_Help = New TD.SandBar.MenuBarItem()
        Me.mnu_HelpNorvoza = New TD.SandBar.MenuButtonItem()
        Me.mnu_AboutNorvoza = New TD.SandBar.MenuButtonItem()
        Me.WindowBar = New TD.SandBar.ToolBar()
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayMenue = New System.Windows.Forms.ContextMenu()
        Me.mnu_TrayClose = New System.Windows.Forms.MenuItem()
        Me.mnu_TrayShow = New System.Windows.Forms.MenuItem()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 542)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(720, 16)
        Me.StatusBar.TabIndex = 0
        Me.StatusBar.Text = "StatusBar"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Width = 80
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Width = 624
        '
        'MenuBar1
        '
        Me.MenuBar1.AllowMerge = True
        Me.MenuBar1.Guid = New System.Guid("15f91df2-a239-454f-8480-a0f5215b37cb")
        Me.MenuBar1.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnu_file, Me.mnu_Language, Me.mnu_Other, Me.mnu_Help})
        Me.MenuBar1.Location = New System.Drawing.Point(0, 0)
        Me.MenuBar1.Name = "MenuBar1"
        Me.MenuBar1.OwnerForm = Me
        Me.MenuBar1.Size = New System.Drawing.Size(720, 22)
        Me.MenuBar1.TabIndex = 8
        Me.MenuBar1.Text = "MenuBar1"
        '
        'mnu_file
        '
        Me.mnu_file.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnu_Close})
        Me.mnu_file.Text = "&Datei"
        '
        'mnu_Close
        '
        Me.mnu_Close.Icon = CType(resources.GetObject("mnu_Close.Icon"), System.Drawing.Icon)
        Me.mnu_Close.Text = "&Beenden"
        '
        'mnu_Language
        '
        Me.mnu_Language.Text = "&Sprache"
        '
        'mnu_Other
        '
        Me.mnu_Other.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnu_FindUsbDevice, Me.mnu_FindNetworkDevice})
        Me.mnu_Other.Text = "&Extras"
        '
        'mnu_FindUsbDevice
        '
        Me.mnu_FindUsbDevice.Icon = CType(resources.GetObject("mnu_FindUsbDevice.Icon"), System.Drawing.Icon)
        Me.mnu_FindUsbDevice.Text = "&USB Geräte suchen"
        '
        'mnu_FindNetworkDevice
        '
        Me.mnu_FindNetworkDevice.Icon = CType(resources.GetObject("mnu_FindNetworkDevice.Icon"), System.Drawing.Icon)
        Me.mnu_FindNetworkDevice.Text = "&Netzwerkgeräte suchen"
        '
        'mnu_Help
        '
        Me.mnu_Help.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnu_HelpNorvoza, Me.mnu_AboutNorvoza})
        Me.mnu_Help.Text = "&Hilfe"
        '
        'mnu_HelpNorvoza
        '
        Me.mnu_HelpNorvoza.Icon = CType(resources.GetObject("mnu_HelpNorvoza.Icon"), System.Drawing.Icon)
        Me.mnu_HelpNorvoza.Text = "norvoza Hilfe"
        '
        'mnu_AboutNorvoza
        '
        Me.mnu_AboutNorvoza.Icon = CType(resources.GetObject("mnu_AboutNorvoza.Icon"), System.Drawing.Icon)
        Me.mnu_AboutNorvoza.Text = "&Über norvoza"
        '
        'WindowBar
        '
        Me.WindowBar.Guid = New System.Guid("ff9b56c2-7590-4e9c-ac4e-e06f7669dfbb")
        Me.WindowBar.Location = New System.Drawing.Point(0, 22)
        Me.WindowBar.Name = "WindowBar"
        Me.WindowBar.Size = New System.Drawing.Size(720, 18)
        Me.WindowBar.TabIndex = 10
        Me.WindowBar.Text = "ToolBar1"
        '
        'TrayIcon
        '
        Me.TrayIcon.ContextMenu = Me.TrayMenue
        Me.TrayIcon.Icon = CType(resources.GetObject("TrayIcon.Icon"), System.Drawing.Icon)
        Me.TrayIcon.Text = "norvoza"
        Me.TrayIcon.Visible = True
        '
        'TrayMenue
        '
        Me.TrayMenue.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_TrayClose, Me.mnu_TrayShow})
        '
        'mnu_TrayClose
        '
        Me.mnu_TrayClose.Index = 0
        Me.mnu_TrayClose.Text = "norvoza Beenden"
        '
        'mnu_TrayShow
        '
        Me.mnu_TrayShow.Index = 1
        Me.mnu_TrayShow.Text = "norvoza Anzeigen"
        '
        'frm_Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(720, 558)
        Me.Controls.Add(Me.WindowBar)
        Me.Controls.Add(Me.MenuBar1)
        Me.Controls.Add(Me.StatusBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frm_Main"
        Me.Text = "norvoza"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
