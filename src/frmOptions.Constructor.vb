Partial Public Class frmOptions
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Designer Form "

    ''' <summary>
    ''' DatabaseTabOnly set to True opens the dialog on the database page alone, with every other
    ''' left-bar button hidden. Otherwise the visible buttons follow the installed edition's
    ''' AppType.
    ''' </summary>
    Public Sub New(ByVal DatabaseTabOnly As Boolean)
        MyBase.New()

        Dim UserAppDataAdminFile As String = _
        System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\CircuitWorks\ecadoptAdmin.xml"
        Dim AdminFileName As String = ""
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The admin file is only considered when the registry value is non-empty. When the copy
        ' call returns False, options are reloaded from the per-user copy under the roaming
        ' ApplicationData folder.
        AdminFileName = swCADFunc.clsSWFunc.Instance.GetRegistryKey("AdminFileName")
        If Not String.IsNullOrEmpty(AdminFileName) Then
            ' if the admin file exists in user's appdata create options instance does not load this again
            ' instead for swx we load the user admin file after creating the instance which will be from registry location  
            If cwOPTDEF.clsOptions.Instance.CopyAdminFileToUserLocation(AdminFileName, UserAppDataAdminFile) = False Then
                cwOPTDEF.clsOptions.Instance.Load(UserAppDataAdminFile)
            End If
        End If
        'make copy of options as want to be able to 'cancel' changes
        cwOPTDEF.clsOptions.Instance.Copy()
        ' The language must be set before TranslateForm runs so that every langStr lookup uses it.
        cwLanguage.clsLanguage.CurrentLanguage = cwOPTDEF.clsOptions.Instance.CurrentLanguage
        CADSystemName = cwOPTDEF.clsOptions.Instance.CADSystemName

        If DatabaseTabOnly = False Then
            Me.pnlSQLInstructions.Visible = False
            ' hide panel until need to show it
            AppName = cwOPTDEF.clsOptions.Instance.AppName
            ShortAppName = cwOPTDEF.clsOptions.Instance.ShortAppName

            Select Case cwOPTDEF.clsOptions.Instance.AppType
                Case cwOPTDEF.clsOptions.eAppType.IDF
                    btnIDFExport.Visible = False
                    btnSolidWorks.Visible = False
                    btnSWExport.Visible = False
                    btnModels.Visible = False

                    btnResources.Visible = False

                    btnCompare.Visible = False
                    btnPADSExport.Visible = False
                    btnPDM.Visible = False
                    btnProStep.Visible = False
                    'hide the colour bit
                    gpModel.Visible = False
                    gpColour.Visible = False
                    ' A width of 0 hides columns 1 and 3. The IDF and ifx cases set the same
                    ' widths and height, so a layout change has to be made in both.
                    Me.lvColours.Columns.Item(0).Width = 210
                    Me.lvColours.Columns.Item(1).Width = 0
                    Me.lvColours.Columns.Item(3).Width = 0
                    Me.lvColours.Columns.Item(2).Width = 180
                    Me.lvColours.Height = 340
                    'hide the warnings
                    btnWarnings.Visible = False
                    btnLibrary.Visible = False
                    btnDatabase.Visible = False
                    Me.TabControl.SelectedTabIndex = 0 ' General || Component Evaluation Tab
                Case cwOPTDEF.clsOptions.eAppType.ifx
                    btnSolidWorks.Visible = False
                    btnSWExport.Visible = False
                    btnModels.Visible = False

                    btnResources.Visible = False

                    btnPDM.Visible = False
                    btnProStep.Visible = False
                    gpHoleExport.Visible = False
                    'hide the colour bit
                    gpModel.Visible = False
                    gpColour.Visible = False
                    Me.lvColours.Columns.Item(0).Width = 210
                    Me.lvColours.Columns.Item(1).Width = 0
                    Me.lvColours.Columns.Item(3).Width = 0
                    Me.lvColours.Columns.Item(2).Width = 180
                    Me.lvColours.Height = 340
                    'hide the warnings
                    btnWarnings.Visible = False
                    btnLibrary.Visible = False
                    btnDatabase.Visible = False
                    Me.TabControl.SelectedTabIndex = 0 ' General || Component Evaluation Tab
                Case cwOPTDEF.clsOptions.eAppType.ECAD
                    Me.TabControl.SelectedTabIndex = 0 ' General || Component Evaluation Tab
                Case cwOPTDEF.clsOptions.eAppType.SOLIDWORKSFX
                    'hide the idf stuff
                    gpHoleExport.Visible = False
                    btnSolidWorks.Visible = False
                    btnResources.Visible = True

                    btnCompare.Visible = False
                    btnProStep.Visible = False
                    lblEULA.Visible = False
                    Me.TabControl.SelectedTabIndex = 0 ' General || Component Evaluation Tab
                Case cwOPTDEF.clsOptions.eAppType.PADSFX
                    btnPDM.Visible = False
                    Me.TabControl.SelectedTabIndex = 0
                ' No SelectedTabIndex is set here, so the tab control stays on its designer
                ' default.
                Case cwOPTDEF.clsOptions.eAppType.PROSTEPFX
                    'nothing to hide
            End Select
        Else
            'change tabs to show only db tab with sql instructions
            AppName = cwLanguage.clsLanguage.langStr(368) ' set database application name
            ShortAppName = AppName
            'hide everything else
            btnGeneral.Visible = False
            btnIDFImport.Visible = False
            btnPADSImport.Visible = False
            btnPADSExport.Visible = False
            btnPDM.Visible = False
            btnIDFExport.Visible = False
            btnSolidWorks.Visible = False
            btnSWExport.Visible = False
            btnModels.Visible = False
            btnWarnings.Visible = False
            btnLibrary.Visible = False
            btnFeatures.Visible = False
            btnResetAll.Visible = False
            btnResources.Visible = False
            btnCompare.Visible = False
            btnProStep.Visible = False
            btnThermal.Visible = False
            Me.pnlSQLInstructions.Visible = True
            ' This relies on index 9 being the database page. Reordering tabs in the designer
            ' would open the wrong page.
            TabControl.SelectedTabIndex = 9
        End If

        'translate the form before its shown
        TranslateForm()
        ' LocalizeString is a shared DotNetBar event, so each new dialog adds another handler to
        ' it.
        AddHandler DevComponents.DotNetBar.LocalizationKeys.LocalizeString, AddressOf Me.LocalizeString

        ' need to see if any items on left bar need wider panel
        Dim TextWidth As Integer = TextRenderer.MeasureText(btnSolidWorks.Text, Me.Font).Width
        PanelLeft.Width = 61 + TextWidth
        ' also need to make sure form is wide enough not to clip right hand columns
        If My.Settings.frmWidth > 667 Then
            Me.Width = My.Settings.frmWidth
        Else
            Me.Width = 575 + TextWidth
        End If

        ' when we create options instance we read the registry and write the administrator boolean back to it
        ' so if we make a new instance we'll get whether the user is an administrator or not
        ' so if not an administrator then grey out all the controls
        If cwOPTDEF.clsOptions.Instance.IsAdminUser = False Then
            EnableControls(False)
        End If
        ' This layout change runs after the admin check and before LoadFormData, so it applies to
        ' admins and non-admins alike.
        If cwOPTDEF.clsOptions.Instance.IsSwXDotWorks = True Then
            ShowHideControls()
        End If

        LoadFormData()

    End Sub

    ''' <summary>
    ''' Hides the component, board, outline and assembly-model folder rows, the prompt group and the
    ''' verify option, then moves the remaining controls up into the freed space.
    ''' </summary>
    Private Sub ShowHideControls()
        btnPDM.Visible = False

        Me.lblComponents.Visible = False
        Me.txtComponentPath.Visible = False
        Me.btnOpenComponents.Visible = False

        Me.lblBoards.Visible = False
        Me.txtBoardPath.Visible = False
        Me.btnOpenBoardPart.Visible = False

        Me.lblOutlines.Visible = False
        Me.txtOutlinesPath.Visible = False
        Me.btnOpenOutlines.Visible = False

        Me.lblAssymodels.Visible = False
        Me.txtAssymodels.Visible = False
        Me.btnOpenAssyModels.Visible = False

        ' Decals and filters take over the slots of the hidden components and boards rows. Hidden
        ' controls keep their designer locations, so those rows must not be moved before this
        ' point.
        lblDecals.Location = lblComponents.Location
        txtDecalsPath.Location = txtComponentPath.Location
        btnOpenDecals.Location = btnOpenComponents.Location

        lblFilters.Location = lblBoards.Location
        txtFiltersFolderPath.Location = txtBoardPath.Location
        btnBrowseFiltersFolder.Location = btnOpenBoardPart.Location

        ' The fixed size fits only the two folder rows left visible.
        gbFolders.Size = New Size(531, 175)

        gbPrompt.Visible = False
        ' The progress group's position is captured before it moves into the prompt group's place.
        ' chkPromptOnError then takes the progress group's old position, so swapping these steps
        ' would put the checkbox on top of the group.
        Dim newPoint As Point = gpProgressOptions.Location
        gpProgressOptions.Location = gbPrompt.Location
        chkPromptOnError.Location = newPoint

        ' The option is cleared before it is hidden so that no unseen verification stays switched
        ' on.
        chkVerifyComponents.Checked = False
        chkVerifyComponents.Visible = False

        ' Fixed coordinates with about 22 px between the radio buttons. They must match the
        ' shortened layout above.
        lblLibOverwrite.Location = New Point(11, 150) ' Originally at 130
        rdAlwaysOverwrite.Location = New Point(20, 171) ' Originally at 151
        rdNeverOverwrite.Location = New Point(20, 193)
        rdPromptOverwrite.Location = New Point(20, 216)
    End Sub

    ''' <summary>
    ''' Builds a suffix with a leading space, meant to be appended to a name. It is taken from the
    ''' file version of the assembly returned by GetCallingAssembly.
    ''' </summary>
    Private Function GetSWMinorVersion() As String
        ' This default is returned when the minor part is above 5, since no branch below matches.
        Dim SWMinorVersion As String = " Beta 1"
        Dim fv As System.Diagnostics.FileVersionInfo = _
          System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetCallingAssembly().Location)
        ' Minor part 0 with a private part below 5000 is treated as pre-release, labelled in steps
        ' of 1000. For example, 2500 gives " Beta 2" and 4200 gives " Pre Release 1".
        If fv.FileMinorPart = 0 And fv.FilePrivatePart < 5000 Then
            If fv.FilePrivatePart >= 0 And fv.FilePrivatePart < 1000 Then
                SWMinorVersion = " Alpha 1"
            ElseIf fv.FilePrivatePart >= 1000 And fv.FilePrivatePart < 2000 Then
                SWMinorVersion = " Beta 1"
            ElseIf fv.FilePrivatePart >= 2000 And fv.FilePrivatePart < 3000 Then
                SWMinorVersion = " Beta 2"
            ElseIf fv.FilePrivatePart >= 3000 And fv.FilePrivatePart < 4000 Then
                SWMinorVersion = " Beta 3"
            ElseIf fv.FilePrivatePart >= 4000 And fv.FilePrivatePart < 5000 Then
                SWMinorVersion = " Pre Release 1"
            End If
        ElseIf fv.FileMinorPart = 0 Then
            SWMinorVersion = " Service Pack 0"
        ElseIf fv.FileMinorPart = 1 Then
            SWMinorVersion = " Service Pack 1"
        ElseIf fv.FileMinorPart = 2 Then
            SWMinorVersion = " Service Pack 2"
        ElseIf fv.FileMinorPart = 3 Then
            SWMinorVersion = " Service Pack 3"
        ElseIf fv.FileMinorPart = 4 Then
            SWMinorVersion = " Service Pack 4"
        ElseIf fv.FileMinorPart = 5 Then
            SWMinorVersion = " Service Pack 5"
        End If
        Return SWMinorVersion

    End Function

#End Region

    Private CurrentFeatureID As Integer = 0 'feature which are are currently viewing or is about to be viewed
    ''' <summary>
    ''' Strings and images are read from the cwOptions.Resource1 resources embedded in this
    ''' assembly.
    ''' </summary>
    Private rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("cwOptions.Resource1", System.Reflection.Assembly.GetExecutingAssembly())
    Private HelpID As Integer = 810 ' just a new help topic
    Private ShowColourMsg As Boolean = True
    Private UseNewIcons As Boolean = True
End Class
