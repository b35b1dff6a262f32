Option Explicit On

Imports System.Drawing
Imports cwCustomControls
Imports cwDatabase
Imports cwLanguage
Imports cwLanguage.clsLanguage
Imports cwOPTDEF
Imports swCADFunc
Imports VB = Microsoft.VisualBasic
Imports System.IO

''' <summary>
''' All the classes, forms, properties and methods that handle the user's options (i.e. preferences)
''' </summary>
''' <remarks></remarks>
Partial Public Class frmOptions
   Inherits DevComponents.DotNetBar.Office2007Form

#Region "Load Pages Data"

   ''' <summary>
   ''' Load all data elements within the Models tab of the options dialog box to the data variables
   ''' </summary>
   ''' <remarks>
   ''' The Models tab contains: orientation of the board bottom, part naming methods, model tree prefix,order & delimiter, and user invalid characters.
   ''' </remarks>
   Private Sub LoadModelsData()
      Dim sPrimaryNames(1) As String
      Dim sSortOrders(2) As String
      Dim sDelimiters(3) As String
      Dim sSecondaryNames(3) As String
      Dim MatchItem As String
      Dim i As Integer


      ' Any exception ends loading of this tab silently. Controls not yet set keep whatever they
      ' held.
      Try
         ' Lists are cleared before refilling so that loading the tab again does not duplicate
         ' entries.
         cboPrimaryName.Items.Clear()
         cboTreeSortOrder.Items.Clear()
         cboNameDelimiter.Items.Clear()
         cboSecondaryName.Items.Clear()
         cboOrientation.Items.Clear()


         ' The order of entries in these arrays is the stored option value, because SaveModelsData
         ' writes the selected position. Reordering entries changes what existing settings mean.
         sPrimaryNames(0) = langStr(383) : sPrimaryNames(1) = langStr(382)
         sSortOrders(0) = langStr(1654) : sSortOrders(1) = langStr(954) : sSortOrders(2) = langStr(955)
         ' The first two delimiters are literal characters and are not translated. Positions 2 and
         ' 3 come from the language table.
         sDelimiters(0) = "_" : sDelimiters(1) = "-" : sDelimiters(2) = langStr(1007) : sDelimiters(3) = langStr(1008)
         sSecondaryNames(0) = langStr(389) : sSecondaryNames(1) = langStr(390) : sSecondaryNames(2) = langStr(383) : sSecondaryNames(3) = langStr(382)


         cboOrientation.Items.AddRange(New String() {langStr(334), langStr(335), langStr(336)})
         ' The stored orientation is the list position plus one (1, 2, 3). Any other stored value,
         ' 1 included, selects the first entry.
         Select Case clsOptions.Instance.Orientation
            Case 2
               cboOrientation.SelectedIndex = 1
            Case 3
               cboOrientation.SelectedIndex = 2
            Case Else
               cboOrientation.SelectedIndex = 0
         End Select

         '===========================================================================================

         cboPrimaryName.Items.AddRange(sPrimaryNames)
         cboTreeSortOrder.Items.AddRange(sSortOrders)
         cboNameDelimiter.Items.AddRange(sDelimiters)
         cboSecondaryName.Items.AddRange(sSecondaryNames)

         If cboSecondaryName.SelectedIndex = 0 Then
            DisplaySecondaryName(False)
         Else
            DisplaySecondaryName(True)
         End If

         txtUserInvalidChars.Text = clsOptions.Instance.UserInvalidChars

         Select Case clsOptions.Instance.PrimaryName
            Case 1
               cboPrimaryName.SelectedIndex = 1
            Case Else
               cboPrimaryName.SelectedIndex = 0
         End Select

         Select Case clsOptions.Instance.TreeSortOrder
            Case 1
               cboTreeSortOrder.SelectedIndex = 1
            Case 2
               cboTreeSortOrder.SelectedIndex = 2
            Case Else
               cboTreeSortOrder.SelectedIndex = 0
         End Select

         Select Case clsOptions.Instance.NameDelimiter
            Case 1
               cboNameDelimiter.SelectedIndex = 1
            Case 2
               cboNameDelimiter.SelectedIndex = 2
            Case 3
               cboNameDelimiter.SelectedIndex = 3
            Case Else
               cboNameDelimiter.SelectedIndex = 0
         End Select

         Select Case clsOptions.Instance.SecondaryName
            Case 1
               cboSecondaryName.SelectedIndex = 1
            Case 2
               cboSecondaryName.SelectedIndex = 2
            Case 3
               cboSecondaryName.SelectedIndex = 3
            Case Else
               cboSecondaryName.SelectedIndex = 0
         End Select


         'fill the folder schemes combobox
         cboFolderScheme.Items.Clear()
         ' When nSchemes is zero the list stays empty, and the text below is still set.
         For i = 0 To clsLocalOptions.Instance.nSchemes - 1
            MatchItem = clsLocalOptions.Instance.Schemes(i).Name
            ' The built-in scheme is stored under the untranslated name "Default" and shown under
            ' its translated label. The selection below must use the same mapping, or the saved
            ' scheme is not found in the list.
            If MatchItem = "Default" Then MatchItem = langStr(1006)
            cboFolderScheme.Items.Add(MatchItem)
         Next

         ' select item
         If clsLocalOptions.Instance.CurrentSchemeName = "Default" Then
            cboFolderScheme.Text = langStr(1006)
         Else
            cboFolderScheme.Text = clsLocalOptions.Instance.CurrentSchemeName
         End If

         ' The database file path applies only to Access, so its box and browse button are
         ' disabled while SQL Server is in use.
         txtDatabasePath.Enabled = Not clsOptions.Instance.UseSQLServer
         btnOpenDatabase.Enabled = Not clsOptions.Instance.UseSQLServer

      Catch
      End Try
   End Sub

   ''' <summary>
   ''' Load all data elements within the Features tab of the options dialog box to the data variables
   ''' </summary>
   ''' <remarks>
   ''' The Features tab contains: component colour.
   ''' </remarks>
   Private Sub LoadFeaturesData()
      Try
         'Ensure that the correct colour names have been loaded
         InitColourList()

         ' Only 1 (by name) and 2 (by number) check a button. Any other value leaves both as they
         ' were, and SaveFeaturesData then stores 2 unless "by name" is checked.
         Select Case clsOptions.Instance.ColourPartBy
            Case 1
               rdColourByName.Checked = True
            Case 2
               rdColourByNumber.Checked = True
         End Select

      Catch
      End Try

   End Sub

   ''' <summary>
   ''' Load all data elements within the Warnings tab of the options dialog box to the data variables
   ''' </summary>
   ''' <remarks>
   ''' The Warnings tab contains: warning sizes/thresholds, warnings displayed before saving, silhouette edges.
   ''' </remarks>
   Private Sub LoadWarningsData()
      Try
         txtComponentWarning.Text = clsOptions.Instance.NewComponentWarning
         txtHoleWarning.Text = clsOptions.Instance.HoleWarning
         txtOutlineWarning.Text = clsOptions.Instance.OutlineWarning
         txtTraceWarning.Text = clsOptions.Instance.TraceWarning
         txtPadWarning.Text = clsOptions.Instance.PadWarning
         txtAreaWarning.Text = clsOptions.Instance.AreaWarning
         txtNoteWarning.Text = clsOptions.Instance.NoteWarning

         chkBoardSave.Checked = clsOptions.Instance.PromptBoardSave
         chkComponentSave.Checked = clsOptions.Instance.PromptComponentSave

         ' 1 uses edges, 2 ignores them, and anything else prompts. SaveWarningsData writes the
         ' prompt choice back as 0.
         Select Case clsOptions.Instance.SilhouetteEdges
            Case 1
               rbUseEdges.Checked = True
            Case 2
               rbIgnore.Checked = True
            Case Else
               rbPrompt.Checked = True
         End Select

         ' Only 1 means warnings only. Every other value shows all messages and is saved back as
         ' 0.
         Select Case clsOptions.Instance.ShowProgressMessages
            Case 1
               rbShowWarnings.Checked = True
            Case Else
               rbShowAll.Checked = True
         End Select

         chkPromptOnError.Checked = clsOptions.Instance.ShowErrorPrompt

      Catch
      End Try
   End Sub

   ''' <summary>
   ''' Load all data elements within the Compare tab of the options dialog box to the data variables
   ''' </summary>
   ''' <remarks>
   ''' The Compare tab contains: which parts to ignore in the comparison, either filtered out component or suppressed component in Solidworks
   ''' </remarks>
   Private Sub LoadCompareData()
      Try
         If clsOptions.Instance.IgnoreFilteredCpts = True Then
            rdExcluded.Checked = True
         Else
            rdIncluded.Checked = True
         End If

      Catch
      End Try
   End Sub

   ''' <summary>
   ''' Load all data elements within the Library tab of the options dialog box to the data variables
   ''' </summary>
   ''' <remarks>
   ''' The Library tab contains: how to match part names with components in the library, the default setting when a duplicate is found when you export part from CircuitWorks,
   ''' library field delimiter, and whether to add footprints to every IDF/PADS export.
   ''' </remarks>
   Private Sub LoadLibraryData()
      ' string array for library controls
      Dim MatchName(5) As String

      Try
         '--------------------------------------------------------------------------------
         '  Library Controls
         '--------------------------------------------------------------------------------
         MatchName(0) = langStr(391)
         MatchName(1) = langStr(392)
         MatchName(2) = langStr(393)
         MatchName(3) = langStr(394)
         MatchName(4) = langStr(1716)
         MatchName(5) = langStr(1717)

         cboMatchLibrary.Items.Clear()
         cboMatchLibrary.Items.AddRange(MatchName)

         ' set to default settings
         cboMatchLibrary.SelectedIndex = clsOptions.Instance.MatchNameBy
         txtLibDelimiter.Text = clsOptions.Instance.FieldDelimiter
         chkDBIntegrity.Checked = clsOptions.Instance.ComponentLibrayIntegrity
         chkShowOffsets.Checked = clsOptions.Instance.ShowLibraryOffsets
         chkAddOnExport.Checked = clsOptions.Instance.AddOnExport
         chkVerifyComponents.Checked = clsOptions.Instance.VerifyComponentsInVault

         ' 2 always overwrites, 1 never overwrites, and anything else prompts. The prompt choice
         ' is saved back as 0.
         If clsOptions.Instance.Overwrite2DCpts = 2 Then
            rdAlwaysOverwrite.Checked = True
         ElseIf clsOptions.Instance.Overwrite2DCpts = 1 Then
            rdNeverOverwrite.Checked = True
         Else
            rdPromptOverwrite.Checked = True
         End If

      Catch
      End Try
   End Sub

   ''' <summary>
   ''' Load all data elements within the Enterprise PDM tab of the options dialog box to the data variables
   ''' </summary>
   ''' <remarks>
   ''' The Enterprise PDM tab contains: toggle to enable Enterprise PDM integration and the vault view name.
   ''' </remarks>
   Private Sub LoadPDMData()
      Try
         chkUseEnterprise.Checked = clsOptions.Instance.UseEnterprisePDM
         txtEnterpriseVault.Text = clsOptions.Instance.ENTVaultViewName
         ' The vault name is editable only while integration is on. This sets its initial state to
         ' match the loaded check box.
         lblEnterpriseVault.Enabled = chkUseEnterprise.Checked
         txtEnterpriseVault.Enabled = chkUseEnterprise.Checked
      Catch
      End Try
   End Sub

   ''' <summary>
   ''' Load all data elements within the Database tab of the options dialog box to the data variables
   ''' </summary>
   ''' <remarks>
   ''' The Database tab contains: the version of SQL being used (SQL Server or Access), the username and password for SQL and toggle for Windows Authentication.
   ''' </remarks>
   Private Sub LoadDatabaseTabData()
      Try
         ' Both radio buttons are set from the one flag, so exactly one is checked whatever their
         ' previous state.
         rdUseSQLServer.Checked = clsOptions.Instance.UseSQLServer
         rdUseAccess.Checked = Not clsOptions.Instance.UseSQLServer

         txtSQLUserName.Text = clsOptions.Instance.SQLUser
         txtSQLPW.Text = clsOptions.Instance.SQLPassword
         txtSQLServerName.Text = clsOptions.Instance.SQLServerName
         chkSQLWinAuth.Checked = clsOptions.Instance.UseWindowsAuthentication

      Catch

      End Try

   End Sub

#End Region

#Region "Save Pages Data"

   ''' <summary>
   ''' Save all options from the General tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SaveGeneralData()
      ' Display units
      Select Case cboUnits.SelectedIndex
         Case 1
            clsOptions.Instance.DisplayUnits = 1
         Case 2
            clsOptions.Instance.DisplayUnits = 2
         Case Else
            clsOptions.Instance.DisplayUnits = 0
      End Select
      ' Display color scheme in SolidWorks
      Select Case cboColourScheme.SelectedIndex
         Case 1
            clsLocalOptions.Instance.ColorScheme = 1
         Case 2
            clsLocalOptions.Instance.ColorScheme = 2
         Case Else
            clsLocalOptions.Instance.ColorScheme = 0
      End Select

      ' Apply filters
      clsLocalOptions.Instance.ApplyFilters = chkApplyFilters.Checked
      ' Filters file
      clsLocalOptions.Instance.FiltersFile = txtFiltersFileLocation.Text
      'Open file in CircuitWorks-lite
      clsLocalOptions.Instance.OpenFileInCWlite = OpenFile_CW_lite.Checked

      ' Tree sort order
      Select Case cboTreeSortOrder.SelectedIndex
         Case 1
            clsLocalOptions.Instance.TreeSortOrder = 1
         Case 2
            clsLocalOptions.Instance.TreeSortOrder = 2
         Case Else
            clsLocalOptions.Instance.TreeSortOrder = 0
      End Select
      ' Display primary name
      clsLocalOptions.Instance.TreeDisplayPrimary = cboPrimary.SelectedIndex
      ' Sort order
      clsLocalOptions.Instance.TreeSortOrder = cboTreeSortOrder.SelectedIndex
      ' Delimeter type
      clsLocalOptions.Instance.TreeDisplayDelimiter = cboDelimiter.SelectedIndex
      ' Display secondary name
      clsLocalOptions.Instance.TreeDisplaySecondary = cboSecondary.SelectedIndex
      ' Zoom & rotation with mouse wheel
      clsLocalOptions.Instance.ReverseMouseWheelZoom = chkZoomRotation.Checked
      ' SolidWorks moving holes
      clsOptions.Instance.MoveComponents = chkMoveHoles.Checked
   End Sub

   ''' <summary>
   ''' Save all options from the IDF Import tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SaveIDFImportData()
      Dim i As Int32
      Dim objElement As Object
      Dim sTemp As String = ""

      clsOptions.Instance.SwapName = chkSwapName.Checked

      If rdNameOnly.Checked = True Then
         clsOptions.Instance.LinkIDFFilesByNameOnly = True
      Else
         clsOptions.Instance.LinkIDFFilesByNameOnly = False
      End If

      If rbASCIIIDF.Checked Then
         ' ASCII and JIS are chosen explicitly. When neither is checked, the encoding falls back
         ' to Chinese GB.
         clsOptions.Instance.IDFEncoding = IDFEncoding.ASCII
      ElseIf rbJISIDF.Checked Then
         clsOptions.Instance.IDFEncoding = IDFEncoding.JIS
      Else
         clsOptions.Instance.IDFEncoding = IDFEncoding.ChineseGB
      End If

      Try
         ' Save the silhouette items that are checked
         For i = 0 To clbSystems.Items.Count - 1
            objElement = clbSystems.Items(i)
            ' Each item adds "|text,state", with the CheckState written as its number (0
            ' unchecked, 1 checked, 2 indeterminate).
            sTemp = sTemp & "|" & objElement.ToString & "," & clbSystems.GetItemCheckState(i)
         Next
         ' Mid from position 2 drops the leading "|". Items "A" checked and "B" unchecked give
         ' "A,1|B,0", and an empty list gives an empty string.
         clsOptions.Instance.SourceSystems = Mid(sTemp, 2)
      Catch

      End Try
   End Sub

   ''' <summary>
   ''' Save all options from the IDF Export tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SaveIDFExportData()
      Select Case cboExportUnits.SelectedIndex
         Case 1
            clsOptions.Instance.ExportUnits = 1
         Case 2
            clsOptions.Instance.ExportUnits = 2
         Case Else
            clsOptions.Instance.ExportUnits = 0
      End Select

      clsOptions.Instance.LinearPrecision = cboExportPrec.SelectedIndex
      clsOptions.Instance.ExportDelimiter = cboExportDelimiter.SelectedIndex
      clsOptions.Instance.BlankFilename = cboExportBlankFilename.SelectedIndex
      clsOptions.Instance.DefaultHoleOwner = cboHoleOwner.SelectedIndex
      clsOptions.Instance.DefaultHoleType = cboHoleType.SelectedIndex
   End Sub

   ''' <summary>
   ''' Save all options from the PADS Import tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SavePADSImportData()
      ' Same fallback as the IDF encoding: with neither ASCII nor JIS checked, 2 is saved.
      If rbASCII.Checked Then
         clsOptions.Instance.PADSEncoding = 0
      ElseIf rbJIS.Checked Then
         clsOptions.Instance.PADSEncoding = 1
      Else
         clsOptions.Instance.PADSEncoding = 2
      End If

      clsOptions.Instance.PADSMountingHolePrefix = txtPADSHolePrefix.Text
      clsOptions.Instance.PADSSwapName = chkSwapPADS.Checked
      clsOptions.Instance.ShowMultipleLayerVias = chkViaMultipleLayer.Checked
      clsOptions.Instance.IgnoreDecal = chkIgnoreDecal.Checked

   End Sub

   ''' <summary>
   ''' Save all options from the PADS Export tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SavePADSExportData()
      Select Case cboPADSUnits.SelectedIndex
         Case 2
            clsOptions.Instance.PADSExportUnits = 2
         Case 3
            clsOptions.Instance.PADSExportUnits = 3
         Case 1
            ' The stored unit code does not follow the list position. Index 1 saves 0, index 0 or
            ' no selection saves 1, and indices 2 and 3 save themselves.
            clsOptions.Instance.PADSExportUnits = 0
         Case Else
            clsOptions.Instance.PADSExportUnits = 1
      End Select
      clsOptions.Instance.PADSSwapNameExport = chkSwapPADSExport.Checked

   End Sub

   ''' <summary>
   ''' Save all options from the EDMD Export tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SaveEDMDData()
      'Save options 
      clsOptions.Instance.UseEDMD = chkUseEDMD.Checked
      'Save export units
      Select Case cboEDMDUnits.SelectedIndex
         Case 1
            ' As with the PADS units, index 1 saves 0 and index 0 or no selection saves 1. Only
            ' index 2 keeps its own value.
            clsOptions.Instance.EDMDExportUnits = 0
         Case 2
            clsOptions.Instance.EDMDExportUnits = 2
         Case Else
            clsOptions.Instance.EDMDExportUnits = 1
      End Select

      'Save EDMD Delimiter
      Select Case cboEDMDDelimiter.SelectedIndex
         Case 0
            ' Position 0 saves 0. Every other position, including no selection, saves 1.
            clsOptions.Instance.EDMDDelimiter = 0
         Case Else
            clsOptions.Instance.EDMDDelimiter = 1
      End Select

      'Save ProStep Ver 
      Select Case cboProStepVersion.SelectedIndex
         Case 0
            clsOptions.Instance.EDMDExportVersion = 0
         Case 1
            clsOptions.Instance.EDMDExportVersion = 1
         Case 2
            clsOptions.Instance.EDMDExportVersion = 2
         Case Else
            clsOptions.Instance.EDMDExportVersion = 2 'If user manually opens options file and settings it an unexpected value, then set it to ProStep File Format "P19 File Format"
      End Select

      'Open model data 
      clsOptions.Instance.EDMDOpenFiles = chkOpenProStepAutomatically.Checked

      'Auto sync when creating a board 
      clsOptions.Instance.EDMDAutoSync = chkSync.Checked

      'Save EDMD communication type 
      If Not chkEmailBased.Checked Then
         ' 1 means email-based exchange. Any other state of the check box saves 0.
         clsOptions.Instance.EDMDCommunication = 0
      Else
         clsOptions.Instance.EDMDCommunication = 1
      End If

      'Save shared folder 
      clsOptions.Instance.EDMDSharedFolder = txtSharedfolder.Tag.ToString()

      'Create Path if it doesn't exists
      Try
         ' The path is stored before this attempt, so it is kept even if the folder cannot be
         ' created.
         If Not Directory.Exists(txtSharedfolder.Tag.ToString()) Then Directory.CreateDirectory(txtSharedfolder.Tag.ToString())
      Catch
         'We'll probably don't have permission or invalid path which is handled elsewhere
      End Try

      'Save file format 
      If rbIDX.Checked Then
         clsOptions.Instance.EDMDFileFormat = 0
      Else
         clsOptions.Instance.EDMDFileFormat = 1
      End If

      'Save change files
      If rbCreateNew.Checked Then
         clsOptions.Instance.EDMDChangeFiles = 0
      Else
         clsOptions.Instance.EDMDChangeFiles = 1
      End If
      'Save receiver email 
      clsOptions.Instance.EDMDReceiverEmail = txtReceiverEmail.Text

      'Save Animate, Rotate 
      clsOptions.Instance.EDMDAnimate = chkAnimate.Checked
      clsOptions.Instance.EDMDRotate = chkEDMDRotation.Checked

      'Save Set Accept Change in SolidWorks to True
      clsOptions.Instance.EDMDCheckChangeInSW = chkChangeInSW.Checked

   End Sub

   ''' <summary>
   ''' Save all options from the SolidWorks Import tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SaveSolidWorksData()

      ' Save indicator for live part preview when defining model outline
      clsLocalOptions.Instance.ShowCreation = chkShowCreation.Checked

      clsOptions.Instance.ConstrainGeometry = chkConstrainGeometry.Checked
      clsOptions.Instance.FixComponents = chkFixComponents.Checked

      ' set configuration to part instead of suffix
      clsOptions.Instance.SetConfigurationToPart = chkSetConfigurationToPart.Checked

      ' always add CWX
      clsOptions.Instance.AddCWXtoComponent = chkAddCWX.Checked

      ' add additional properties
      clsOptions.Instance.AddComponentProperties = chkSaveProperties.Checked
      clsOptions.Instance.PropPackageName = txtPropPackageName.Text
      clsOptions.Instance.PropPartNumber = txtPropPartNumber.Text
      clsOptions.Instance.PropCompHeight = txtPropCptHeight.Text

      ' use templates
      clsOptions.Instance.UseTemplates = chkUseTemplates.Checked

      ' options for native SolidWorks design
      clsOptions.Instance.PartTemplatePath = txtPartTemplate.Text
      clsOptions.Instance.AssemblyTemplatePath = txtAssemblyTemplate.Text
      ' feature tree name
      Select Case cboTreeDisplay.SelectedIndex
         Case 1
            clsOptions.Instance.FeatureTreeName = 1
         Case 2
            clsOptions.Instance.FeatureTreeName = 2
         Case 3
            clsOptions.Instance.FeatureTreeName = 3
         Case Else
            clsOptions.Instance.FeatureTreeName = 0
      End Select
      'create keepouts as features
      If cboKeepouts.SelectedIndex = 1 Then
         clsOptions.Instance.KeepoutsAsFeatures = True
      Else
         clsOptions.Instance.KeepoutsAsFeatures = False
      End If

      ' if components have a height of zero, use component maximum height instead
      Select Case cboZeroHeight.SelectedIndex
         ' Only position 0 saves False. No selection (-1) counts as True.
         Case 0
            clsOptions.Instance.ZeroHeightComponents = False
         Case Else
            clsOptions.Instance.ZeroHeightComponents = True
      End Select

      ' model copper features as extrudes instead of cuts
      clsOptions.Instance.ModelCopperFeaturesAs = cboExtrudes.SelectedIndex

      ' Create only top and bottom
      clsOptions.Instance.PADSOnlyTopAndBottomLayers = rdoTopBottom.Checked

      ' Create teardrops
      clsOptions.Instance.PADSCreateTeardrops = chkCreateTeardrops.Checked

      ' Create via holes
      clsOptions.Instance.PADSCreateViaHoles = chkViaHoles.Checked

   End Sub

   ''' <summary>
   ''' Save all options from the SolidWorks Export tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SaveSolidWorksExportData()

      ' Save preference for prompting which face of the PCB to use as the board bottom
      If rbDontPrompt.Checked Then
         ' Only the "don't prompt" button saves 0. Any other state saves 1, so with neither button
         ' checked the user is prompted.
         clsOptions.Instance.SelectBoardFace = 0
      Else
         clsOptions.Instance.SelectBoardFace = 1
      End If

      ' Save preference for showing warning message when there is an invalid character in feature name
      clsOptions.Instance.FeatureNamesWarning = chkFeatureNameWarn.Checked

      ' Save global user coordinate system name
      clsOptions.Instance.UCSName = txtUCSName.Text

      clsOptions.Instance.UseConfigNames = chkUseConfigNames.Checked

      clsOptions.Instance.IgnoreBelowBoardSurface = chkIgnoreBelowBoard.Checked

      clsOptions.Instance.IgnoreWithoutRefDes = chkIgnoreWithoutRefDes.Checked

   End Sub

   ''' <summary>
   ''' Save all options from the Models tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SaveModelsData()

      Select Case cboPrimaryName.SelectedIndex
         Case 1
            clsOptions.Instance.PrimaryName = 1
         Case Else
            clsOptions.Instance.PrimaryName = 0
      End Select

      Select Case cboTreeSortOrder.SelectedIndex
         Case 1
            clsOptions.Instance.TreeSortOrder = 1
         Case 2
            clsOptions.Instance.TreeSortOrder = 2
         Case Else
            clsOptions.Instance.TreeSortOrder = 0
      End Select

      Select Case cboNameDelimiter.SelectedIndex
         Case 1
            clsOptions.Instance.NameDelimiter = 1
         Case 2
            clsOptions.Instance.NameDelimiter = 2
         Case 3
            clsOptions.Instance.NameDelimiter = 3
         Case Else
            clsOptions.Instance.NameDelimiter = 0
      End Select

      Select Case cboSecondaryName.SelectedIndex
         Case 1
            clsOptions.Instance.SecondaryName = 1
         Case 2
            clsOptions.Instance.SecondaryName = 2
         Case 3
            clsOptions.Instance.SecondaryName = 3
         Case Else
            clsOptions.Instance.SecondaryName = 0
      End Select


      clsOptions.Instance.UserInvalidChars = txtUserInvalidChars.Text

      ' Saves the position plus one, so index 2 stores 3. Indices 3 to 5 map to 4 to 6, but
      ' LoadModelsData shows any stored value above 3 as the first entry.
      Select Case cboOrientation.SelectedIndex
         Case 1
            clsOptions.Instance.Orientation = 2
         Case 2
            clsOptions.Instance.Orientation = 3
         Case 3
            clsOptions.Instance.Orientation = 4
         Case 4
            clsOptions.Instance.Orientation = 5
         Case 5
            clsOptions.Instance.Orientation = 6
         Case Else
            clsOptions.Instance.Orientation = 1

      End Select
   End Sub

   ''' <summary>
   ''' Save all options from the Features tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SaveFeaturesData()

      ' Only "by name" saves 1. Any other state, including neither button checked, saves 2.
      If rdColourByName.Checked Then
         clsOptions.Instance.ColourPartBy = 1
      Else
         clsOptions.Instance.ColourPartBy = 2
      End If
   End Sub

   ''' <summary>
   ''' Save all options from the Warnings tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks>
   ''' The Warnings tab contains: warning sizes/thresholds, warnings displayed before saving, silhouette edges.
   ''' </remarks>
   Private Sub SaveWarningsData()

      ' Each box must hold a number. CInt throws on empty or non-numeric text and nothing here
      ' catches it, so the exception reaches the caller and the fields after the failing one are
      ' not written. CInt rounds halves to even, so "2.5" saves 2.
      clsOptions.Instance.NewComponentWarning = CInt(txtComponentWarning.Text)
      clsOptions.Instance.HoleWarning = CInt(txtHoleWarning.Text)
      clsOptions.Instance.OutlineWarning = CInt(txtOutlineWarning.Text)
      clsOptions.Instance.TraceWarning = CInt(txtTraceWarning.Text)
      clsOptions.Instance.PadWarning = CInt(txtPadWarning.Text)
      clsOptions.Instance.AreaWarning = CInt(txtAreaWarning.Text)
      clsOptions.Instance.NoteWarning = CInt(txtNoteWarning.Text)

      clsOptions.Instance.PromptBoardSave = chkBoardSave.Checked
      clsOptions.Instance.PromptComponentSave = chkComponentSave.Checked

      If rbUseEdges.Checked Then
         clsOptions.Instance.SilhouetteEdges = 1
      ElseIf rbIgnore.Checked Then
         clsOptions.Instance.SilhouetteEdges = 2
      Else
         clsOptions.Instance.SilhouetteEdges = 0
      End If

      If rbShowAll.Checked Then
         clsOptions.Instance.ShowProgressMessages = 0
      Else
         clsOptions.Instance.ShowProgressMessages = 1
      End If

      clsOptions.Instance.ShowErrorPrompt = chkPromptOnError.Checked

   End Sub

   ''' <summary>
   ''' Save all options from the Compare tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks>
   ''' The Compare tab contains: which parts to ignore in the comparison, either filtered out component or suppressed component in Solidworks
   ''' </remarks>
   Private Sub SaveCompareData()
      ' Only the "excluded" button turns the filter on. With neither button checked, filtered
      ' components are included.
      If rdExcluded.Checked = True Then
         clsOptions.Instance.IgnoreFilteredCpts = True
      Else
         clsOptions.Instance.IgnoreFilteredCpts = False
      End If
   End Sub

   ''' <summary>
   ''' Save all options from the Library tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks>
   ''' The Library tab contains: how to match part names with components in the library, the default setting when a duplicate is found when you export part from CircuitWorks,
   ''' library field delimiter, and whether to add footprints to every IDF/PADS export.
   ''' </remarks>
   Private Sub SaveLibraryData()

      ' Saved as the raw position, or -1 when nothing is selected. LoadLibraryData feeds it
      ' straight back as SelectedIndex, so the order of the MatchName entries defines what the
      ' stored number means.
      clsOptions.Instance.MatchNameBy = cboMatchLibrary.SelectedIndex
      clsOptions.Instance.ComponentLibrayIntegrity = chkDBIntegrity.Checked
      clsOptions.Instance.ShowLibraryOffsets = chkShowOffsets.Checked
      clsOptions.Instance.AddOnExport = chkAddOnExport.Checked
      clsOptions.Instance.VerifyComponentsInVault = chkVerifyComponents.Checked
      clsOptions.Instance.FieldDelimiter = txtLibDelimiter.Text
      ' 2 and 1 match the values LoadLibraryData reads back. With neither button checked, the
      ' prompt choice (0) is saved.
      If rdAlwaysOverwrite.Checked = True Then
         clsOptions.Instance.Overwrite2DCpts = 2
      ElseIf rdNeverOverwrite.Checked = True Then
         clsOptions.Instance.Overwrite2DCpts = 1
      Else
         clsOptions.Instance.Overwrite2DCpts = 0
      End If

   End Sub

   ''' <summary>
   ''' Save all options from the Enterprise PDM tab of the Options dialog box to the clsOptions class
   ''' </summary>
   ''' <remarks></remarks>
   Private Sub SavePDMData()
      clsOptions.Instance.UseEnterprisePDM = chkUseEnterprise.Checked
      clsOptions.Instance.ENTVaultViewName = txtEnterpriseVault.Text
   End Sub

#End Region

End Class
