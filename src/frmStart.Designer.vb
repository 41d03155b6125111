Partial Class frmStart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.MenuTop = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuActionMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopy2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearch2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLanguageMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEnglish2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGerman2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSpanish2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFrench2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCheckForUpdates = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpdoc2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSupport2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGoClassicPro = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDebugOn2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAbout2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAction = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLanguage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDebugOn = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.Tab1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.olvSongs = New BrightIdeasSoftware.FastDataListView
        Me.picClearSearch = New System.Windows.Forms.PictureBox
        Me.cboPlaylists = New System.Windows.Forms.ComboBox
        Me.cboiDevices = New System.Windows.Forms.ComboBox
        Me.lbliDevice = New System.Windows.Forms.Label
        Me.lblPlaylist = New System.Windows.Forms.Label
        Me.lblSearch = New System.Windows.Forms.Label
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.unOpt2 = New System.Windows.Forms.RadioButton
        Me.unOpt1 = New System.Windows.Forms.RadioButton
        Me.optUnattended = New System.Windows.Forms.CheckBox
        Me.lblUnattendedDescription = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkCreateM3U = New System.Windows.Forms.CheckBox
        Me.txtOutPutFormat = New System.Windows.Forms.ComboBox
        Me.lblYear = New System.Windows.Forms.Label
        Me.lblTrackNbr = New System.Windows.Forms.Label
        Me.lblGenre = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblAlbum = New System.Windows.Forms.Label
        Me.lblArtist = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblOutputPreView = New System.Windows.Forms.Label
        Me.cmdDefault = New System.Windows.Forms.Button
        Me.lblOutputFormatFile = New System.Windows.Forms.Label
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.txtBrowsePath = New System.Windows.Forms.TextBox
        Me.lblOutputFolder = New System.Windows.Forms.Label
        Me.mnuPopUp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeselect = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeselectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.iml16x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.sBar = New System.Windows.Forms.StatusStrip
        Me.sBarStatus2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.sBarSongs2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.sBarSelected2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.sBarProgress2 = New System.Windows.Forms.ToolStripProgressBar
        Me.sBarStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.sBarSongs = New System.Windows.Forms.ToolStripStatusLabel
        Me.sBarSelected = New System.Windows.Forms.ToolStripStatusLabel
        Me.sBarProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.BackgroundWorkerBuiltList = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorkerSplash = New System.ComponentModel.BackgroundWorker
        Me.VisualStyler1 = New SkinSoft.VisualStyler.VisualStyler(Me.components)
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStartCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchForiPods = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEnglish = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGerman = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSpanish = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpDoc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSupport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.GoClassicProToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrListenForDevices = New System.Windows.Forms.Timer(Me.components)
        Me.BGfindDevices = New System.ComponentModel.BackgroundWorker
        Me.tmrCheckNewVersion = New System.Windows.Forms.Timer(Me.components)
        Me.tmrIsCheckedItems = New System.Windows.Forms.Timer(Me.components)
        Me.backgroundWorkerMultiSelect = New System.ComponentModel.BackgroundWorker
        Me.tmrAdvert = New System.Windows.Forms.Timer(Me.components)
        Me.olvEmpty = New BrightIdeasSoftware.OLVColumn
        Me.olvGetXTN = New BrightIdeasSoftware.OLVColumn
        Me.olvTitle = New BrightIdeasSoftware.OLVColumn
        Me.olvArtist = New BrightIdeasSoftware.OLVColumn
        Me.olvAlbum = New BrightIdeasSoftware.OLVColumn
        Me.olvGenre = New BrightIdeasSoftware.OLVColumn
        Me.olvYear = New BrightIdeasSoftware.OLVColumn
        Me.olvRating = New BrightIdeasSoftware.OLVColumn
        Me.olvComment = New BrightIdeasSoftware.OLVColumn
        Me.olvDescriptionText = New BrightIdeasSoftware.OLVColumn
        Me.olvBitrate = New BrightIdeasSoftware.OLVColumn
        Me.olvMediaType = New BrightIdeasSoftware.OLVColumn
        Me.olvFileSize = New BrightIdeasSoftware.OLVColumn
        Me.olvIsCompilation = New BrightIdeasSoftware.OLVColumn
        Me.olvTrackNumber = New BrightIdeasSoftware.OLVColumn
        Me.olvTotalTracks = New BrightIdeasSoftware.OLVColumn
        Me.olvDiscNumber = New BrightIdeasSoftware.OLVColumn
        Me.olvTotalDiscCount = New BrightIdeasSoftware.OLVColumn
        Me.olvDateAdded = New BrightIdeasSoftware.OLVColumn
        Me.olvLength = New BrightIdeasSoftware.OLVColumn
        Me.olvFilePath = New BrightIdeasSoftware.OLVColumn
        Me.olvId = New BrightIdeasSoftware.OLVColumn
        Me.olvDBId = New BrightIdeasSoftware.OLVColumn
        Me.olvFileType = New BrightIdeasSoftware.OLVColumn
        Me.olvTag = New BrightIdeasSoftware.OLVColumn
        Me.RatingRenderer = New BrightIdeasSoftware.MultiImageRenderer
        Me.MenuTop.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.olvSongs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClearSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.mnuPopUp.SuspendLayout()
        Me.sBar.SuspendLayout()
        CType(Me.VisualStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuTop
        '
        Me.MenuTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.mnuActionMenu, Me.mnuLanguageMenu, Me.mnuHelpMenu})
        Me.MenuTop.Location = New System.Drawing.Point(0, 0)
        Me.MenuTop.Name = "MenuTop"
        Me.MenuTop.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuTop.Size = New System.Drawing.Size(910, 24)
        Me.MenuTop.TabIndex = 0
        Me.MenuTop.Text = "Menu"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit2})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'mnuExit2
        '
        Me.mnuExit2.Image = My.Resources.Resources.Xion2
        Me.mnuExit2.Name = "mnuExit2"
        Me.mnuExit2.Size = New System.Drawing.Size(92, 22)
        Me.mnuExit2.Text = "E&xit"
        '
        'mnuActionMenu
        '
        Me.mnuActionMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopy2, Me.mnuSearch2})
        Me.mnuActionMenu.Name = "mnuActionMenu"
        Me.mnuActionMenu.Size = New System.Drawing.Size(54, 20)
        Me.mnuActionMenu.Text = "&Actions"
        '
        'mnuCopy2
        '
        Me.mnuCopy2.Enabled = False
        Me.mnuCopy2.Image = My.Resources.Resources.Music1
        Me.mnuCopy2.Name = "mnuCopy2"
        Me.mnuCopy2.Size = New System.Drawing.Size(159, 22)
        Me.mnuCopy2.Text = "&Start copy"
        '
        'mnuSearch2
        '
        Me.mnuSearch2.Image = My.Resources.Resources.iPod2
        Me.mnuSearch2.Name = "mnuSearch2"
        Me.mnuSearch2.Size = New System.Drawing.Size(159, 22)
        Me.mnuSearch2.Text = "&Search for iPods"
        '
        'mnuLanguageMenu
        '
        Me.mnuLanguageMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEnglish2, Me.mnuGerman2, Me.mnuSpanish2, Me.mnuFrench2})
        Me.mnuLanguageMenu.Name = "mnuLanguageMenu"
        Me.mnuLanguageMenu.Size = New System.Drawing.Size(71, 20)
        Me.mnuLanguageMenu.Text = "&Language"
        '
        'mnuEnglish2
        '
        Me.mnuEnglish2.Image = My.Resources.Resources.flag__gb
        Me.mnuEnglish2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEnglish2.Name = "mnuEnglish2"
        Me.mnuEnglish2.Size = New System.Drawing.Size(117, 22)
        Me.mnuEnglish2.Text = "E&nglish"
        '
        'mnuGerman2
        '
        Me.mnuGerman2.Image = My.Resources.Resources.flag_de
        Me.mnuGerman2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuGerman2.Name = "mnuGerman2"
        Me.mnuGerman2.Size = New System.Drawing.Size(117, 22)
        Me.mnuGerman2.Text = "&German"
        '
        'mnuSpanish2
        '
        Me.mnuSpanish2.Image = My.Resources.Resources.Flag_spain1
        Me.mnuSpanish2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSpanish2.Name = "mnuSpanish2"
        Me.mnuSpanish2.Size = New System.Drawing.Size(117, 22)
        Me.mnuSpanish2.Text = "&Spanish"
        '
        'mnuFrench2
        '
        Me.mnuFrench2.Image = My.Resources.Resources.flag__fre
        Me.mnuFrench2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFrench2.Name = "mnuFrench2"
        Me.mnuFrench2.Size = New System.Drawing.Size(117, 22)
        Me.mnuFrench2.Text = "&French"
        '
        'mnuHelpMenu
        '
        Me.mnuHelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCheckForUpdates, Me.mnuHelpdoc2, Me.mnuSupport2, Me.mnuGoClassicPro, Me.ToolStripMenuItem5, Me.mnuDebugOn2, Me.ToolStripMenuItem6, Me.mnuAbout2})
        Me.mnuHelpMenu.Name = "mnuHelpMenu"
        Me.mnuHelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelpMenu.Text = "&Help"
        '
        'mnuCheckForUpdates
        '
        Me.mnuCheckForUpdates.Image = My.Resources.Resources.Earth
        Me.mnuCheckForUpdates.Name = "mnuCheckForUpdates"
        Me.mnuCheckForUpdates.Size = New System.Drawing.Size(170, 22)
        Me.mnuCheckForUpdates.Text = "&Check for updates..."
        '
        'mnuHelpdoc2
        '
        Me.mnuHelpdoc2.Image = My.Resources.Resources.Video_Camera
        Me.mnuHelpdoc2.Name = "mnuHelpdoc2"
        Me.mnuHelpdoc2.Size = New System.Drawing.Size(170, 22)
        Me.mnuHelpdoc2.Text = "iDump classic Manual"
        '
        'mnuSupport2
        '
        Me.mnuSupport2.Image = My.Resources.Resources.Home
        Me.mnuSupport2.Name = "mnuSupport2"
        Me.mnuSupport2.Size = New System.Drawing.Size(170, 22)
        Me.mnuSupport2.Text = "iDump classic Website"
        '
        'mnuGoClassicPro
        '
        Me.mnuGoClassicPro.Image = My.Resources.Resources.Earth
        Me.mnuGoClassicPro.Name = "mnuGoClassicPro"
        Me.mnuGoClassicPro.Size = New System.Drawing.Size(170, 22)
        Me.mnuGoClassicPro.Text = "GoClassicPro website"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(167, 6)
        '
        'mnuDebugOn2
        '
        Me.mnuDebugOn2.Checked = True
        Me.mnuDebugOn2.CheckOnClick = True
        Me.mnuDebugOn2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuDebugOn2.Name = "mnuDebugOn2"
        Me.mnuDebugOn2.Size = New System.Drawing.Size(170, 22)
        Me.mnuDebugOn2.Text = "Debug mode on"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(167, 6)
        '
        'mnuAbout2
        '
        Me.mnuAbout2.Image = My.Resources.Resources.Lightning
        Me.mnuAbout2.Name = "mnuAbout2"
        Me.mnuAbout2.Size = New System.Drawing.Size(170, 22)
        Me.mnuAbout2.Text = "About iDump classic"
        '
        'mnuFile
        '
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuAction
        '
        Me.mnuAction.Name = "mnuAction"
        Me.mnuAction.Size = New System.Drawing.Size(54, 20)
        Me.mnuAction.Text = "Action"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(156, 6)
        '
        'mnuLanguage
        '
        Me.mnuLanguage.Name = "mnuLanguage"
        Me.mnuLanguage.Size = New System.Drawing.Size(71, 20)
        Me.mnuLanguage.Text = "Language"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(149, 6)
        '
        'mnuDebugOn
        '
        Me.mnuDebugOn.CheckOnClick = True
        Me.mnuDebugOn.Name = "mnuDebugOn"
        Me.mnuDebugOn.Size = New System.Drawing.Size(152, 22)
        Me.mnuDebugOn.Text = "Debug mode on"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(149, 6)
        '
        'mnuTools
        '
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Text = "Tools"
        Me.mnuTools.Visible = False
        '
        'Tab1
        '
        Me.Tab1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab1.Controls.Add(Me.TabPage1)
        Me.Tab1.Controls.Add(Me.TabPage2)
        Me.Tab1.Location = New System.Drawing.Point(6, 32)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.SelectedIndex = 0
        Me.Tab1.Size = New System.Drawing.Size(890, 522)
        Me.Tab1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.olvSongs)
        Me.TabPage1.Controls.Add(Me.picClearSearch)
        Me.TabPage1.Controls.Add(Me.cboPlaylists)
        Me.TabPage1.Controls.Add(Me.cboiDevices)
        Me.TabPage1.Controls.Add(Me.lbliDevice)
        Me.TabPage1.Controls.Add(Me.lblPlaylist)
        Me.TabPage1.Controls.Add(Me.lblSearch)
        Me.TabPage1.Controls.Add(Me.cmdCopy)
        Me.TabPage1.Controls.Add(Me.txtSearch)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(882, 496)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Select music"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'olvSongs
        '
        Me.olvSongs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.olvSongs.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.olvSongs.DataSource = Nothing
        Me.olvSongs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.olvSongs.HideSelection = False
        Me.olvSongs.Location = New System.Drawing.Point(6, 40)
        Me.olvSongs.Name = "olvSongs"
        Me.olvSongs.ShowGroups = False
        Me.olvSongs.Size = New System.Drawing.Size(867, 450)
        Me.olvSongs.TabIndex = 14
        Me.olvSongs.UseCompatibleStateImageBehavior = False
        Me.olvSongs.View = System.Windows.Forms.View.Details
        Me.olvSongs.VirtualMode = True
        '
        'picClearSearch
        '
        Me.picClearSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picClearSearch.Image = My.Resources.Resources.search_clear_Normal1
        Me.picClearSearch.Location = New System.Drawing.Point(720, 13)
        Me.picClearSearch.Name = "picClearSearch"
        Me.picClearSearch.Size = New System.Drawing.Size(19, 19)
        Me.picClearSearch.TabIndex = 13
        Me.picClearSearch.TabStop = False
        '
        'cboPlaylists
        '
        Me.cboPlaylists.FormattingEnabled = True
        Me.cboPlaylists.Location = New System.Drawing.Point(300, 12)
        Me.cboPlaylists.Name = "cboPlaylists"
        Me.cboPlaylists.Size = New System.Drawing.Size(174, 21)
        Me.cboPlaylists.TabIndex = 6
        '
        'cboiDevices
        '
        Me.cboiDevices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboiDevices.FormattingEnabled = True
        Me.cboiDevices.Location = New System.Drawing.Point(78, 12)
        Me.cboiDevices.Name = "cboiDevices"
        Me.cboiDevices.Size = New System.Drawing.Size(127, 21)
        Me.cboiDevices.TabIndex = 3
        '
        'lbliDevice
        '
        Me.lbliDevice.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliDevice.Location = New System.Drawing.Point(7, 14)
        Me.lbliDevice.Name = "lbliDevice"
        Me.lbliDevice.Size = New System.Drawing.Size(65, 16)
        Me.lbliDevice.TabIndex = 1
        Me.lbliDevice.Text = "iPod:"
        Me.lbliDevice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlaylist
        '
        Me.lblPlaylist.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaylist.Location = New System.Drawing.Point(206, 14)
        Me.lblPlaylist.Name = "lblPlaylist"
        Me.lblPlaylist.Size = New System.Drawing.Size(87, 16)
        Me.lblPlaylist.TabIndex = 5
        Me.lblPlaylist.Text = "Station:"
        Me.lblPlaylist.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSearch
        '
        Me.lblSearch.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(476, 14)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(70, 16)
        Me.lblSearch.TabIndex = 9
        Me.lblSearch.Text = "Search:"
        Me.lblSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCopy
        '
        Me.cmdCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopy.Enabled = False
        Me.cmdCopy.Location = New System.Drawing.Point(762, 11)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(111, 23)
        Me.cmdCopy.TabIndex = 11
        Me.cmdCopy.Text = "Copy"
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(554, 12)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(186, 21)
        Me.txtSearch.TabIndex = 10
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Frame2)
        Me.TabPage2.Controls.Add(Me.Frame1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(882, 496)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Configuration"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame2.Controls.Add(Me.unOpt2)
        Me.Frame2.Controls.Add(Me.unOpt1)
        Me.Frame2.Controls.Add(Me.optUnattended)
        Me.Frame2.Controls.Add(Me.lblUnattendedDescription)
        Me.Frame2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(15, 258)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(835, 116)
        Me.Frame2.TabIndex = 30
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Unattended"
        '
        'unOpt2
        '
        Me.unOpt2.AutoSize = True
        Me.unOpt2.Location = New System.Drawing.Point(62, 76)
        Me.unOpt2.Name = "unOpt2"
        Me.unOpt2.Size = New System.Drawing.Size(332, 17)
        Me.unOpt2.TabIndex = 22
        Me.unOpt2.Text = "Copy all newly scanned music to iDevice (unscanned music is discarded)"
        Me.unOpt2.UseVisualStyleBackColor = True
        '
        'unOpt1
        '
        Me.unOpt1.AutoSize = True
        Me.unOpt1.Checked = True
        Me.unOpt1.Location = New System.Drawing.Point(62, 53)
        Me.unOpt1.Name = "unOpt1"
        Me.unOpt1.Size = New System.Drawing.Size(282, 17)
        Me.unOpt1.TabIndex = 32
        Me.unOpt1.TabStop = True
        Me.unOpt1.Text = "If your programmed iDevice is connected when you start iDump"
        Me.unOpt1.UseVisualStyleBackColor = True
        '
        'optUnattended
        '
        Me.optUnattended.AutoSize = True
        Me.optUnattended.Location = New System.Drawing.Point(24, 30)
        Me.optUnattended.Name = "optUnattended"
        Me.optUnattended.Size = New System.Drawing.Size(143, 17)
        Me.optUnattended.TabIndex = 31
        Me.optUnattended.Text = "Enable unattended mode"
        Me.optUnattended.UseVisualStyleBackColor = True
        '
        'lblUnattendedDescription
        '
        Me.lblUnattendedDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnattendedDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnattendedDescription.Location = New System.Drawing.Point(416, 30)
        Me.lblUnattendedDescription.Name = "lblUnattendedDescription"
        Me.lblUnattendedDescription.Size = New System.Drawing.Size(413, 82)
        Me.lblUnattendedDescription.TabIndex = 33
        Me.lblUnattendedDescription.Text = "Note, be sure to setup your programmed iDevice as an 'Examind library source' on " & _
            "the iDump tab labeled 'Action'. When unattended mode is activated, Unscanned mus" & _
            "ic will be ignored and discarded."
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.Controls.Add(Me.GroupBox1)
        Me.Frame1.Controls.Add(Me.txtOutPutFormat)
        Me.Frame1.Controls.Add(Me.lblYear)
        Me.Frame1.Controls.Add(Me.lblTrackNbr)
        Me.Frame1.Controls.Add(Me.lblGenre)
        Me.Frame1.Controls.Add(Me.lblTitle)
        Me.Frame1.Controls.Add(Me.lblAlbum)
        Me.Frame1.Controls.Add(Me.lblArtist)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.lblOutputPreView)
        Me.Frame1.Controls.Add(Me.cmdDefault)
        Me.Frame1.Controls.Add(Me.lblOutputFormatFile)
        Me.Frame1.Controls.Add(Me.cmdBrowse)
        Me.Frame1.Controls.Add(Me.txtBrowsePath)
        Me.Frame1.Controls.Add(Me.lblOutputFolder)
        Me.Frame1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(15, 15)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(835, 228)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "General"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkCreateM3U)
        Me.GroupBox1.Location = New System.Drawing.Point(314, 149)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(374, 60)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Playlists"
        '
        'chkCreateM3U
        '
        Me.chkCreateM3U.AutoSize = True
        Me.chkCreateM3U.Location = New System.Drawing.Point(15, 24)
        Me.chkCreateM3U.Name = "chkCreateM3U"
        Me.chkCreateM3U.Size = New System.Drawing.Size(301, 17)
        Me.chkCreateM3U.TabIndex = 32
        Me.chkCreateM3U.Text = "Create .M3U playlists when syncing with the root of your iDevice"
        Me.chkCreateM3U.UseVisualStyleBackColor = True
        '
        'txtOutPutFormat
        '
        Me.txtOutPutFormat.FormattingEnabled = True
        Me.txtOutPutFormat.Items.AddRange(New Object() {"%Artist%\%Album%\%Number% %Title%.%FileType%", "%Artist%\%Album%\%Title%.%FileType%", "%Artist%\%Album%\%Number% - %Title%.%FileType%", "%Artist% - %Album%\%Title%.%FileType%", "%Artist% - %Album%\%Number% %Title%.%FileType%", "%Artist% - %Album%\%Number% - %Title%.%FileType%", "%Genre%\%Artist% - %Album%\%Number% - %Title%.%FileType%", "%Genre%\%Artist% - %Album%\%Title%.%FileType%", ""})
        Me.txtOutPutFormat.Location = New System.Drawing.Point(24, 105)
        Me.txtOutPutFormat.Name = "txtOutPutFormat"
        Me.txtOutPutFormat.Size = New System.Drawing.Size(664, 21)
        Me.txtOutPutFormat.TabIndex = 15
        Me.txtOutPutFormat.Text = "%artist%\%album%\%number% %title%.%filetype%"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(191, 193)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(33, 13)
        Me.lblYear.TabIndex = 29
        Me.lblYear.Text = "%Year"
        '
        'lblTrackNbr
        '
        Me.lblTrackNbr.AutoSize = True
        Me.lblTrackNbr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrackNbr.Location = New System.Drawing.Point(191, 171)
        Me.lblTrackNbr.Name = "lblTrackNbr"
        Me.lblTrackNbr.Size = New System.Drawing.Size(87, 13)
        Me.lblTrackNbr.TabIndex = 25
        Me.lblTrackNbr.Text = "%Bitrate/256%"
        '
        'lblGenre
        '
        Me.lblGenre.AutoSize = True
        Me.lblGenre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenre.Location = New System.Drawing.Point(191, 149)
        Me.lblGenre.Name = "lblGenre"
        Me.lblGenre.Size = New System.Drawing.Size(42, 13)
        Me.lblGenre.TabIndex = 21
        Me.lblGenre.Text = "%Genre"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(62, 193)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(31, 13)
        Me.lblTitle.TabIndex = 27
        Me.lblTitle.Text = "%Title"
        '
        'lblAlbum
        '
        Me.lblAlbum.AutoSize = True
        Me.lblAlbum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlbum.Location = New System.Drawing.Point(62, 171)
        Me.lblAlbum.Name = "lblAlbum"
        Me.lblAlbum.Size = New System.Drawing.Size(43, 13)
        Me.lblAlbum.TabIndex = 23
        Me.lblAlbum.Text = "%Album"
        '
        'lblArtist
        '
        Me.lblArtist.AutoSize = True
        Me.lblArtist.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtist.Location = New System.Drawing.Point(62, 149)
        Me.lblArtist.Name = "lblArtist"
        Me.lblArtist.Size = New System.Drawing.Size(37, 13)
        Me.lblArtist.TabIndex = 19
        Me.lblArtist.Text = "%Artist"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(150, 193)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "% Year"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(150, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "% Bitrate"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(150, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "% Genre"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "% Title"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "% Album"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "% Artist"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOutputPreView
        '
        Me.lblOutputPreView.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputPreView.Location = New System.Drawing.Point(21, 129)
        Me.lblOutputPreView.Name = "lblOutputPreView"
        Me.lblOutputPreView.Size = New System.Drawing.Size(684, 20)
        Me.lblOutputPreView.TabIndex = 17
        Me.lblOutputPreView.Text = "Preview of 1st file:"
        '
        'cmdDefault
        '
        Me.cmdDefault.Location = New System.Drawing.Point(706, 105)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Size = New System.Drawing.Size(107, 23)
        Me.cmdDefault.TabIndex = 16
        Me.cmdDefault.Text = "Default"
        Me.cmdDefault.UseVisualStyleBackColor = True
        '
        'lblOutputFormatFile
        '
        Me.lblOutputFormatFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputFormatFile.Location = New System.Drawing.Point(21, 88)
        Me.lblOutputFormatFile.Name = "lblOutputFormatFile"
        Me.lblOutputFormatFile.Size = New System.Drawing.Size(313, 20)
        Me.lblOutputFormatFile.TabIndex = 13
        Me.lblOutputFormatFile.Text = "Output Format file:"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowse.Location = New System.Drawing.Point(706, 47)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(107, 23)
        Me.cmdBrowse.TabIndex = 14
        Me.cmdBrowse.Text = "Browse..."
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'txtBrowsePath
        '
        Me.txtBrowsePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBrowsePath.Location = New System.Drawing.Point(24, 49)
        Me.txtBrowsePath.Name = "txtBrowsePath"
        Me.txtBrowsePath.Size = New System.Drawing.Size(664, 21)
        Me.txtBrowsePath.TabIndex = 8
        Me.txtBrowsePath.Text = "%Home%\Music\iDump\"
        '
        'lblOutputFolder
        '
        Me.lblOutputFolder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputFolder.Location = New System.Drawing.Point(21, 31)
        Me.lblOutputFolder.Name = "lblOutputFolder"
        Me.lblOutputFolder.Size = New System.Drawing.Size(313, 20)
        Me.lblOutputFolder.TabIndex = 4
        Me.lblOutputFolder.Text = "Select output folder :"
        '
        'mnuPopUp
        '
        Me.mnuPopUp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelect, Me.mnuDeselect, Me.ToolStripMenuItem1, Me.mnuSelectAll, Me.mnuDeselectAll})
        Me.mnuPopUp.Name = "mnuPopUp"
        Me.mnuPopUp.Size = New System.Drawing.Size(138, 98)
        '
        'mnuSelect
        '
        Me.mnuSelect.Image = My.Resources.Resources._Select
        Me.mnuSelect.Name = "mnuSelect"
        Me.mnuSelect.Size = New System.Drawing.Size(137, 22)
        Me.mnuSelect.Text = "Select"
        '
        'mnuDeselect
        '
        Me.mnuDeselect.Name = "mnuDeselect"
        Me.mnuDeselect.Size = New System.Drawing.Size(137, 22)
        Me.mnuDeselect.Text = "Deselect"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(134, 6)
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Image = My.Resources.Resources.SelectAll
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.Size = New System.Drawing.Size(137, 22)
        Me.mnuSelectAll.Text = "Select all"
        '
        'mnuDeselectAll
        '
        Me.mnuDeselectAll.Name = "mnuDeselectAll"
        Me.mnuDeselectAll.Size = New System.Drawing.Size(137, 22)
        Me.mnuDeselectAll.Text = "Deselect all"
        '
        'iml16x16
        '
        Me.iml16x16.ImageStream = CType(resources.GetObject("iml16x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml16x16.TransparentColor = System.Drawing.Color.Transparent
        Me.iml16x16.Images.SetKeyName(0, "Gnome-Emblem-Default-16.png")
        Me.iml16x16.Images.SetKeyName(1, "Gnome-Media-Optical-16.png")
        Me.iml16x16.Images.SetKeyName(2, "Gnome-Media-Repeat-Single-16.png")
        Me.iml16x16.Images.SetKeyName(3, "Gnome-Audio-CD-16.png")
        Me.iml16x16.Images.SetKeyName(4, "Gnome-Media-Playback-Start-16.png")
        Me.iml16x16.Images.SetKeyName(5, "Gnome-Media-Playback-Stop-16.png")
        Me.iml16x16.Images.SetKeyName(6, "Gnome-Media-Repeat-16.png")
        Me.iml16x16.Images.SetKeyName(7, "1176491108_16.ico")
        Me.iml16x16.Images.SetKeyName(8, "Gnome-Network-Server-16.png")
        Me.iml16x16.Images.SetKeyName(9, "ipod.png")
        Me.iml16x16.Images.SetKeyName(10, "5120.png")
        Me.iml16x16.Images.SetKeyName(11, "Gnome-Application-Exit-16.png")
        Me.iml16x16.Images.SetKeyName(12, "RedLEDGaugeIcon_Off.ico")
        Me.iml16x16.Images.SetKeyName(13, "Gnome-Media-Player-16.png")
        Me.iml16x16.Images.SetKeyName(14, "stock_save_16.png")
        Me.iml16x16.Images.SetKeyName(15, "Gnome-application-vnd.oasis.opendocument.presentation-16.png")
        Me.iml16x16.Images.SetKeyName(16, "Gnome-Document-Print-16.png")
        Me.iml16x16.Images.SetKeyName(17, "Gnome-Application-x-mswrite-16.png")
        Me.iml16x16.Images.SetKeyName(18, "4800.png")
        Me.iml16x16.Images.SetKeyName(19, "checkbox_16.png")
        Me.iml16x16.Images.SetKeyName(20, "16411.png")
        '
        'sBar
        '
        Me.sBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sBarStatus2, Me.sBarSongs2, Me.sBarSelected2, Me.sBarProgress2})
        Me.sBar.Location = New System.Drawing.Point(0, 564)
        Me.sBar.Name = "sBar"
        Me.sBar.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.sBar.Size = New System.Drawing.Size(910, 24)
        Me.sBar.TabIndex = 3
        Me.sBar.Text = "Statusbar"
        '
        'sBarStatus2
        '
        Me.sBarStatus2.ForeColor = System.Drawing.Color.Black
        Me.sBarStatus2.Name = "sBarStatus2"
        Me.sBarStatus2.Size = New System.Drawing.Size(515, 19)
        Me.sBarStatus2.Spring = True
        Me.sBarStatus2.Text = "Ready"
        Me.sBarStatus2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sBarSongs2
        '
        Me.sBarSongs2.AutoSize = False
        Me.sBarSongs2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sBarSongs2.ForeColor = System.Drawing.Color.Black
        Me.sBarSongs2.Name = "sBarSongs2"
        Me.sBarSongs2.Size = New System.Drawing.Size(138, 19)
        Me.sBarSongs2.Text = "[ 999999 songs]"
        Me.sBarSongs2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sBarSelected2
        '
        Me.sBarSelected2.AutoSize = False
        Me.sBarSelected2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sBarSelected2.ForeColor = System.Drawing.Color.Black
        Me.sBarSelected2.Name = "sBarSelected2"
        Me.sBarSelected2.Size = New System.Drawing.Size(138, 19)
        Me.sBarSelected2.Text = "[99999  selected]"
        Me.sBarSelected2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sBarProgress2
        '
        Me.sBarProgress2.Name = "sBarProgress2"
        Me.sBarProgress2.Size = New System.Drawing.Size(100, 18)
        '
        'sBarStatus
        '
        Me.sBarStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sBarStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sBarStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.sBarStatus.Name = "sBarStatus"
        Me.sBarStatus.Size = New System.Drawing.Size(490, 17)
        Me.sBarStatus.Spring = True
        Me.sBarStatus.Text = "Ready"
        Me.sBarStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sBarSongs
        '
        Me.sBarSongs.AutoSize = False
        Me.sBarSongs.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sBarSongs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sBarSongs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.sBarSongs.Name = "sBarSongs"
        Me.sBarSongs.Size = New System.Drawing.Size(130, 17)
        Me.sBarSongs.Text = "[ 999999 songs]"
        Me.sBarSongs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sBarSelected
        '
        Me.sBarSelected.AutoSize = False
        Me.sBarSelected.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sBarSelected.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sBarSelected.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sBarSelected.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.sBarSelected.Name = "sBarSelected"
        Me.sBarSelected.Size = New System.Drawing.Size(130, 17)
        Me.sBarSelected.Text = "[99999  selected]"
        Me.sBarSelected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sBarProgress
        '
        Me.sBarProgress.Name = "sBarProgress"
        Me.sBarProgress.Size = New System.Drawing.Size(117, 16)
        Me.sBarProgress.Step = 1
        '
        'BackgroundWorkerBuiltList
        '
        Me.BackgroundWorkerBuiltList.WorkerReportsProgress = True
        Me.BackgroundWorkerBuiltList.WorkerSupportsCancellation = True
        '
        'VisualStyler1
        '
        Me.VisualStyler1.HostForm = Me
        Me.VisualStyler1.License = CType(resources.GetObject("VisualStyler1.License"), SkinSoft.VisualStyler.Licensing.VisualStylerLicense)
        Me.VisualStyler1.LoadVisualStyle(Nothing, "DarkBlue.vssf")
        '
        'mnuExit
        '
        Me.mnuExit.Image = My.Resources.Resources.Xion2
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(152, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuStartCopy
        '
        Me.mnuStartCopy.Image = My.Resources.Resources.Music1
        Me.mnuStartCopy.Name = "mnuStartCopy"
        Me.mnuStartCopy.Size = New System.Drawing.Size(159, 22)
        Me.mnuStartCopy.Text = "&Start copy"
        '
        'mnuSearchForiPods
        '
        Me.mnuSearchForiPods.Image = My.Resources.Resources.iPod2
        Me.mnuSearchForiPods.Name = "mnuSearchForiPods"
        Me.mnuSearchForiPods.Size = New System.Drawing.Size(159, 22)
        Me.mnuSearchForiPods.Text = "&Search for iPods"
        '
        'mnuEnglish
        '
        Me.mnuEnglish.Checked = True
        Me.mnuEnglish.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuEnglish.Image = My.Resources.Resources.flag__gb
        Me.mnuEnglish.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEnglish.Name = "mnuEnglish"
        Me.mnuEnglish.Size = New System.Drawing.Size(152, 22)
        Me.mnuEnglish.Text = "E&nglish"
        '
        'mnuGerman
        '
        Me.mnuGerman.Image = My.Resources.Resources.flag_de
        Me.mnuGerman.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuGerman.Name = "mnuGerman"
        Me.mnuGerman.Size = New System.Drawing.Size(152, 22)
        Me.mnuGerman.Text = "&German"
        '
        'mnuSpanish
        '
        Me.mnuSpanish.Image = My.Resources.Resources.Flag_spain
        Me.mnuSpanish.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSpanish.Name = "mnuSpanish"
        Me.mnuSpanish.Size = New System.Drawing.Size(152, 22)
        Me.mnuSpanish.Text = "&Spanish"
        '
        'mnuHelpDoc
        '
        Me.mnuHelpDoc.Image = My.Resources.Resources.Video_Camera
        Me.mnuHelpDoc.Name = "mnuHelpDoc"
        Me.mnuHelpDoc.Size = New System.Drawing.Size(152, 22)
        Me.mnuHelpDoc.Text = "iDump classic Manual"
        '
        'mnuSupport
        '
        Me.mnuSupport.Image = My.Resources.Resources.Home
        Me.mnuSupport.Name = "mnuSupport"
        Me.mnuSupport.Size = New System.Drawing.Size(152, 22)
        Me.mnuSupport.Text = "iDump classic Website"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = My.Resources.Resources.Lightning
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(152, 22)
        Me.mnuAbout.Text = "About iDump classic"
        '
        'GoClassicProToolStripMenuItem
        '
        Me.GoClassicProToolStripMenuItem.Image = My.Resources.Resources.Earth
        Me.GoClassicProToolStripMenuItem.Name = "GoClassicProToolStripMenuItem"
        Me.GoClassicProToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.GoClassicProToolStripMenuItem.Text = "GoClassicPro website"
        '
        'tmrListenForDevices
        '
        Me.tmrListenForDevices.Interval = 500
        '
        'tmrCheckNewVersion
        '
        Me.tmrCheckNewVersion.Interval = 1000
        '
        'tmrIsCheckedItems
        '
        Me.tmrIsCheckedItems.Interval = 1000
        '
        'tmrAdvert
        '
        Me.tmrAdvert.Interval = 2000
        '
        'olvEmpty
        '
        Me.olvEmpty.CellPadding = Nothing
        '
        'olvGetXTN
        '
        Me.olvGetXTN.CellPadding = Nothing
        '
        'olvTitle
        '
        Me.olvTitle.CellPadding = Nothing
        '
        'olvArtist
        '
        Me.olvArtist.CellPadding = Nothing
        '
        'olvAlbum
        '
        Me.olvAlbum.CellPadding = Nothing
        '
        'olvGenre
        '
        Me.olvGenre.CellPadding = Nothing
        '
        'olvYear
        '
        Me.olvYear.CellPadding = Nothing
        '
        'olvRating
        '
        Me.olvRating.CellPadding = Nothing
        '
        'olvComment
        '
        Me.olvComment.CellPadding = Nothing
        '
        'olvDescriptionText
        '
        Me.olvDescriptionText.CellPadding = Nothing
        '
        'olvBitrate
        '
        Me.olvBitrate.CellPadding = Nothing
        '
        'olvMediaType
        '
        Me.olvMediaType.CellPadding = Nothing
        '
        'olvFileSize
        '
        Me.olvFileSize.CellPadding = Nothing
        '
        'olvIsCompilation
        '
        Me.olvIsCompilation.CellPadding = Nothing
        '
        'olvTrackNumber
        '
        Me.olvTrackNumber.CellPadding = Nothing
        '
        'olvTotalTracks
        '
        Me.olvTotalTracks.CellPadding = Nothing
        '
        'olvDiscNumber
        '
        Me.olvDiscNumber.CellPadding = Nothing
        '
        'olvTotalDiscCount
        '
        Me.olvTotalDiscCount.CellPadding = Nothing
        '
        'olvDateAdded
        '
        Me.olvDateAdded.CellPadding = Nothing
        '
        'olvLength
        '
        Me.olvLength.CellPadding = Nothing
        '
        'olvFilePath
        '
        Me.olvFilePath.CellPadding = Nothing
        '
        'olvId
        '
        Me.olvId.CellPadding = Nothing
        '
        'olvDBId
        '
        Me.olvDBId.CellPadding = Nothing
        '
        'olvFileType
        '
        Me.olvFileType.CellPadding = Nothing
        '
        'olvTag
        '
        Me.olvTag.CellPadding = Nothing
        '
        'RatingRenderer
        '
        Me.RatingRenderer.MaxNumberImages = 6
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 588)
        Me.Controls.Add(Me.sBar)
        Me.Controls.Add(Me.MenuTop)
        Me.Controls.Add(Me.Tab1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuTop
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmStart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "iDump classic"
        Me.MenuTop.ResumeLayout(False)
        Me.MenuTop.PerformLayout()
        Me.Tab1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.olvSongs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClearSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.mnuPopUp.ResumeLayout(False)
        Me.sBar.ResumeLayout(False)
        Me.sBar.PerformLayout()
        CType(Me.VisualStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
