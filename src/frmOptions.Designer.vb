Partial Class frmOptions
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAssemTempBrowse = New System.Windows.Forms.Button()
        Me.btnPartTempBrowse = New System.Windows.Forms.Button()
        Me.btnOpenOutlines = New System.Windows.Forms.Button()
        Me.btnOpenBoardPart = New System.Windows.Forms.Button()
        Me.btnOpenComponents = New System.Windows.Forms.Button()
        Me.btnOpenDatabase = New System.Windows.Forms.Button()
        Me.btnOpenDecals = New System.Windows.Forms.Button()
        Me.btnOpenAssyModels = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnAdminLocation = New System.Windows.Forms.Button()
        Me.tabBasic = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControl = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel16 = New DevComponents.DotNetBar.TabControlPanel()
        Me.gpChangeFiles = New System.Windows.Forms.GroupBox()
        Me.rbAddtoFile = New System.Windows.Forms.RadioButton()
        Me.rbCreateNew = New System.Windows.Forms.RadioButton()
        Me.gpFileFormat = New System.Windows.Forms.GroupBox()
        Me.rbIDZ = New System.Windows.Forms.RadioButton()
        Me.rbIDX = New System.Windows.Forms.RadioButton()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtSharedfolder = New System.Windows.Forms.TextBox()
        Me.chkChangeInSW = New System.Windows.Forms.CheckBox()
        Me.chkEDMDRotation = New System.Windows.Forms.CheckBox()
        Me.lblEDMDDelimiter = New System.Windows.Forms.Label()
        Me.cboEDMDDelimiter = New System.Windows.Forms.ComboBox()
        Me.chkAnimate = New System.Windows.Forms.CheckBox()
        Me.chkSync = New System.Windows.Forms.CheckBox()
        Me.chkEmailBased = New System.Windows.Forms.CheckBox()
        Me.txtReceiverEmail = New System.Windows.Forms.TextBox()
        Me.lblSharedfolder = New System.Windows.Forms.Label()
        Me.lblReceiverEmail = New System.Windows.Forms.Label()
        Me.chkOpenProStepAutomatically = New System.Windows.Forms.CheckBox()
        Me.cboProStepVersion = New System.Windows.Forms.ComboBox()
        Me.lblProStepVersion = New System.Windows.Forms.Label()
        Me.cboEDMDUnits = New System.Windows.Forms.ComboBox()
        Me.lblEDMDUnits = New System.Windows.Forms.Label()
        Me.chkUseEDMD = New System.Windows.Forms.CheckBox()
        Me.tabProStep = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel15 = New DevComponents.DotNetBar.TabControlPanel()
        Me.chkSwapPADSExport = New System.Windows.Forms.CheckBox()
        Me.cboPADSUnits = New System.Windows.Forms.ComboBox()
        Me.lblPADSUnits = New System.Windows.Forms.Label()
        Me.tabPADSExport = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSQLTest = New System.Windows.Forms.Button()
        Me.rdUseSQLServer = New System.Windows.Forms.RadioButton()
        Me.chkSQLWinAuth = New System.Windows.Forms.CheckBox()
        Me.rdUseAccess = New System.Windows.Forms.RadioButton()
        Me.lblSQLUsername = New System.Windows.Forms.Label()
        Me.txtSQLUserName = New System.Windows.Forms.TextBox()
        Me.lblSQLPassword = New System.Windows.Forms.Label()
        Me.txtSQLServerName = New System.Windows.Forms.TextBox()
        Me.txtSQLPW = New System.Windows.Forms.TextBox()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.pnlSQLInstructions = New System.Windows.Forms.Panel()
        Me.lblSeeHelp = New System.Windows.Forms.Label()
        Me.picInfo = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSQLInstructions = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabDatabase = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.gpSetup = New System.Windows.Forms.GroupBox()
        Me.lblWizard2 = New System.Windows.Forms.Label()
        Me.lblWizard = New System.Windows.Forms.Label()
        Me.btnShowWizard = New System.Windows.Forms.Button()
        Me.gbGeneral = New System.Windows.Forms.GroupBox()
        Me.gbFilters = New System.Windows.Forms.GroupBox()
        Me.lblDisplayUnits = New System.Windows.Forms.Label()
        Me.cboUnits = New System.Windows.Forms.ComboBox()
        Me.lblColorScheme = New System.Windows.Forms.Label()
        Me.cboColourScheme = New System.Windows.Forms.ComboBox()
        Me.gbPreview = New System.Windows.Forms.GroupBox()
        Me.chkZoomRotation = New System.Windows.Forms.CheckBox()
        Me.chkMoveHoles = New System.Windows.Forms.CheckBox()
        Me.gpTree = New System.Windows.Forms.GroupBox()
        Me.cboPrimary = New System.Windows.Forms.ComboBox()
        Me.cboTreeSortOrder = New System.Windows.Forms.ComboBox()
        Me.lblShowComponents = New System.Windows.Forms.Label()
        Me.cboDelimiter = New System.Windows.Forms.ComboBox()
        Me.lblTreeSortOrder = New System.Windows.Forms.Label()
        Me.cboSecondary = New System.Windows.Forms.ComboBox()
        Me.lblNameDelimiter = New System.Windows.Forms.Label()
        Me.lblNameSecondPart = New System.Windows.Forms.Label()
        Me.lblNameFirstPart = New System.Windows.Forms.Label()
        Me.TabGeneral = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel10 = New DevComponents.DotNetBar.TabControlPanel()
        Me.chkAddOnExport = New System.Windows.Forms.CheckBox()
        Me.chkVerifyComponents = New System.Windows.Forms.CheckBox()
        Me.rdPromptOverwrite = New System.Windows.Forms.RadioButton()
        Me.lblLibOverwrite = New System.Windows.Forms.Label()
        Me.rdNeverOverwrite = New System.Windows.Forms.RadioButton()
        Me.rdAlwaysOverwrite = New System.Windows.Forms.RadioButton()
        Me.chkShowOffsets = New System.Windows.Forms.CheckBox()
        Me.txtLibDelimiter = New System.Windows.Forms.TextBox()
        Me.lblLibDelimiter = New System.Windows.Forms.Label()
        Me.cboMatchLibrary = New System.Windows.Forms.ComboBox()
        Me.lblLibraryMatch = New System.Windows.Forms.Label()
        Me.chkDBIntegrity = New System.Windows.Forms.CheckBox()
        Me.tabLibrary = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel8 = New DevComponents.DotNetBar.TabControlPanel()
        Me.gpAbout = New System.Windows.Forms.GroupBox()
        Me.lblEULA = New System.Windows.Forms.LinkLabel()
        Me.lblCopyrightWarn = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblCopyRight = New System.Windows.Forms.Label()
        Me.tabResources = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel11 = New DevComponents.DotNetBar.TabControlPanel()
        Me.chkIgnoreBelowBoard = New System.Windows.Forms.CheckBox()
        Me.chkIgnoreWithoutRefDes = New System.Windows.Forms.CheckBox()
        Me.gbExportWizard = New System.Windows.Forms.GroupBox()
        Me.chkFeatureNameWarn = New System.Windows.Forms.CheckBox()
        Me.txtUCSName = New System.Windows.Forms.TextBox()
        Me.lblUCSName = New System.Windows.Forms.Label()
        Me.gbExport = New System.Windows.Forms.GroupBox()
        Me.rbPrompt = New System.Windows.Forms.RadioButton()
        Me.rbUseEdges = New System.Windows.Forms.RadioButton()
        Me.rbIgnore = New System.Windows.Forms.RadioButton()
        Me.chkUseConfigNames = New System.Windows.Forms.CheckBox()
        Me.gbFacePrompt = New System.Windows.Forms.GroupBox()
        Me.rbPromptFace = New System.Windows.Forms.RadioButton()
        Me.rbDontPrompt = New System.Windows.Forms.RadioButton()
        Me.tabSWExport = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.gpConductiveLayers = New System.Windows.Forms.GroupBox()
        Me.chkViaHoles = New System.Windows.Forms.CheckBox()
        Me.chkCreateTeardrops = New System.Windows.Forms.CheckBox()
        Me.rdoTopBottom = New System.Windows.Forms.RadioButton()
        Me.rdoFull = New System.Windows.Forms.RadioButton()
        Me.cboExtrudes = New System.Windows.Forms.ComboBox()
        Me.lblExtrudes = New System.Windows.Forms.Label()
        Me.chkAddCWX = New System.Windows.Forms.CheckBox()
        Me.chkSaveProperties = New System.Windows.Forms.CheckBox()
        Me.lblPropCptHeight = New System.Windows.Forms.Label()
        Me.lblPropPartNumber = New System.Windows.Forms.Label()
        Me.lblPropPackageName = New System.Windows.Forms.Label()
        Me.txtPropCptHeight = New System.Windows.Forms.TextBox()
        Me.txtPropPartNumber = New System.Windows.Forms.TextBox()
        Me.txtPropPackageName = New System.Windows.Forms.TextBox()
        Me.lblAssemblyTemplate = New System.Windows.Forms.Label()
        Me.lblPartTemplate = New System.Windows.Forms.Label()
        Me.chkUseTemplates = New System.Windows.Forms.CheckBox()
        Me.txtAssemblyTemplate = New System.Windows.Forms.TextBox()
        Me.cboZeroHeight = New System.Windows.Forms.ComboBox()
        Me.txtPartTemplate = New System.Windows.Forms.TextBox()
        Me.cboKeepouts = New System.Windows.Forms.ComboBox()
        Me.cboTreeDisplay = New System.Windows.Forms.ComboBox()
        Me.lblZeroHeight = New System.Windows.Forms.Label()
        Me.lblKeepIn = New System.Windows.Forms.Label()
        Me.lblTree = New System.Windows.Forms.Label()
        Me.chkSetConfigurationToPart = New System.Windows.Forms.CheckBox()
        Me.chkShowCreation = New System.Windows.Forms.CheckBox()
        Me.chkConstrainGeometry = New System.Windows.Forms.CheckBox()
        Me.chkFixComponents = New System.Windows.Forms.CheckBox()
        Me.tabSolidWorks = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel6 = New DevComponents.DotNetBar.TabControlPanel()
        Me.gbOrientation = New System.Windows.Forms.GroupBox()
        Me.cboOrientation = New System.Windows.Forms.ComboBox()
        Me.pbOrientation = New System.Windows.Forms.PictureBox()
        Me.lblOrientation = New System.Windows.Forms.Label()
        Me.gbFolders = New System.Windows.Forms.GroupBox()
        Me.gbAdminFileName = New System.Windows.Forms.GroupBox()
        Me.lblScheme = New System.Windows.Forms.Label()
        Me.cboFolderScheme = New System.Windows.Forms.ComboBox()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.txtDatabasePath = New System.Windows.Forms.TextBox()
        Me.lblOutlines = New System.Windows.Forms.Label()
        Me.txtOutlinesPath = New System.Windows.Forms.TextBox()
        Me.lblBoards = New System.Windows.Forms.Label()
        Me.lblComponents = New System.Windows.Forms.Label()
        Me.txtBoardPath = New System.Windows.Forms.TextBox()
        Me.lblDecals = New System.Windows.Forms.Label()
        Me.txtDecalsPath = New System.Windows.Forms.TextBox()
        Me.lblAssymodels = New System.Windows.Forms.Label()
        Me.txtAssymodels = New System.Windows.Forms.TextBox()
        Me.lblFilters = New System.Windows.Forms.Label()
        Me.lblAdminlocation = New System.Windows.Forms.Label()
        Me.txtAdminlocation = New System.Windows.Forms.TextBox()
        Me.txtFiltersFolderPath = New System.Windows.Forms.TextBox()
        Me.btnBrowseFiltersFolder = New System.Windows.Forms.Button()
        Me.txtComponentPath = New System.Windows.Forms.TextBox()
        Me.gbNameNewParts = New System.Windows.Forms.GroupBox()
        Me.cboPrimaryName = New System.Windows.Forms.ComboBox()
        Me.cboNameDelimiter = New System.Windows.Forms.ComboBox()
        Me.cboSecondaryName = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUserInvalidChars = New System.Windows.Forms.TextBox()
        Me.lblRemove = New System.Windows.Forms.Label()
        Me.lblDelimiter = New System.Windows.Forms.Label()
        Me.lblSecondPart = New System.Windows.Forms.Label()
        Me.lblFirstPart = New System.Windows.Forms.Label()
        Me.tabModels = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel5 = New DevComponents.DotNetBar.TabControlPanel()
        Me.PanelColour = New System.Windows.Forms.Panel()
        Me.gpPreview = New System.Windows.Forms.GroupBox()
        Me.pbPreviewColour = New System.Windows.Forms.PictureBox()
        Me.tbPTransparency = New DevComponents.DotNetBar.Controls.Slider()
        Me.lblPreviewTrans = New System.Windows.Forms.Label()
        Me.lblPreviewColour = New System.Windows.Forms.Label()
        Me.gpColour = New System.Windows.Forms.GroupBox()
        Me.rdColourByNumber = New System.Windows.Forms.RadioButton()
        Me.rdColourByName = New System.Windows.Forms.RadioButton()
        Me.gpModel = New System.Windows.Forms.GroupBox()
        Me.txtFeatureName = New System.Windows.Forms.TextBox()
        Me.lblModelColour = New System.Windows.Forms.Label()
        Me.lblModelTrans = New System.Windows.Forms.Label()
        Me.pbModelColour = New System.Windows.Forms.PictureBox()
        Me.lblCADFeature = New System.Windows.Forms.Label()
        Me.tbMTransparency = New DevComponents.DotNetBar.Controls.Slider()
        Me.lvColours = New System.Windows.Forms.ListView()
        Me.colFeature = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabFeatures = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel9 = New DevComponents.DotNetBar.TabControlPanel()
        Me.rdExcluded = New System.Windows.Forms.RadioButton()
        Me.rdIncluded = New System.Windows.Forms.RadioButton()
        Me.lblCompare = New System.Windows.Forms.Label()
        Me.tabCompare = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.gpHoleExport = New System.Windows.Forms.GroupBox()
        Me.cboHoleType = New System.Windows.Forms.ComboBox()
        Me.lblHoleType = New System.Windows.Forms.Label()
        Me.cboHoleOwner = New System.Windows.Forms.ComboBox()
        Me.lblHoleOwner = New System.Windows.Forms.Label()
        Me.gpGeneral = New System.Windows.Forms.GroupBox()
        Me.lblBlankFilename = New System.Windows.Forms.Label()
        Me.cboExportBlankFilename = New System.Windows.Forms.ComboBox()
        Me.lblExportDelimiter = New System.Windows.Forms.Label()
        Me.cboExportPrec = New System.Windows.Forms.ComboBox()
        Me.cboExportUnits = New System.Windows.Forms.ComboBox()
        Me.cboExportDelimiter = New System.Windows.Forms.ComboBox()
        Me.lblDecimalPlaces = New System.Windows.Forms.Label()
        Me.lblExportUnits = New System.Windows.Forms.Label()
        Me.tabIDFExport = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel12 = New DevComponents.DotNetBar.TabControlPanel()
        Me.gpIDFEncode = New System.Windows.Forms.GroupBox()
        Me.rbEuropeIDF = New System.Windows.Forms.RadioButton()
        Me.rbJISIDF = New System.Windows.Forms.RadioButton()
        Me.rbASCIIIDF = New System.Windows.Forms.RadioButton()
        Me.lblIDFRead = New System.Windows.Forms.Label()
        Me.rdNameNumber = New System.Windows.Forms.RadioButton()
        Me.rdNameOnly = New System.Windows.Forms.RadioButton()
        Me.chkSwapName = New System.Windows.Forms.CheckBox()
        Me.gbRotations = New System.Windows.Forms.GroupBox()
        Me.clbSystems = New System.Windows.Forms.CheckedListBox()
        Me.lblReverse = New System.Windows.Forms.Label()
        Me.TabIDFImport = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel13 = New DevComponents.DotNetBar.TabControlPanel()
        Me.gpPADSEncode = New System.Windows.Forms.GroupBox()
        Me.rbEurope = New System.Windows.Forms.RadioButton()
        Me.rbJIS = New System.Windows.Forms.RadioButton()
        Me.rbASCII = New System.Windows.Forms.RadioButton()
        Me.chkSwapPADS = New System.Windows.Forms.CheckBox()
        Me.chkViaMultipleLayer = New System.Windows.Forms.CheckBox()
        Me.chkIgnoreDecal = New System.Windows.Forms.CheckBox()
        Me.txtPADSHolePrefix = New System.Windows.Forms.TextBox()
        Me.lblPADSPrefix = New System.Windows.Forms.Label()
        Me.tabPADSImport = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel14 = New DevComponents.DotNetBar.TabControlPanel()
        Me.lblEnterpriseVault = New System.Windows.Forms.Label()
        Me.txtEnterpriseVault = New System.Windows.Forms.TextBox()
        Me.chkUseEnterprise = New System.Windows.Forms.CheckBox()
        Me.tabPDM = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel7 = New DevComponents.DotNetBar.TabControlPanel()
        Me.gpProgressOptions = New System.Windows.Forms.GroupBox()
        Me.rbShowWarnings = New System.Windows.Forms.RadioButton()
        Me.rbShowAll = New System.Windows.Forms.RadioButton()
        Me.chkPromptOnError = New System.Windows.Forms.CheckBox()
        Me.gbPrompt = New System.Windows.Forms.GroupBox()
        Me.chkComponentSave = New System.Windows.Forms.CheckBox()
        Me.chkBoardSave = New System.Windows.Forms.CheckBox()
        Me.gbWarnings = New System.Windows.Forms.GroupBox()
        Me.txtNoteWarning = New System.Windows.Forms.TextBox()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtAreaWarning = New System.Windows.Forms.TextBox()
        Me.lblFilledAreas = New System.Windows.Forms.Label()
        Me.txtPadWarning = New System.Windows.Forms.TextBox()
        Me.lblPads = New System.Windows.Forms.Label()
        Me.txtTraceWarning = New System.Windows.Forms.TextBox()
        Me.lblTraces = New System.Windows.Forms.Label()
        Me.txtOutlineWarning = New System.Windows.Forms.TextBox()
        Me.lblKeepout = New System.Windows.Forms.Label()
        Me.txtHoleWarning = New System.Windows.Forms.TextBox()
        Me.lblDrilledHoles = New System.Windows.Forms.Label()
        Me.txtComponentWarning = New System.Windows.Forms.TextBox()
        Me.lblNewComponents = New System.Windows.Forms.Label()
        Me.lblWarnings = New System.Windows.Forms.Label()
        Me.tabWarnings = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel17 = New DevComponents.DotNetBar.TabControlPanel()
        Me.CtlCustomProperties2 = New cwCustomControls.ctlCustomProperties()
        Me.CtlCustomProperties1 = New cwCustomControls.ctlCustomProperties()
        Me.chkComponentProperties = New System.Windows.Forms.CheckBox()
        Me.chkBoardProperties = New System.Windows.Forms.CheckBox()
        Me.tabThermal = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.btnGeneral = New DevComponents.DotNetBar.ButtonItem()
        Me.btnIDFImport = New DevComponents.DotNetBar.ButtonItem()
        Me.btnIDFExport = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPADSImport = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPADSExport = New DevComponents.DotNetBar.ButtonItem()
        Me.btnProStep = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSolidWorks = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSWExport = New DevComponents.DotNetBar.ButtonItem()
        Me.btnModels = New DevComponents.DotNetBar.ButtonItem()
        Me.btnFeatures = New DevComponents.DotNetBar.ButtonItem()
        Me.btnWarnings = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCompare = New DevComponents.DotNetBar.ButtonItem()
        Me.btnLibrary = New DevComponents.DotNetBar.ButtonItem()
        Me.btnThermal = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPDM = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDatabase = New DevComponents.DotNetBar.ButtonItem()
        Me.btnResources = New DevComponents.DotNetBar.ButtonItem()
        Me.btnResetAll = New DevComponents.DotNetBar.ButtonX()
        Me.btnReset = New DevComponents.DotNetBar.ButtonItem()
        Me.btnResetFolders = New DevComponents.DotNetBar.ButtonItem()
        Me.btnResetFeatures = New DevComponents.DotNetBar.ButtonItem()
        Me.btnResetThermalProperties = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSettings = New DevComponents.DotNetBar.ButtonX()
        Me.btnLoadSettings = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSaveSettings = New DevComponents.DotNetBar.ButtonItem()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.PanelOverall = New System.Windows.Forms.Panel()
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.chkApplyFilters = New System.Windows.Forms.CheckBox()
        Me.lblFiltersFile = New System.Windows.Forms.Label()
        Me.txtFiltersFileLocation = New System.Windows.Forms.TextBox()
        Me.btnBrowseFiltersFile = New System.Windows.Forms.Button()
        Me.OpenFile_CW_lite = New System.Windows.Forms.CheckBox()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabControlPanel16.SuspendLayout()
        Me.gpChangeFiles.SuspendLayout()
        Me.gpFileFormat.SuspendLayout()
        Me.TabControlPanel15.SuspendLayout()
        Me.TabControlPanel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlSQLInstructions.SuspendLayout()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel1.SuspendLayout()
        Me.gpSetup.SuspendLayout()
        Me.gbGeneral.SuspendLayout()
        Me.gbFilters.SuspendLayout()
        Me.gbPreview.SuspendLayout()
        Me.gpTree.SuspendLayout()
        Me.TabControlPanel10.SuspendLayout()
        Me.TabControlPanel8.SuspendLayout()
        Me.gpAbout.SuspendLayout()
        Me.TabControlPanel11.SuspendLayout()
        Me.gbExportWizard.SuspendLayout()
        Me.gbExport.SuspendLayout()
        Me.gbFacePrompt.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        Me.gpConductiveLayers.SuspendLayout()
        Me.TabControlPanel6.SuspendLayout()
        Me.gbOrientation.SuspendLayout()
        CType(Me.pbOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFolders.SuspendLayout()
        Me.gbAdminFileName.SuspendLayout()
        Me.gbNameNewParts.SuspendLayout()
        Me.TabControlPanel5.SuspendLayout()
        Me.PanelColour.SuspendLayout()
        Me.gpPreview.SuspendLayout()
        CType(Me.pbPreviewColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpColour.SuspendLayout()
        Me.gpModel.SuspendLayout()
        CType(Me.pbModelColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel9.SuspendLayout()
        Me.TabControlPanel3.SuspendLayout()
        Me.gpHoleExport.SuspendLayout()
        Me.gpGeneral.SuspendLayout()
        Me.TabControlPanel12.SuspendLayout()
        Me.gpIDFEncode.SuspendLayout()
        Me.gbRotations.SuspendLayout()
        Me.TabControlPanel13.SuspendLayout()
        Me.gpPADSEncode.SuspendLayout()
        Me.TabControlPanel14.SuspendLayout()
        Me.TabControlPanel7.SuspendLayout()
        Me.gpProgressOptions.SuspendLayout()
        Me.gbPrompt.SuspendLayout()
        Me.gbWarnings.SuspendLayout()
        Me.TabControlPanel17.SuspendLayout()
        Me.PanelOverall.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(609, 642)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(528, 642)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAssemTempBrowse
        '
        Me.btnAssemTempBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssemTempBrowse.Image = CType(resources.GetObject("btnAssemTempBrowse.Image"), System.Drawing.Image)
        Me.btnAssemTempBrowse.Location = New System.Drawing.Point(506, 306)
        Me.btnAssemTempBrowse.Name = "btnAssemTempBrowse"
        Me.btnAssemTempBrowse.Size = New System.Drawing.Size(30, 30)
        Me.btnAssemTempBrowse.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.btnAssemTempBrowse, "Browse for assembly template")
        Me.btnAssemTempBrowse.UseVisualStyleBackColor = True
        '
        'btnPartTempBrowse
        '
        Me.btnPartTempBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPartTempBrowse.Image = CType(resources.GetObject("btnPartTempBrowse.Image"), System.Drawing.Image)
        Me.btnPartTempBrowse.Location = New System.Drawing.Point(506, 274)
        Me.btnPartTempBrowse.Name = "btnPartTempBrowse"
        Me.btnPartTempBrowse.Size = New System.Drawing.Size(30, 30)
        Me.btnPartTempBrowse.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.btnPartTempBrowse, "Browse for part template")
        Me.btnPartTempBrowse.UseVisualStyleBackColor = True
        '
        'btnOpenDecals
        '
        Me.btnOpenDecals.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenDecals.Image = CType(resources.GetObject("btnOpenDatabase.Image"), System.Drawing.Image)
        Me.btnOpenDecals.Location = New System.Drawing.Point(498, 195)
        Me.btnOpenDecals.Name = "btnOpenDecals"
        Me.btnOpenDecals.Size = New System.Drawing.Size(30, 30)
        Me.btnOpenDecals.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.btnOpenDecals, "Browse for component decal folder")
        Me.btnOpenDecals.UseVisualStyleBackColor = True
        '
        'btnOpenAssyModels
        '
        Me.btnOpenAssyModels.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenAssyModels.Image = CType(resources.GetObject("btnOpenDatabase.Image"), System.Drawing.Image)
        Me.btnOpenAssyModels.Location = New System.Drawing.Point(498, 261)
        Me.btnOpenAssyModels.Name = "btnOpenAssyModels"
        Me.btnOpenAssyModels.Size = New System.Drawing.Size(30, 30)
        Me.btnOpenAssyModels.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.btnOpenAssyModels, "Browse for Assembly Models folder")
        Me.btnOpenAssyModels.UseVisualStyleBackColor = True
        '
        'btnAdminLocation
        '
        Me.btnAdminLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdminLocation.Image = CType(resources.GetObject("btnOpenDatabase.Image"), System.Drawing.Image)
        Me.btnAdminLocation.Location = New System.Drawing.Point(498, 20)
        Me.btnAdminLocation.Name = "btnAdminLocation"
        Me.btnAdminLocation.Size = New System.Drawing.Size(30, 30)
        Me.btnAdminLocation.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.btnAdminLocation, "Browse for Admin XML")
        Me.btnAdminLocation.UseVisualStyleBackColor = True
        '
        'btnOpenOutlines
        '
        Me.btnOpenOutlines.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenOutlines.Image = CType(resources.GetObject("btnOpenOutlines.Image"), System.Drawing.Image)
        Me.btnOpenOutlines.Location = New System.Drawing.Point(498, 159)
        Me.btnOpenOutlines.Name = "btnOpenOutlines"
        Me.btnOpenOutlines.Size = New System.Drawing.Size(30, 30)
        Me.btnOpenOutlines.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.btnOpenOutlines, "Browse for outlines folder")
        Me.btnOpenOutlines.UseVisualStyleBackColor = True
        '
        'btnOpenBoardPart
        '
        Me.btnOpenBoardPart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenBoardPart.Image = CType(resources.GetObject("btnOpenBoardPart.Image"), System.Drawing.Image)
        Me.btnOpenBoardPart.Location = New System.Drawing.Point(498, 125)
        Me.btnOpenBoardPart.Name = "btnOpenBoardPart"
        Me.btnOpenBoardPart.Size = New System.Drawing.Size(30, 30)
        Me.btnOpenBoardPart.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.btnOpenBoardPart, "Browse for board part folder")
        Me.btnOpenBoardPart.UseVisualStyleBackColor = True
        '
        'btnOpenComponents
        '
        Me.btnOpenComponents.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenComponents.Image = CType(resources.GetObject("btnOpenComponents.Image"), System.Drawing.Image)
        Me.btnOpenComponents.Location = New System.Drawing.Point(498, 91)
        Me.btnOpenComponents.Name = "btnOpenComponents"
        Me.btnOpenComponents.Size = New System.Drawing.Size(30, 30)
        Me.btnOpenComponents.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.btnOpenComponents, "Browse for component parts folder")
        Me.btnOpenComponents.UseVisualStyleBackColor = True
        '
        'btnOpenDatabase
        '
        Me.btnOpenDatabase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenDatabase.Image = CType(resources.GetObject("btnOpenDatabase.Image"), System.Drawing.Image)
        Me.btnOpenDatabase.Location = New System.Drawing.Point(498, 57)
        Me.btnOpenDatabase.Name = "btnOpenDatabase"
        Me.btnOpenDatabase.Size = New System.Drawing.Size(30, 30)
        Me.btnOpenDatabase.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.btnOpenDatabase, "Browse for component database folder")
        Me.btnOpenDatabase.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(495, 17)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(30, 30)
        Me.btnDelete.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Delete current folder scheme")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(465, 17)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(30, 30)
        Me.btnAdd.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.btnAdd, "Create a new folder scheme")
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'tabBasic
        '
        Me.tabBasic.Name = "tabBasic"
        Me.tabBasic.Text = "Basic"
        '
        'TabControl
        '
        Me.TabControl.AllowDrop = True
        Me.TabControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TabControl.CanReorderTabs = True
        Me.TabControl.Controls.Add(Me.TabControlPanel2)
        Me.TabControl.Controls.Add(Me.TabControlPanel7)
        Me.TabControl.Controls.Add(Me.TabControlPanel5)
        Me.TabControl.Controls.Add(Me.TabControlPanel6)
        Me.TabControl.Controls.Add(Me.TabControlPanel1)
        Me.TabControl.Controls.Add(Me.TabControlPanel16)
        Me.TabControl.Controls.Add(Me.TabControlPanel15)
        Me.TabControl.Controls.Add(Me.TabControlPanel4)
        Me.TabControl.Controls.Add(Me.TabControlPanel10)
        Me.TabControl.Controls.Add(Me.TabControlPanel8)
        Me.TabControl.Controls.Add(Me.TabControlPanel11)
        Me.TabControl.Controls.Add(Me.TabControlPanel9)
        Me.TabControl.Controls.Add(Me.TabControlPanel3)
        Me.TabControl.Controls.Add(Me.TabControlPanel12)
        Me.TabControl.Controls.Add(Me.TabControlPanel13)
        Me.TabControl.Controls.Add(Me.TabControlPanel14)
        Me.TabControl.Controls.Add(Me.TabControlPanel17)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TabControl.SelectedTabIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(542, 626)
        Me.TabControl.Style = DevComponents.DotNetBar.eTabStripStyle.Office2010
        Me.TabControl.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Right
        Me.TabControl.TabIndex = 44
        Me.TabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControl.Tabs.Add(Me.TabGeneral)
        Me.TabControl.Tabs.Add(Me.TabIDFImport)
        Me.TabControl.Tabs.Add(Me.tabIDFExport)
        Me.TabControl.Tabs.Add(Me.tabPADSImport)
        Me.TabControl.Tabs.Add(Me.tabSolidWorks)
        Me.TabControl.Tabs.Add(Me.tabModels)
        Me.TabControl.Tabs.Add(Me.TabFeatures)
        Me.TabControl.Tabs.Add(Me.tabWarnings)
        Me.TabControl.Tabs.Add(Me.tabLibrary)
        Me.TabControl.Tabs.Add(Me.TabDatabase)
        Me.TabControl.Tabs.Add(Me.tabResources)
        Me.TabControl.Tabs.Add(Me.tabCompare)
        Me.TabControl.Tabs.Add(Me.tabSWExport)
        Me.TabControl.Tabs.Add(Me.tabPDM)
        Me.TabControl.Tabs.Add(Me.tabPADSExport)
        Me.TabControl.Tabs.Add(Me.tabProStep)
        Me.TabControl.Tabs.Add(Me.tabThermal)
        Me.TabControl.TabsVisible = False
        Me.TabControl.Text = "Options"
        '
        'TabControlPanel16
        '
        Me.TabControlPanel16.Controls.Add(Me.gpChangeFiles)
        Me.TabControlPanel16.Controls.Add(Me.gpFileFormat)
        Me.TabControlPanel16.Controls.Add(Me.btnBrowse)
        Me.TabControlPanel16.Controls.Add(Me.txtSharedfolder)
        Me.TabControlPanel16.Controls.Add(Me.chkChangeInSW)
        Me.TabControlPanel16.Controls.Add(Me.chkEDMDRotation)
        Me.TabControlPanel16.Controls.Add(Me.lblEDMDDelimiter)
        Me.TabControlPanel16.Controls.Add(Me.cboEDMDDelimiter)
        Me.TabControlPanel16.Controls.Add(Me.chkAnimate)
        Me.TabControlPanel16.Controls.Add(Me.chkSync)
        Me.TabControlPanel16.Controls.Add(Me.chkEmailBased)
        Me.TabControlPanel16.Controls.Add(Me.txtReceiverEmail)
        Me.TabControlPanel16.Controls.Add(Me.lblSharedfolder)
        Me.TabControlPanel16.Controls.Add(Me.lblReceiverEmail)
        Me.TabControlPanel16.Controls.Add(Me.chkOpenProStepAutomatically)
        Me.TabControlPanel16.Controls.Add(Me.cboProStepVersion)
        Me.TabControlPanel16.Controls.Add(Me.lblProStepVersion)
        Me.TabControlPanel16.Controls.Add(Me.cboEDMDUnits)
        Me.TabControlPanel16.Controls.Add(Me.lblEDMDUnits)
        Me.TabControlPanel16.Controls.Add(Me.chkUseEDMD)
        Me.TabControlPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel16.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel16.Name = "TabControlPanel16"
        Me.TabControlPanel16.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel16.Size = New System.Drawing.Size(542, 570)
        Me.TabControlPanel16.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel16.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.TabControlPanel16.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel16.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel16.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel16.Style.GradientAngle = -90
        Me.TabControlPanel16.TabIndex = 20
        Me.TabControlPanel16.TabItem = Me.tabProStep
        '
        'gpChangeFiles
        '
        Me.gpChangeFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpChangeFiles.BackColor = System.Drawing.Color.Transparent
        Me.gpChangeFiles.Controls.Add(Me.rbAddtoFile)
        Me.gpChangeFiles.Controls.Add(Me.rbCreateNew)
        Me.gpChangeFiles.Location = New System.Drawing.Point(15, 241)
        Me.gpChangeFiles.Name = "gpChangeFiles"
        Me.gpChangeFiles.Size = New System.Drawing.Size(516, 75)
        Me.gpChangeFiles.TabIndex = 67
        Me.gpChangeFiles.TabStop = False
        Me.gpChangeFiles.Text = "Change files: "
        '
        'rbAddtoFile
        '
        Me.rbAddtoFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbAddtoFile.AutoEllipsis = True
        Me.rbAddtoFile.Location = New System.Drawing.Point(20, 46)
        Me.rbAddtoFile.Name = "rbAddtoFile"
        Me.rbAddtoFile.Size = New System.Drawing.Size(490, 24)
        Me.rbAddtoFile.TabIndex = 1
        Me.rbAddtoFile.Text = "Add new changes to the existing file"
        Me.rbAddtoFile.UseVisualStyleBackColor = True
        '
        'rbCreateNew
        '
        Me.rbCreateNew.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbCreateNew.AutoEllipsis = True
        Me.rbCreateNew.Checked = True
        Me.rbCreateNew.Location = New System.Drawing.Point(20, 22)
        Me.rbCreateNew.Name = "rbCreateNew"
        Me.rbCreateNew.Size = New System.Drawing.Size(490, 24)
        Me.rbCreateNew.TabIndex = 0
        Me.rbCreateNew.TabStop = True
        Me.rbCreateNew.Text = "Create new file for each change"
        Me.rbCreateNew.UseVisualStyleBackColor = True
        '
        'gpFileFormat
        '
        Me.gpFileFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpFileFormat.BackColor = System.Drawing.Color.Transparent
        Me.gpFileFormat.Controls.Add(Me.rbIDZ)
        Me.gpFileFormat.Controls.Add(Me.rbIDX)
        Me.gpFileFormat.Location = New System.Drawing.Point(15, 157)
        Me.gpFileFormat.Name = "gpFileFormat"
        Me.gpFileFormat.Size = New System.Drawing.Size(516, 75)
        Me.gpFileFormat.TabIndex = 66
        Me.gpFileFormat.TabStop = False
        Me.gpFileFormat.Text = "Default file format: "
        '
        'rbIDZ
        '
        Me.rbIDZ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbIDZ.AutoEllipsis = True
        Me.rbIDZ.Location = New System.Drawing.Point(20, 46)
        Me.rbIDZ.Name = "rbIDZ"
        Me.rbIDZ.Size = New System.Drawing.Size(490, 24)
        Me.rbIDZ.TabIndex = 1
        Me.rbIDZ.Text = "*.idz (compressed)"
        Me.rbIDZ.UseVisualStyleBackColor = True
        '
        'rbIDX
        '
        Me.rbIDX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbIDX.AutoEllipsis = True
        Me.rbIDX.Checked = True
        Me.rbIDX.Location = New System.Drawing.Point(20, 22)
        Me.rbIDX.Name = "rbIDX"
        Me.rbIDX.Size = New System.Drawing.Size(490, 24)
        Me.rbIDX.TabIndex = 0
        Me.rbIDX.TabStop = True
        Me.rbIDX.Text = "*.idx (uncompressed)"
        Me.rbIDX.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.Enabled = False
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        Me.btnBrowse.Location = New System.Drawing.Point(509, 122)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 30)
        Me.btnBrowse.TabIndex = 57
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtSharedfolder
        '
        Me.txtSharedfolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSharedfolder.Enabled = False
        Me.txtSharedfolder.Location = New System.Drawing.Point(204, 123)
        Me.txtSharedfolder.Name = "txtSharedfolder"
        Me.txtSharedfolder.Size = New System.Drawing.Size(304, 20)
        Me.txtSharedfolder.TabIndex = 49
        '
        'chkChangeInSW
        '
        Me.chkChangeInSW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkChangeInSW.AutoEllipsis = True
        Me.chkChangeInSW.BackColor = System.Drawing.Color.Transparent
        Me.chkChangeInSW.Location = New System.Drawing.Point(35, 486)
        Me.chkChangeInSW.Name = "chkChangeInSW"
        Me.chkChangeInSW.Size = New System.Drawing.Size(496, 29)
        Me.chkChangeInSW.TabIndex = 65
        Me.chkChangeInSW.Text = "Check for changes made in SolidWorks before applying changes from ECAD"
        Me.chkChangeInSW.UseVisualStyleBackColor = False
        '
        'chkEDMDRotation
        '
        Me.chkEDMDRotation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEDMDRotation.AutoEllipsis = True
        Me.chkEDMDRotation.BackColor = System.Drawing.Color.Transparent
        Me.chkEDMDRotation.Location = New System.Drawing.Point(35, 462)
        Me.chkEDMDRotation.Name = "chkEDMDRotation"
        Me.chkEDMDRotation.Size = New System.Drawing.Size(495, 29)
        Me.chkEDMDRotation.TabIndex = 63
        Me.chkEDMDRotation.Text = "Reverse rotation direction of components on the underside of the board"
        Me.chkEDMDRotation.UseVisualStyleBackColor = False
        '
        'lblEDMDDelimiter
        '
        Me.lblEDMDDelimiter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEDMDDelimiter.AutoEllipsis = True
        Me.lblEDMDDelimiter.BackColor = System.Drawing.Color.Transparent
        Me.lblEDMDDelimiter.Location = New System.Drawing.Point(32, 67)
        Me.lblEDMDDelimiter.Name = "lblEDMDDelimiter"
        Me.lblEDMDDelimiter.Size = New System.Drawing.Size(287, 21)
        Me.lblEDMDDelimiter.TabIndex = 61
        Me.lblEDMDDelimiter.Text = "Using this decimal delimiter:"
        Me.lblEDMDDelimiter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEDMDDelimiter
        '
        Me.cboEDMDDelimiter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboEDMDDelimiter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEDMDDelimiter.FormattingEnabled = True
        Me.cboEDMDDelimiter.Items.AddRange(New Object() {"MM", "THOU"})
        Me.cboEDMDDelimiter.Location = New System.Drawing.Point(323, 68)
        Me.cboEDMDDelimiter.Name = "cboEDMDDelimiter"
        Me.cboEDMDDelimiter.Size = New System.Drawing.Size(207, 21)
        Me.cboEDMDDelimiter.TabIndex = 62
        '
        'chkAnimate
        '
        Me.chkAnimate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAnimate.AutoEllipsis = True
        Me.chkAnimate.BackColor = System.Drawing.Color.Transparent
        Me.chkAnimate.Location = New System.Drawing.Point(35, 438)
        Me.chkAnimate.Name = "chkAnimate"
        Me.chkAnimate.Size = New System.Drawing.Size(495, 29)
        Me.chkAnimate.TabIndex = 60
        Me.chkAnimate.Text = "Animate change when selected in tree"
        Me.chkAnimate.UseVisualStyleBackColor = False
        '
        'chkSync
        '
        Me.chkSync.AutoSize = True
        Me.chkSync.BackColor = System.Drawing.Color.Transparent
        Me.chkSync.Location = New System.Drawing.Point(35, 357)
        Me.chkSync.Name = "chkSync"
        Me.chkSync.Size = New System.Drawing.Size(208, 17)
        Me.chkSync.TabIndex = 59
        Me.chkSync.Text = "Sync with ECAD automatically on build"
        Me.chkSync.UseVisualStyleBackColor = False
        '
        'chkEmailBased
        '
        Me.chkEmailBased.AutoSize = True
        Me.chkEmailBased.BackColor = System.Drawing.Color.Transparent
        Me.chkEmailBased.Location = New System.Drawing.Point(35, 381)
        Me.chkEmailBased.Name = "chkEmailBased"
        Me.chkEmailBased.Size = New System.Drawing.Size(181, 17)
        Me.chkEmailBased.TabIndex = 58
        Me.chkEmailBased.Text = "Use email-based communication:"
        Me.chkEmailBased.UseVisualStyleBackColor = False
        '
        'txtReceiverEmail
        '
        Me.txtReceiverEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReceiverEmail.Enabled = False
        Me.txtReceiverEmail.Location = New System.Drawing.Point(323, 402)
        Me.txtReceiverEmail.Name = "txtReceiverEmail"
        Me.txtReceiverEmail.Size = New System.Drawing.Size(208, 20)
        Me.txtReceiverEmail.TabIndex = 52
        '
        'lblSharedfolder
        '
        Me.lblSharedfolder.AutoEllipsis = True
        Me.lblSharedfolder.BackColor = System.Drawing.Color.Transparent
        Me.lblSharedfolder.Enabled = False
        Me.lblSharedfolder.Location = New System.Drawing.Point(32, 122)
        Me.lblSharedfolder.Name = "lblSharedfolder"
        Me.lblSharedfolder.Size = New System.Drawing.Size(166, 21)
        Me.lblSharedfolder.TabIndex = 50
        Me.lblSharedfolder.Text = "Shared folder:"
        Me.lblSharedfolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReceiverEmail
        '
        Me.lblReceiverEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReceiverEmail.AutoEllipsis = True
        Me.lblReceiverEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblReceiverEmail.Enabled = False
        Me.lblReceiverEmail.Location = New System.Drawing.Point(53, 405)
        Me.lblReceiverEmail.Name = "lblReceiverEmail"
        Me.lblReceiverEmail.Size = New System.Drawing.Size(266, 21)
        Me.lblReceiverEmail.TabIndex = 45
        Me.lblReceiverEmail.Text = "Default recipient email addresses:"
        '
        'chkOpenProStepAutomatically
        '
        Me.chkOpenProStepAutomatically.AutoSize = True
        Me.chkOpenProStepAutomatically.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenProStepAutomatically.Location = New System.Drawing.Point(35, 333)
        Me.chkOpenProStepAutomatically.Name = "chkOpenProStepAutomatically"
        Me.chkOpenProStepAutomatically.Size = New System.Drawing.Size(231, 17)
        Me.chkOpenProStepAutomatically.TabIndex = 40
        Me.chkOpenProStepAutomatically.Text = "Open all ProStep files in folder automatically"
        Me.chkOpenProStepAutomatically.UseVisualStyleBackColor = False
        '
        'cboProStepVersion
        '
        Me.cboProStepVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProStepVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProStepVersion.FormattingEnabled = True
        Me.cboProStepVersion.Items.AddRange(New Object() {"MM", "THOU"})
        Me.cboProStepVersion.Location = New System.Drawing.Point(322, 95)
        Me.cboProStepVersion.Name = "cboProStepVersion"
        Me.cboProStepVersion.Size = New System.Drawing.Size(208, 21)
        Me.cboProStepVersion.TabIndex = 39
        '
        'lblProStepVersion
        '
        Me.lblProStepVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProStepVersion.AutoEllipsis = True
        Me.lblProStepVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblProStepVersion.Location = New System.Drawing.Point(32, 93)
        Me.lblProStepVersion.Name = "lblProStepVersion"
        Me.lblProStepVersion.Size = New System.Drawing.Size(288, 21)
        Me.lblProStepVersion.TabIndex = 38
        Me.lblProStepVersion.Text = "Read and write ProStep version:"
        Me.lblProStepVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEDMDUnits
        '
        Me.cboEDMDUnits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboEDMDUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEDMDUnits.FormattingEnabled = True
        Me.cboEDMDUnits.Items.AddRange(New Object() {"MM", "THOU"})
        Me.cboEDMDUnits.Location = New System.Drawing.Point(322, 42)
        Me.cboEDMDUnits.Name = "cboEDMDUnits"
        Me.cboEDMDUnits.Size = New System.Drawing.Size(208, 21)
        Me.cboEDMDUnits.TabIndex = 37
        '
        'lblEDMDUnits
        '
        Me.lblEDMDUnits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEDMDUnits.AutoEllipsis = True
        Me.lblEDMDUnits.BackColor = System.Drawing.Color.Transparent
        Me.lblEDMDUnits.Location = New System.Drawing.Point(32, 42)
        Me.lblEDMDUnits.Name = "lblEDMDUnits"
        Me.lblEDMDUnits.Size = New System.Drawing.Size(288, 21)
        Me.lblEDMDUnits.TabIndex = 36
        Me.lblEDMDUnits.Text = "Write ProStep files in these units:"
        Me.lblEDMDUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkUseEDMD
        '
        Me.chkUseEDMD.AutoSize = True
        Me.chkUseEDMD.BackColor = System.Drawing.Color.Transparent
        Me.chkUseEDMD.Location = New System.Drawing.Point(15, 19)
        Me.chkUseEDMD.Name = "chkUseEDMD"
        Me.chkUseEDMD.Size = New System.Drawing.Size(121, 17)
        Me.chkUseEDMD.TabIndex = 35
        Me.chkUseEDMD.Text = "Use ProStep EDMD"
        Me.chkUseEDMD.UseVisualStyleBackColor = False
        '
        'tabProStep
        '
        Me.tabProStep.AttachedControl = Me.TabControlPanel16
        Me.tabProStep.Name = "tabProStep"
        Me.tabProStep.Text = "ProStep"
        '
        'TabControlPanel15
        '
        Me.TabControlPanel15.Controls.Add(Me.chkSwapPADSExport)
        Me.TabControlPanel15.Controls.Add(Me.cboPADSUnits)
        Me.TabControlPanel15.Controls.Add(Me.lblPADSUnits)
        Me.TabControlPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel15.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel15.Name = "TabControlPanel15"
        Me.TabControlPanel15.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel15.Size = New System.Drawing.Size(542, 570)
        Me.TabControlPanel15.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel15.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.TabControlPanel15.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel15.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel15.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel15.Style.GradientAngle = -90
        Me.TabControlPanel15.TabIndex = 19
        Me.TabControlPanel15.TabItem = Me.tabPADSExport
        '
        'chkSwapPADSExport
        '
        Me.chkSwapPADSExport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSwapPADSExport.AutoEllipsis = True
        Me.chkSwapPADSExport.BackColor = System.Drawing.Color.Transparent
        Me.chkSwapPADSExport.Location = New System.Drawing.Point(18, 46)
        Me.chkSwapPADSExport.Name = "chkSwapPADSExport"
        Me.chkSwapPADSExport.Size = New System.Drawing.Size(518, 21)
        Me.chkSwapPADSExport.TabIndex = 20
        Me.chkSwapPADSExport.Text = "Swap Part Name and Part Number"
        Me.chkSwapPADSExport.UseVisualStyleBackColor = False
        '
        'cboPADSUnits
        '
        Me.cboPADSUnits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPADSUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPADSUnits.FormattingEnabled = True
        Me.cboPADSUnits.Items.AddRange(New Object() {"MM", "THOU"})
        Me.cboPADSUnits.Location = New System.Drawing.Point(322, 19)
        Me.cboPADSUnits.Name = "cboPADSUnits"
        Me.cboPADSUnits.Size = New System.Drawing.Size(207, 21)
        Me.cboPADSUnits.TabIndex = 19
        '
        'lblPADSUnits
        '
        Me.lblPADSUnits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPADSUnits.AutoEllipsis = True
        Me.lblPADSUnits.BackColor = System.Drawing.Color.Transparent
        Me.lblPADSUnits.Location = New System.Drawing.Point(15, 16)
        Me.lblPADSUnits.Name = "lblPADSUnits"
        Me.lblPADSUnits.Size = New System.Drawing.Size(307, 21)
        Me.lblPADSUnits.TabIndex = 17
        Me.lblPADSUnits.Text = "Write PADS files in these units:"
        Me.lblPADSUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabPADSExport
        '
        Me.tabPADSExport.AttachedControl = Me.TabControlPanel15
        Me.tabPADSExport.Name = "tabPADSExport"
        Me.tabPADSExport.Text = "PADS Export"
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Controls.Add(Me.Panel1)
        Me.TabControlPanel4.Controls.Add(Me.pnlSQLInstructions)
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel4.Size = New System.Drawing.Size(542, 570)
        Me.TabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel4.Style.GradientAngle = -90
        Me.TabControlPanel4.TabIndex = 14
        Me.TabControlPanel4.TabItem = Me.TabDatabase
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnSQLTest)
        Me.Panel1.Controls.Add(Me.rdUseSQLServer)
        Me.Panel1.Controls.Add(Me.chkSQLWinAuth)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
