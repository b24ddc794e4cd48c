<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIMaster
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIMaster))
        Me.mMenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.BriefeOnlineSendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BriefeOnlineFaxenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SmsOnlineSendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BuchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.AuftragshistorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KundeninfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GuthabenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SchriftverkehrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdministrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PartnerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OnlineHilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateOnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mToolStrip = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mDeutschePostToolStripShortCutItem = New System.Windows.Forms.ToolStripButton
        Me.mFaxToolStripShortCutItem = New System.Windows.Forms.ToolStripButton
        Me.mSmsStripShortCutItem = New System.Windows.Forms.ToolStripButton
        Me.mBuchToolStripShortCutItem = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.mAuftragshistorieStripShortCutItem = New System.Windows.Forms.ToolStripButton
        Me.mHelpToolStripShortCutItem = New System.Windows.Forms.ToolStripButton
        Me.mStatusStrip = New System.Windows.Forms.StatusStrip
        Me.mToolStripStatusLblCopyright = New System.Windows.Forms.ToolStripStatusLabel
        Me.mToolStripStatusLblApplication = New System.Windows.Forms.ToolStripStatusLabel
        Me.mToolStripStatusLblRevision = New System.Windows.Forms.ToolStripStatusLabel
        Me.mToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.mPictureBox = New System.Windows.Forms.PictureBox
        Me.mMenuStrip.SuspendLayout()
        Me.mToolStrip.SuspendLayout()
        Me.mStatusStrip.SuspendLayout()
        CType(Me.mPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mMenuStrip
        '
        Me.mMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMenu, Me.ToolsMenu, Me.WindowsMenu, Me.HelpMenu, Me.AdminToolStripMenuItem, Me.InfoMenu})
        Me.mMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.mMenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.mMenuStrip.Name = "mMenuStrip"
        Me.mMenuStrip.Size = New System.Drawing.Size(632, 24)
        Me.mMenuStrip.TabIndex = 5
        Me.mMenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BriefeOnlineSendenToolStripMenuItem, Me.BriefeOnlineFaxenToolStripMenuItem, Me.SmsOnlineSendenToolStripMenuItem, Me.BuchToolStripMenuItem, Me.ToolStripSeparator9, Me.AuftragshistorieToolStripMenuItem, Me.ToolStripSeparator11, Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator4, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(44, 20)
        Me.FileMenu.Text = "&Datei"
        '
        'BriefeOnlineSendenToolStripMenuItem
        '
        Me.BriefeOnlineSendenToolStripMenuItem.Name = "BriefeOnlineSendenToolStripMenuItem"
        Me.BriefeOnlineSendenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.BriefeOnlineSendenToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.BriefeOnlineSendenToolStripMenuItem.Text = "Briefe online senden"
        '
        'BriefeOnlineFaxenToolStripMenuItem
        '
        Me.BriefeOnlineFaxenToolStripMenuItem.Name = "BriefeOnlineFaxenToolStripMenuItem"
        Me.BriefeOnlineFaxenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.BriefeOnlineFaxenToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.BriefeOnlineFaxenToolStripMenuItem.Text = "Briefe online faxen"
        '
        'SmsOnlineSendenToolStripMenuItem
        '
        Me.SmsOnlineSendenToolStripMenuItem.Name = "SmsOnlineSendenToolStripMenuItem"
        Me.SmsOnlineSendenToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SmsOnlineSendenToolStripMenuItem.Text = "SMS online senden"
        '
        'BuchToolStripMenuItem
        '
        Me.BuchToolStripMenuItem.Name = "BuchToolStripMenuItem"
        Me.BuchToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.BuchToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.BuchToolStripMenuItem.Text = "Buch bestellen"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(226, 6)
        '
        'AuftragshistorieToolStripMenuItem
        '
        Me.AuftragshistorieToolStripMenuItem.Name = "AuftragshistorieToolStripMenuItem"
        Me.AuftragshistorieToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.AuftragshistorieToolStripMenuItem.Text = "Auftragshistorie"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(226, 6)
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.NewToolStripMenuItem.Text = "&Neu"
        Me.NewToolStripMenuItem.Visible = False
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.OpenToolStripMenuItem.Text = "&Öffnen"
        Me.OpenToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(226, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveToolStripMenuItem.Text = "&Speichern"
        Me.SaveToolStripMenuItem.Visible = False
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveAsToolStripMenuItem.Text = "Speichern &unter"
        Me.SaveAsToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(226, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PrintToolStripMenuItem.Text = "&Drucken"
        Me.PrintToolStripMenuItem.Visible = False
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "&Seitenansicht"
        Me.PrintPreviewToolStripMenuItem.Visible = False
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Druckeinrichtung"
        Me.PrintSetupToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(226, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ExitToolStripMenuItem.Text = "&Beenden"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator7, Me.SelectAllToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(71, 20)
        Me.EditMenu.Text = "&Bearbeiten"
        Me.EditMenu.Visible = False
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.UndoToolStripMenuItem.Text = "&Rückgängig"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.RedoToolStripMenuItem.Text = "&Wiederholen"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(195, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.CutToolStripMenuItem.Text = "&Ausschneiden"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.CopyToolStripMenuItem.Text = "&Kopieren"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.PasteToolStripMenuItem.Text = "&Einfügen"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(195, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.SelectAllToolStripMenuItem.Text = "&Alle auswählen"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(54, 20)
        Me.ViewMenu.Text = "&Ansicht"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Symbolleiste"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.StatusBarToolStripMenuItem.Text = "Status&leiste"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.KundeninfoToolStripMenuItem, Me.GuthabenToolStripMenuItem, Me.SchriftverkehrToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(50, 20)
        Me.ToolsMenu.Text = "&Extras"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.OptionsToolStripMenuItem.Text = "&Optionen"
        '
        'KundeninfoToolStripMenuItem
        '
        Me.KundeninfoToolStripMenuItem.Name = "KundeninfoToolStripMenuItem"
        Me.KundeninfoToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.KundeninfoToolStripMenuItem.Text = "Kundeninfo"
        '
        'GuthabenToolStripMenuItem
        '
        Me.GuthabenToolStripMenuItem.Name = "GuthabenToolStripMenuItem"
        Me.GuthabenToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.GuthabenToolStripMenuItem.Text = "Guthaben aufstocken"
        '
        'SchriftverkehrToolStripMenuItem
        '
        Me.SchriftverkehrToolStripMenuItem.Name = "SchriftverkehrToolStripMenuItem"
        Me.SchriftverkehrToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SchriftverkehrToolStripMenuItem.Text = "Schriftverkehr"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(56, 20)
        Me.WindowsMenu.Text = "&Fenster"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.NewWindowToolStripMenuItem.Text = "&Neues Fenster"
        Me.NewWindowToolStripMenuItem.Visible = False
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.CascadeToolStripMenuItem.Text = "Ü&berlappend"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.TileVerticalToolStripMenuItem.Text = "&Nebeneinander"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "&Untereinander"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.CloseAllToolStripMenuItem.Text = "&Alle schließen"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "Symbole &anordnen"
        Me.ArrangeIconsToolStripMenuItem.Visible = False
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(40, 20)
        Me.HelpMenu.Text = "&Hilfe"
        Me.HelpMenu.Visible = False
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.ContentsToolStripMenuItem.Text = "&Inhalt"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.IndexToolStripMenuItem.Text = "&Index"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.SearchToolStripMenuItem.Text = "&Suchen"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(157, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.AboutToolStripMenuItem.Text = "&Info"
        '
        'AdminToolStripMenuItem
        '
        Me.AdminToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdministrationToolStripMenuItem, Me.TestToolStripMenuItem})
        Me.AdminToolStripMenuItem.Name = "AdminToolStripMenuItem"
        Me.AdminToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.AdminToolStripMenuItem.Text = "Admin"
        Me.AdminToolStripMenuItem.Visible = False
        '
        'AdministrationToolStripMenuItem
        '
        Me.AdministrationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PartnerToolStripMenuItem})
        Me.AdministrationToolStripMenuItem.Name = "AdministrationToolStripMenuItem"
        Me.AdministrationToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.AdministrationToolStripMenuItem.Text = "Administration"
        '
        'PartnerToolStripMenuItem
        '
        Me.PartnerToolStripMenuItem.Name = "PartnerToolStripMenuItem"
        Me.PartnerToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.PartnerToolStripMenuItem.Text = "Partner"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.TestToolStripMenuItem.Text = "Testen"
        '
        'InfoMenu
        '
        Me.InfoMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineHilfeToolStripMenuItem, Me.UpdateOnlineToolStripMenuItem, Me.ToolStripSeparator12, Me.InfoToolStripMenuItem})
        Me.InfoMenu.Name = "InfoMenu"
        Me.InfoMenu.Size = New System.Drawing.Size(24, 20)
        Me.InfoMenu.Text = "?"
        '
        'OnlineHilfeToolStripMenuItem
        '
        Me.OnlineHilfeToolStripMenuItem.Name = "OnlineHilfeToolStripMenuItem"
        Me.OnlineHilfeToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.OnlineHilfeToolStripMenuItem.Text = "Online-Hilfe"
        '
        'UpdateOnlineToolStripMenuItem
        '
        Me.UpdateOnlineToolStripMenuItem.Name = "UpdateOnlineToolStripMenuItem"
        Me.UpdateOnlineToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.UpdateOnlineToolStripMenuItem.Text = "Update im Web"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(155, 6)
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'mToolStrip
        '
        Me.mToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator2, Me.mDeutschePostToolStripShortCutItem, Me.mFaxToolStripShortCutItem, Me.mSmsStripShortCutItem, Me.mBuchToolStripShortCutItem, Me.ToolStripSeparator10, Me.mAuftragshistorieStripShortCutItem, Me.mHelpToolStripShortCutItem})
        Me.mToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.mToolStrip.Name = "mToolStrip"
        Me.mToolStrip.Size = New System.Drawing.Size(632, 25)
        Me.mToolStrip.TabIndex = 6
        Me.mToolStrip.Text = "ToolStrip"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "Neu"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Öffnen"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Speichern"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "Drucken"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintPreviewToolStripButton.Text = "Seitenansicht"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'mDeutschePostToolStripShortCutItem
        '
        Me.mDeutschePostToolStripShortCutItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mDeutschePostToolStripShortCutItem.Image = CType(resources.GetObject("mDeutschePostToolStripShortCutItem.Image"), System.Drawing.Image)
        Me.mDeutschePostToolStripShortCutItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mDeutschePostToolStripShortCutItem.Name = "mDeutschePostToolStripShortCutItem"
        Me.mDeutschePostToolStripShortCutItem.Size = New System.Drawing.Size(23, 22)
        Me.mDeutschePostToolStripShortCutItem.Text = "ToolStripButton1"
        '
        'mFaxToolStripShortCutItem
        '
        Me.mFaxToolStripShortCutItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mFaxToolStripShortCutItem.Image = CType(resources.GetObject("mFaxToolStripShortCutItem.Image"), System.Drawing.Image)
        Me.mFaxToolStripShortCutItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mFaxToolStripShortCutItem.Name = "mFaxToolStripShortCutItem"
        Me.mFaxToolStripShortCutItem.Size = New System.Drawing.Size(23, 22)
        Me.mFaxToolStripShortCutItem.Text = "ToolStripButton1"
        '
        'mSmsStripShortCutItem
        '
        Me.mSmsStripShortCutItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mSmsStripShortCutItem.Image = CType(resources.GetObject("mSmsStripShortCutItem.Image"), System.Drawing.Image)
        Me.mSmsStripShortCutItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mSmsStripShortCutItem.Name = "mSmsStripShortCutItem"
        Me.mSmsStripShortCutItem.Size = New System.Drawing.Size(23, 22)
        Me.mSmsStripShortCutItem.Text = "ToolStripButton1"
        '
        'mBuchToolStripShortCutItem
        '
        Me.mBuchToolStripShortCutItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mBuchToolStripShortCutItem.Image = CType(resources.GetObject("mBuchToolStripShortCutItem.Image"), System.Drawing.Image)
        Me.mBuchToolStripShortCutItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mBuchToolStripShortCutItem.Name = "mBuchToolStripShortCutItem"
        Me.mBuchToolStripShortCutItem.Size = New System.Drawing.Size(23, 22)
        Me.mBuchToolStripShortCutItem.Text = "ToolStripButton1"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'mAuftragshistorieStripShortCutItem
        '
        Me.mAuftragshistorieStripShortCutItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mAuftragshistorieStripShortCutItem.Image = CType(resources.GetObject("mAuftragshistorieStripShortCutItem.Image"), System.Drawing.Image)
        Me.mAuftragshistorieStripShortCutItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mAuftragshistorieStripShortCutItem.Name = "mAuftragshistorieStripShortCutItem"
        Me.mAuftragshistorieStripShortCutItem.Size = New System.Drawing.Size(23, 22)
        Me.mAuftragshistorieStripShortCutItem.Text = "Auftragshistorie"
        '
        'mHelpToolStripShortCutItem
        '
        Me.mHelpToolStripShortCutItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mHelpToolStripShortCutItem.Image = CType(resources.GetObject("mHelpToolStripShortCutItem.Image"), System.Drawing.Image)
        Me.mHelpToolStripShortCutItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.mHelpToolStripShortCutItem.Name = "mHelpToolStripShortCutItem"
        Me.mHelpToolStripShortCutItem.Size = New System.Drawing.Size(23, 22)
        Me.mHelpToolStripShortCutItem.Text = "Hilfe"
        '
        'mStatusStrip
        '
        Me.mStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mToolStripStatusLblCopyright, Me.mToolStripStatusLblApplication, Me.mToolStripStatusLblRevision})
        Me.mStatusStrip.Location = New System.Drawing.Point(0, 431)
        Me.mStatusStrip.Name = "mStatusStrip"
        Me.mStatusStrip.Size = New System.Drawing.Size(632, 22)
        Me.mStatusStrip.TabIndex = 7
        Me.mStatusStrip.Text = "StatusStrip"
        '
        'mToolStripStatusLblCopyright
        '
        Me.mToolStripStatusLblCopyright.Name = "mToolStripStatusLblCopyright"
        Me.mToolStripStatusLblCopyright.Size = New System.Drawing.Size(148, 17)
        Me.mToolStripStatusLblCopyright.Text = "mToolStripStatusLblCopyright"
        '
        'mToolStripStatusLblApplication
        '
        Me.mToolStripStatusLblApplication.Name = "mToolStripStatusLblApplication"
        Me.mToolStripStatusLblApplication.Size = New System.Drawing.Size(153, 17)
        Me.mToolStripStatusLblApplication.Text = "mToolStripStatusLblApplication"
        '
        'mToolStripStatusLblRevision
        '
        Me.mToolStripStatusLblRevision.Name = "mToolStripStatusLblRevision"
        Me.mToolStripStatusLblRevision.Size = New System.Drawing.Size(141, 17)
        Me.mToolStripStatusLblRevision.Text = "mToolStripStatusLblRevision"
        '
        'mPictureBox
        '
        Me.mPictureBox.Location = New System.Drawing.Point(129, 149)
        Me.mPictureBox.Name = "mPictureBox"
        Me.mPictureBox.Size = New System.Drawing.Size(387, 95)
        Me.mPictureBox.TabIndex = 9
        Me.mPictureBox.TabStop = False
        '
        'MDIMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.Controls.Add(Me.mPictureBox)
        Me.Controls.Add(Me.mToolStrip)
        Me.Controls.Add(Me.mMenuStrip)
        Me.Controls.Add(Me.mStatusStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mMenuStrip
        Me.Name = "MDIMaster"
        Me.Text = "MDIParent1"
        Me.mMenuStrip.ResumeLayout(False)
        Me.mMenuStrip.PerformLayout()
        Me.mToolStrip.ResumeLayout(False)
        Me.mToolStrip.PerformLayout()
        Me.mStatusStrip.ResumeLayout(False)
        Me.mStatusStrip.PerformLayout()
        CType(Me.mPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mHelpToolStripShortCutItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents mToolStripStatusLblRevision As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BriefeOnlineSendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdminToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KundeninfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents AdministrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PartnerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mDeutschePostToolStripShortCutItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents mFaxToolStripShortCutItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BriefeOnlineFaxenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mBuchToolStripShortCutItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents mToolStripStatusLblApplication As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mToolStripStatusLblCopyright As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mAuftragshistorieStripShortCutItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AuftragshistorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mSmsStripShortCutItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents SmsOnlineSendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineHilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateOnlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuthabenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchriftverkehrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
