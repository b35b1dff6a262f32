Imports cwCustomControls
Imports cwOptions.cwOPTDEF_Module
Imports cwUDTDEF.cwUDTDEF_Module
Imports cwOPTDEF
Imports cwDatabase
Imports swCADFunc
Imports cwLanguage
Imports cwLanguage.clsLanguage
Imports cwOptions.cwOptions_Module
Imports cwOptions.clsOptions_Module
Imports System.Xml
Imports System.IO
Imports DevComponents.DotNetBar
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.ComponentModel

Partial Public Class frmOptions
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Startup Form Defaults"

    ''Predefine the application name for future use

    ''Flag used delay color change warning until control finishes initialising

    ''' <summary> 
    ''' Store the Seupps database settings
    ''' </summary> 
    Private Sub SaveDatabaseTabData()

        ' User Name
        clsOptions.Instance.SQLUser = txtSQLUserName.Text

        ' Password
        clsOptions.Instance.SQLPassword = txtSQLPW.Text

        ' Use SQL Server
        clsOptions.Instance.UseSQLServer = rdUseSQLServer.Checked

        ' Windows authentication
        clsOptions.Instance.UseWindowsAuthentication = chkSQLWinAuth.Checked

        ' SQL Server name
        clsOptions.Instance.SQLServerName = txtSQLServerName.Text

        'Create DB if SQL options are filled out
        If rdUseSQLServer.Checked And txtSQLServerName.Text <> "" Then CreateSQLDatabase(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location))

    End Sub
    ''' <summary>
    ''' Stores the user-preferred Thermal values in the options object
    ''' </summary>

    Private Sub SaveThermalData()

        ' Thermal Set Board Properties Value
        clsOptions.Instance.ThermalSetBoardProperties = chkBoardProperties.Checked

        ' Thermal Set Component Properties Value
        clsOptions.Instance.ThermalSetComponentProperties = chkComponentProperties.Checked

        ' Thermal Properties Value For Board/Panel
        clsOptions.Instance.ThermalBoardProperties = CtlCustomProperties1.GetDelimitedStringFromContents(clsOptions.ThermalPropertyColumnDelimiter, clsOptions.ThermalPropertyRowDelimiter)

        ' Thermal Properties Value For Component
        clsOptions.Instance.ThermalComponentProperties = CtlCustomProperties2.GetDelimitedStringFromContents(clsOptions.ThermalPropertyColumnDelimiter, clsOptions.ThermalPropertyRowDelimiter)

    End Sub

#End Region

#Region "Tab Button Click Events"
    ''A list of buttons used to access the various tabs
    Private Sub btnGeneral_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnGeneral.Click
        ''Select the appropriate tab
        TabControl.SelectedTabIndex = 0
        ' Indexes follow the order of pages in TabControl, not the order of the buttons; 12 to 16
        ' are pages added later in the list.
        HelpID = 810
    End Sub

    Private Sub btnIDFImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnIDFImport.Click
        TabControl.SelectedTabIndex = 1
        HelpID = 815
    End Sub

    Private Sub btnIDFExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnIDFExport.Click
        TabControl.SelectedTabIndex = 2
        HelpID = 820
    End Sub

    Private Sub btnPADSImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPADSImport.Click
        TabControl.SelectedTabIndex = 3
        HelpID = 825
    End Sub

    Private Sub btnPADSExport_Click(sender As Object, e As EventArgs) Handles btnPADSExport.Click
        TabControl.SelectedTabIndex = 14
        HelpID = 826
    End Sub

    Private Sub btnProStep_Click(sender As Object, e As EventArgs) Handles btnProStep.Click
        TabControl.SelectedTabIndex = 15
        HelpID = 845
    End Sub

    Private Sub btnSolidWorks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSolidWorks.Click
        TabControl.SelectedTabIndex = 4
        HelpID = 830
    End Sub

    Private Sub btnSWExport_Click(sender As Object, e As EventArgs) Handles btnSWExport.Click
        TabControl.SelectedTabIndex = 12
        HelpID = 831
    End Sub

    Private Sub btnModels_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnModels.Click
        TabControl.SelectedTabIndex = eSupportSelected.Models
        HelpID = 835
    End Sub

    Private Sub btnFeatures_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFeatures.Click
        TabControl.SelectedTabIndex = 6
        HelpID = 850
    End Sub

    Private Sub btnWarnings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarnings.Click
        TabControl.SelectedTabIndex = 7
        HelpID = 840
    End Sub

    Private Sub btnLibrary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLibrary.Click
        TabControl.SelectedTabIndex = 8
        HelpID = 855
    End Sub

    Private Sub btnThermal_Click(sender As Object, e As EventArgs) Handles btnThermal.Click
        ' HelpID is not set here, so help keeps the topic of the page shown before.
        TabControl.SelectedTabIndex = 16
    End Sub

    Private Sub btnPDM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPDM.Click
        TabControl.SelectedTabIndex = 13
        HelpID = 856

        If chkUseEnterprise.Checked = True Then
            ' Pending window messages are processed so the selected page is drawn before
            ' CheckVaultPath runs.
            System.Windows.Forms.Application.DoEvents()

            CheckVaultPath()
        End If
    End Sub

    Private Sub btnDatabase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDatabase.Click
        TabControl.SelectedTabIndex = 9
        HelpID = 345
    End Sub

    Private Sub btnResources_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnResources.Click
        TabControl.SelectedTabIndex = 10
        HelpID = 320
    End Sub

    Private Sub btnCompare_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCompare.Click
        TabControl.SelectedTabIndex = 11
        HelpID = 349
    End Sub

#End Region

#Region "Main Form Control Buttons"

    Private Sub frmOptions_HelpButtonClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' The F1 key and the caption help button both show the topic of the current page.
        clsSWFunc.Instance.ShowCWHelp(Me, HelpID)
    End Sub

    Private Sub frmOptions_HelpRequested(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        clsSWFunc.Instance.ShowCWHelp(Me, HelpID)
    End Sub

    ''' <summary>
    ''' Update the default admin XML file with the file selected from the browse.
    ''' </summary>
    ''' <param name="BrowsedFile">The file selected by the user in the file browse dialog.</param>
    ''' <returns>True if the admin file is succesfully updated, else false.</returns>
    ''' <remarks></remarks>
    Private Function UpdateAdminXML(ByVal BrowsedFile As String) As Boolean

        Dim DefaultFile As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\CircuitWorks\ecadoptAdmin.xml"
        Dim Status As Boolean = False

        ' Check if the file selected is valid. 
        If File.Exists(BrowsedFile) = False Then Return False
        ' When the chosen file is already the default admin file, nothing is copied; it only marks
        ' this user as admin.
        If BrowsedFile = DefaultFile Then
            Status = True
            ' Update the Admin user status based on the file selected. 
            clsOptions.Instance.SetAsAdminUser(True)
        Else
            ' is there admin file.
            Status = clsSWFunc.Instance.IsBrowsedFileValid(BrowsedFile, DefaultFile, True)

            If Status = True Then
                ' The browsed file is copied over the default admin file only when an options
                ' instance exists. Without one, Status stays as validated, but the block below
                ' also does nothing.
                If clsOptions.HasInstance Then
                    Status = clsOptions.Instance.CopyAdminFileToUserLocation(BrowsedFile, DefaultFile)
                End If
            Else
                Status = False
            End If
        End If

        If Status = True Then
            If (clsOptions.HasInstance) Then
                txtAdminlocation.Text = BrowsedFile
                ToolTip1.SetToolTip(txtAdminlocation, BrowsedFile)
                ' The registry entry is the path that OK reads back when an admin user saves.
                clsSWFunc.Instance.SetRegistryKey("AdminFileName", BrowsedFile)
                ' Enable or Disable the appropriate Options page if the Admin Status Changes. 
                EnableControls(clsOptions.Instance.IsAdminUser)
                ' Controls are enabled or disabled first, so LoadFormData fills the pages in their
                ' new admin state.
                LoadFormData()
            End If
        End If
        Return Status

    End Function
    ''' <summary>
    ''' Saves and replaces the current options object with the new data from the form when the user
    ''' clicks the OK (save) button.
    ''' </summary>
    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        Dim DefaultFile As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\CircuitWorks\ecadoptAdmin.xml"
        Dim AdminFileName As String
        Dim dataUpdate As Boolean = False


        Try
            dataUpdate = UpdateObjectWithFormData()
            ' A failed check or an exception during the save steps leaves the dialog open with the
            ' user's edits still on screen.
            If dataUpdate = False Then Exit Sub
            AdminFileName = clsSWFunc.Instance.GetRegistryKey("AdminFileName")

            ' Only an admin user writes the shared admin file, at the path stored in the registry.
            ' Other users keep only their local options.
            If clsOptions.Instance.IsAdminUser Then
                clsOptions.Instance.Save(AdminFileName)
            End If

            clsOptions.Instance.Copy()
            clsLocalOptions.Instance.Save()

            clsLocalOptions.Instance.Copy()
            ' Closing raises FormClosing, which reloads both option sets from file. Every value
            ' the user changed must therefore be saved above this line; anything not written to
            ' disk is lost here.
            Me.Close()

        Catch ex As Exception
            ' After the error message the dialog closes, and the reload on close drops any unsaved
            ' edits.
            MessageBoxEx.Show(langStr(395, ex.ToString), ShortAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Stores the form data from the GUI so that it can be compared with 
    ''' the options object data to determine if reloading of data is required.  
    ''' If the data is the same, reloading is not required.
    ''' </summary>
    Private Function UpdateObjectWithFormData() As Boolean

        Try

            Dim EmailAddressPattern = "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"

            'If the user selected to create names using a secondary value
            'Check that the second combo of the name is populated
            'Otherwise warn the user that the selection is not valid
            Select Case clsOptions.Instance.MatchNameBy
                ' These three modes warn when the secondary name combo is not on eNamingSecondary,
                ' but saving still goes ahead.
                Case eMatchNameByType.eNamingSecondary
                    If cboSecondaryName.SelectedIndex <> eMatchNameBySubType.eNamingSecondary Then
                        MessageBoxEx.Show(langStr(1039), AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Case eMatchNameByType.eNamingSecondaryIfValuesExist
                    If cboSecondaryName.SelectedIndex <> eMatchNameBySubType.eNamingSecondary Then
                        MessageBoxEx.Show(langStr(1039), AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Case eMatchNameByType.eNamingSecondaryNotInTestpoints
                    If cboSecondaryName.SelectedIndex <> eMatchNameBySubType.eNamingSecondary Then
                        MessageBoxEx.Show(langStr(1039), AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                ' The prefer-value-2 modes need no check on the secondary name combo.
                Case eMatchNameByType.eNamingPreferValue2
                Case eMatchNameByType.eNamingPreferValue2IfExists
                Case eMatchNameByType.eNamingPreferValue2NotInTestpoints
            End Select

            ' Check whether the email address are in valid format or not.
            If chkEmailBased.Checked And chkUseEDMD.Checked Then
                Dim receivers() As String = Split(txtReceiverEmail.Text.Trim().TrimEnd(";"c), ";")
                For Each mailAdd As String In receivers
                    If Regex.IsMatch(mailAdd.Trim(), EmailAddressPattern) = False Then
                        MessageBoxEx.Show(langStr(1388), AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Next
            End If

            ' Each step writes its page into the shared options objects. If one throws, the
            ' earlier pages are already written in memory, and only the reload on close removes
            ' them.
            SaveGeneralData()
            SaveIDFImportData()
            SaveIDFExportData()
            SavePADSImportData()
            SavePADSExportData()
            SaveEDMDData()
            SaveSolidWorksData()
            SaveSolidWorksExportData()
            SaveModelsData()
            SaveFeaturesData()
            SaveWarningsData()
            SaveCompareData()
            SaveLibraryData()
            SavePDMData()
            SaveDatabaseTabData()
            SaveThermalData()

            Return True

        Catch ex As Exception
            MessageBoxEx.Show(langStr(395, ex.ToString), ShortAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        ' Reload the controls with the data originally retrieved (nothing changed)
        Dim Status As Boolean = True

        Status = HandleFormCloseEvent()
        If Status Then Me.Close()
    End Sub
    ''' <summary>
    ''' Reload the options from file and refresh the form data.
    ''' </summary>
    Private Function HandleFormCloseEvent() As Boolean
        ' Every close path runs through here, including the one after OK, so the in-memory options
        ' always end up matching what is on disk. This method always returns True, so FormClosing
        ' never cancels the close.
        clsOptions.Instance.Load()
        clsLocalOptions.Instance.Load()
        ' While the form is refilled, the colour scheme combo fires SelectedIndexChanged. Clearing
        ' the flag keeps the colour-change notice from appearing during the reload; it is set back
        ' straight after.
        ShowColourMsg = False
        LoadFormData()
        ShowColourMsg = True
        Return True
    End Function

    Private Sub btnReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReset.Click
        Dim defaultXML As String
        ' Only Yes resets; No and Cancel both leave everything as is.
        If MessageBoxEx.Show(langStr(396), ShortAppName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
            clsOptions.Instance.ResetOptions()
            clsLocalOptions.Instance.ResetOptions()

            ' Update the adminFileName value in registry to the original admin file.
            defaultXML = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\CircuitWorks\ecadoptAdmin.xml"
            ' Update the registry value again with new path.
            ' A reset points the registry back at the default admin file, so a later OK by an
            ' admin writes there.
            clsSWFunc.Instance.SetRegistryKey("AdminFileName", defaultXML)

            ' Reload the form !
            LoadFormData()
            ' LoadFormData does not refill the thermal property lists; they are reloaded
            ' separately after it.
            LoadThermalData(True)
        End If
    End Sub

    Private Sub btnResetFolders_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnResetFolders.Click
        If MessageBoxEx.Show(langStr(397), ShortAppName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
            clsLocalOptions.Instance.DeleteAllSchemes(True)
            LoadModelsData()
        End If
    End Sub

    Private Sub btnResetFeatures_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnResetFeatures.Click
        If MessageBoxEx.Show(langStr(398), ShortAppName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
            clsOptions.Instance.ResetAllFeatures()
            InitColourList()
        End If
    End Sub

    Private Sub btnResetAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnResetAll.Click
        btnResetAll.Expanded = True ' Show drop down menu
    End Sub

    Private Sub btnSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSettings.Click
        btnSettings.Expanded = True ' Show drop down menu
    End Sub

    '**********************************************************************************
    'Description: This method opens a dialog for the user to select a settings file to load.
    '             After loading the new options into the hybrid object, the main clsOptions object
    '             is populated with the values from the hybrid and the form data is loaded.
    '             The default load and window open will update both of the objects on the second line
    '**********************************************************************************
    Private Sub btnLoadSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLoadSettings.Click
        Dim fd As OpenFileDialog
        Dim OptionObj As New clsOptions
        ' These are snapshots of the library and filter locations taken before the file is read.
        ' They are put back further down when the user chooses to keep the current locations.
        Dim beforeDatabasePath As String = clsLocalOptions.Instance.DatabasePath
        Dim beforeComponentPath As String = clsLocalOptions.Instance.ComponentPath
        Dim beforeBoardPath As String = clsLocalOptions.Instance.BoardPath
        Dim beforeOutlinePath As String = clsLocalOptions.Instance.OutlinePath
        Dim beforeDecalsPath As String = clsLocalOptions.Instance.DecalsPath
        Dim beforeAssyModelsPath As String = clsLocalOptions.Instance.AssyModelsPath
        Dim beforeFiltersPath As String = clsLocalOptions.Instance.FiltersPath
        Dim beforePDMLocalFolder As String = clsOptions.Instance.PDMLocalFolder

        Dim tempPath As String

        Try
            fd = New OpenFileDialog()

            ' If no path differs, this default stays, and the file's locations are taken as
            ' loaded.
            Dim changeOpt As Byte = eChangeOptions.eWriteAllOptions
            Dim showDialog As Boolean

            fd.Multiselect = False
            fd.Title = langStr(2167)
            fd.Filter = "xml files (*.xml) |*.xml"
            fd.FilterIndex = 2
            fd.FileName = "ecadoptAdmin"

            If fd.ShowDialog() = DialogResult.OK Then

                Dim LoadOK As Boolean = False

                ' False means the file could not be read or lacks one of the path elements. The
                ' load is then abandoned without a message.
                If Not CheckComponentLibraryLocations(fd.FileName, showDialog) Then
                    Exit Sub
                End If

                If showDialog Then
                    Dim frmUpdateLibraryLoc As New frmUpdateLibraryLocation
                    frmUpdateLibraryLoc.ShowDialog()
                    changeOpt = frmUpdateLibraryLoc.UpdateStatus
                    If changeOpt = eChangeOptions.eCancel Then
                        Exit Sub
                    End If
                End If

                'first try to load the new hybrid file. If that fails we have an old format file to deal with
                LoadOK = clsOptions.Instance.LoadHybridObject(OptionObj, fd.FileName)

                'copy what was loaded into the options from the hybrid to main object
                If LoadOK Then CopyFromHybridObject(OptionObj)

                ' A hybrid load that failed leaves the options as they were. The older-format load
                ' below then loads the temp copy into the main options object directly.
                If LoadOK = False Then

                    'copy options file to temp location in order to modify file (without affecting original)
                    tempPath = Path.GetTempFileName()
                    ' The conversion rewrites the file, so it works on a copy in a new temp file,
                    ' never on the chosen file itself, even when that lies in the temp folder.
                    File.Copy(fd.FileName, tempPath, True)

                    'if the option file from a version 4.2 or below, update any <ComponentType> from "gt" to "ct"
                    If CheckAndConvertOlderVersionFile(tempPath) = False Then
                        'file failure
                        MessageBox.Show(langStr(2102), AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                    LoadOK = clsOptions.Instance.Load(tempPath)

                    If LoadOK = False Then
                        'file failure
                        MessageBox.Show(langStr(2102), AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                End If

                ' The loaded file has already overwritten these paths. Restoring the snapshots
                ' keeps this machine's locations and takes everything else from the file.
                If changeOpt = eChangeOptions.eUpdateLibraryLocation Then
                    clsLocalOptions.Instance.DatabasePath = beforeDatabasePath
                    clsLocalOptions.Instance.ComponentPath = beforeComponentPath
                    clsLocalOptions.Instance.BoardPath = beforeBoardPath
                    clsLocalOptions.Instance.OutlinePath = beforeOutlinePath
                    clsLocalOptions.Instance.DecalsPath = beforeDecalsPath
                    clsOptions.Instance.PDMLocalFolder = beforePDMLocalFolder
                    clsLocalOptions.Instance.AssyModelsPath = beforeAssyModelsPath
                    clsLocalOptions.Instance.FiltersPath = beforeFiltersPath
                End If

                LoadFormData()

                ' Load thermal data once options is loaded
                LoadThermalData(True)
            End If

        Catch ex As Exception
            'file failure
            MessageBox.Show(langStr(2102), AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' CCB-14805: Check if the xml file is old from version 4.2 or below version.
    ''' Update <componentType> tag values from "gt" to "ct".     
    ''' </summary>  
    ''' <param name="FileName">Old options file</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Private Function CheckAndConvertOlderVersionFile(ByVal FileName As String) As Boolean
        ' Returns True when the file was converted and saved, or had nothing to convert. One that
        ' fails to load, parse or save returns False, and the caller then shows the load failure
        ' message.
        Dim XmlDoc = New XmlDocument
        Dim xmlNodeList As XmlNodeList
        Dim xmlNode As XmlNode
        Dim xmlValue As String
        Dim i As Integer = 0
        Dim modifiedFile As Boolean = False

        Try
            XmlDoc.Load(FileName)
            xmlNodeList = XmlDoc.GetElementsByTagName("ComponentType")
            ' With no ComponentType elements, count is -1 and the loop body never runs.
            Dim count As Integer = xmlNodeList.Count - 1

            For i = 0 To count
                ' An empty ComponentType element has no child, so reading its Value throws, and
                ' the catch returns False.
                xmlNode = xmlNodeList(i).FirstChild
                xmlValue = xmlNode.Value

                ' The match is case-sensitive and every occurrence is replaced. For example, "gt"
                ' becomes "ct", and "GT" is left as is.
                If xmlValue.Contains("gt") Then
                    modifiedFile = True
                    xmlValue = xmlValue.Replace("gt", "ct")
                    xmlNode.Value = xmlValue
                End If
            Next

            If modifiedFile = True Then
                XmlDoc.Save(FileName)
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Compare user file libraries with current file libraries to determine if user file 
    ''' locations match the current locations. Each user may have its own settings, but the
    ''' libraries folders are shared on the network, so there can and should be only one valid
    ''' location for each library, as defined in the file paths.xml 
    ''' </summary>
    ''' <returns>
    ''' Return false if the file fails to load, true if it loads succesfully
    ''' </returns>
    ''' <remarks></remarks>
    Private Function CheckComponentLibraryLocations(ByVal FileName As String, ByRef showDialog As Boolean) As Boolean
        Dim xmlDoc As New XmlDocument
        Try
            ' The checks run in a fixed order and stop at the first path that differs from the
            ' current one. A missing element or an empty one throws, and the function returns
            ' False.
            xmlDoc.Load(FileName)

            If xmlDoc.GetElementsByTagName("DatabasePath")(0).FirstChild.Value <> clsLocalOptions.Instance.DatabasePath Then
                showDialog = True
                Return True
            End If

            If xmlDoc.GetElementsByTagName("ComponentPath")(0).FirstChild.Value <> clsLocalOptions.Instance.ComponentPath Then
                showDialog = True
                Return True
            End If

            If xmlDoc.GetElementsByTagName("BoardPath")(0).FirstChild.Value <> clsLocalOptions.Instance.BoardPath Then
                showDialog = True
                Return True
            End If

            If xmlDoc.GetElementsByTagName("OutlinePath")(0).FirstChild.Value <> clsLocalOptions.Instance.OutlinePath Then
                showDialog = True
                Return True
            End If

            If xmlDoc.GetElementsByTagName("DecalsPath")(0).FirstChild.Value <> clsLocalOptions.Instance.DecalsPath Then
                showDialog = True
                Return True
            End If

            If xmlDoc.GetElementsByTagName("AssyModelsPath")(0).FirstChild.Value <> clsLocalOptions.Instance.AssyModelsPath Then
                showDialog = True
                Return True
            End If

            If xmlDoc.GetElementsByTagName("FiltersPath")(0).FirstChild.Value <> clsLocalOptions.Instance.FiltersPath Then
                showDialog = True
                Return True
            End If

            ' All seven paths match, so no location prompt is needed.
            showDialog = False
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Copy form data to a new option object
    Private Sub CopyToHybridObject(ByRef hybridObj As clsOptions)
        ' Direction is current options into hybridObj. Shared options are copied first, then local
        ' ones.
        clsOptions.Instance.CopySrcObjectToDest(clsOptions.Instance, hybridObj)
        clsLocalOptions.Instance.CopyLocalToHybridOptions(hybridObj)
    End Sub

    ' Copy a new option object to form data
    Private Sub CopyFromHybridObject(ByRef hybridObj As clsOptions)
        ' Direction is hybridObj into the current options, so whatever the file held replaces the
        ' settings in memory.
        clsOptions.Instance.CopySrcObjectToDest(hybridObj, clsOptions.Instance)
        clsLocalOptions.Instance.CopyHybridToLocalOptions(hybridObj)
    End Sub
    ''' <summary>
    ''' The Save settings option opens the OS-native file save dialog and saves the 
    ''' current settings to a settings file. (See complimentary Load settings description for more details.)
    ''' </summary>
    Private Sub btnSaveSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSaveSettings.Click
        Dim dataUpdate As Boolean = False

        Dim OptionObj As New clsOptions
        Try
            dataUpdate = UpdateObjectWithFormData()

            ' The snapshot is taken after the form data is stored, so the saved file holds the
            ' values on screen.
            CopyToHybridObject(OptionObj)

            If dataUpdate = False Then Exit Sub

            Dim fd As New SaveFileDialog()
            fd.Title = langStr(2168)
            fd.Filter = "xml files (*.xml) |*.xml"
            fd.FilterIndex = 2
            fd.RestoreDirectory = True
            fd.FileName = "ecadoptSettings"
            fd.DefaultExt = "xml"
            fd.AddExtension = True

            If fd.ShowDialog() = DialogResult.OK Then
                ' The saved file combines shared and local options, and is read back through
                ' LoadHybridObject when loaded.
                clsOptions.Instance.SaveHybridObject(OptionObj, fd.FileName)
            Else
                Exit Sub
            End If

        Catch ex As Exception
            'file failure
            MessageBoxEx.Show(langStr(395, ex.ToString), ShortAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' As with OK, an error closes the dialog, and unsaved edits are dropped when the
            ' options are reloaded.
            Me.Close()
            Exit Sub
        End Try

    End Sub

#End Region

    Private Sub frmOptions_ResizeEnd(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.ResizeEnd
        ' The text boxes show paths shortened with an ellipsis to fit their current width, so they
        ' are recomputed after a resize. The full paths stay in clsLocalOptions.
        If TabControl.SelectedTabIndex = eSupportSelected.Models Then
            ' If Models page is visible update the path name to displayed path
            txtDatabasePath.Text = CompactString(clsLocalOptions.Instance.DatabasePath, txtDatabasePath.Width, txtDatabasePath.Font, TextFormatFlags.PathEllipsis)
            txtComponentPath.Text = CompactString(clsLocalOptions.Instance.ComponentPath, txtComponentPath.Width, txtComponentPath.Font, TextFormatFlags.PathEllipsis)
            txtBoardPath.Text = CompactString(clsLocalOptions.Instance.BoardPath, txtBoardPath.Width, txtBoardPath.Font, TextFormatFlags.PathEllipsis)
            txtOutlinesPath.Text = CompactString(clsLocalOptions.Instance.OutlinePath, txtOutlinesPath.Width, txtOutlinesPath.Font, TextFormatFlags.PathEllipsis)
            txtDecalsPath.Text = CompactString(clsLocalOptions.Instance.DecalsPath, txtDecalsPath.Width, txtDecalsPath.Font, TextFormatFlags.PathEllipsis)
            txtAssymodels.Text = CompactString(clsLocalOptions.Instance.AssyModelsPath, txtAssymodels.Width, txtAssymodels.Font, TextFormatFlags.PathEllipsis)
            txtFiltersFolderPath.Text = CompactString(clsLocalOptions.Instance.FiltersPath, txtFiltersFolderPath.Width, txtFiltersFolderPath.Font, TextFormatFlags.PathEllipsis)
        End If
    End Sub


    Private Sub frmOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Load the changes from file
        Dim Status As Boolean = True
        Status = HandleFormCloseEvent()
        If Status = False Then
            e.Cancel = True
            Exit Sub
        End If
        ' LocalizeString is an event on a shared object. Detaching here stops a closed form from
        ' still receiving localisation calls. It sits after the cancel check so a cancelled close
        ' keeps the handler.
        RemoveHandler LocalizationKeys.LocalizeString, AddressOf LocalizeString

    End Sub

    Private Sub frmOptions_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Only the width is kept between sessions.
        My.Settings.frmWidth = Me.Width
        My.Settings.Save()

    End Sub

#Region "Wizard Button Click Event"
    Private Sub btnShowWizard_Click(sender As Object, e As EventArgs) Handles btnShowWizard.Click
        ' Display the New Wizard form
        Dim wizFrm As New cwSetupWizardGui.wizForm
        ' The wizard can change admin status, so page enable states are refreshed after it closes,
        ' whether or not it finished.
        wizFrm.ShowDialog()

        ' If Options data is modified via the wizard, reload the options form.
        If wizFrm.isFinished Then
            ' Set the admin location
            SetAdminlocationTextOnModelsPage()

            ' Reload the Options data source and form data.
            Call LoadFormData()
        End If

        ' Enable or Disable the Options page one more time.
        EnableControls(clsOptions.Instance.IsAdminUser)
    End Sub

#End Region
#Region "Onscreen Tips, Warnings and Alerts"
    ''' <summary>
    ''' Both the visibility test and the flag are needed, because the combo changes during form load
    ''' and during reloads.
    ''' </summary>
    Private Sub cboColourScheme_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboColourScheme.SelectedIndexChanged
        ''Test that the form is visible (it gets called as we load the form)
        If Me.Visible And ShowColourMsg Then MessageBoxEx.Show(langStr(399, ShortAppName), AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' This sub handles the events that occur when the user changes the selection of the 
    ''' cboSecondary combo control.  When the combo index selected is changed, various 
    ''' events can occur.  For example, when this control is not set to automatically use 
    ''' a secondary value, the control should cause both the delimiter and the cboDelimiter
    ''' combo control to be disabled.  However, if the control is not set to automatically use 
    ''' a secondary value, both the delimiter and the cboDelimiter combo control are enabled.
    ''' </summary>
    ''' <param name="eventSender">The sender/owner of this event.</param>
    ''' <param name="eventArgs">Any argumentes associated with this event.</param>
    ''' <remarks></remarks>
    Private Sub cboSecondary_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSecondary.SelectedIndexChanged

        'Disable delimiter dropdown if not used
        If cboSecondary.SelectedIndex = eMatchNameBySubType.eNamingValue2NotInTestpoints Then
            ' Only eNamingValue2NotInTestpoints turns off the delimiter; every other selection
            ' turns it on.
            lblNameDelimiter.Enabled = False
            cboDelimiter.Enabled = False
        Else
            lblNameDelimiter.Enabled = True
            cboDelimiter.Enabled = True
        End If

    End Sub
    ''' <summary>
    '''  This event handles the fact that the user selected the browse button
    ''' in the special filter section on the importing model tab and updates 
    ''' the txtFIleocation text box on that tab with the new filename  
    ''' </summary>
    ''' <param name="eventSender">The sender/owner of this event.</param>
    ''' <param name="eventArgs">Any argumentes associated with this event.</param>
    ''' <remarks></remarks>
    Private Sub btnBrowseFiltersFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBrowseFiltersFile.Click
        txtFiltersFileLocation.Text = BrowseFiltersFolder()
    End Sub

    ''' <summary>
    ''' checks if the filter check mark was selected and enables or disables
    ''' the text box for the filters file along with giving the open file
    '''  dialog access to the screen if the filter option is enabled.
    ''' </summary>
    ''' <param name="eventSender">The sender/owner of this event.</param>
    ''' <param name="eventArgs">Any argumentes associated with this event.</param>
    ''' <remarks></remarks>
    Private Sub chkApplyFilters_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkApplyFilters.CheckedChanged
        If chkApplyFilters.Checked = True Then

            txtFiltersFileLocation.Enabled = True
            lblFiltersFile.Enabled = True
            btnBrowseFiltersFile.Enabled = True

        Else
            txtFiltersFileLocation.Enabled = False
            lblFiltersFile.Enabled = False
            btnBrowseFiltersFile.Enabled = False
        End If
    End Sub
#End Region

#Region "Read/Write data"

    Private Function EditSystemByName(ByVal PreviewColours As Boolean, ByVal SysName As String, ByVal NewSystemStr As String) As Boolean

        Try
            Dim MaterialList() As String
            ' SourceSystems is a "|" separated list whose entries start with a name before the
            ' first comma. For example, with "Copper,1,2|FR4,3,4", SysName "fr4" and NewSystemStr
            ' "FR4,5,6", the result is "Copper,1,2|FR4,5,6".
            MaterialList = Split(clsOptions.Instance.SourceSystems, "|", -1, CompareMethod.Text)

            Dim tempstr As String = ""

            ''Search through the known systems
            For I As Integer = 0 To UBound(MaterialList)
                ''Test if the current item is the one we are editing
                If Split(MaterialList(I), ",", -1, CompareMethod.Text)(0).ToUpper = SysName.ToUpper Then
                    ''Add the new colour to the tempstr
                    tempstr = tempstr & "|" & NewSystemStr
                Else
                    ''Add the the current colour to the tempstr
                    tempstr = tempstr & "|" & MaterialList(I)
                End If
            Next

            ' This drops the leading "|" added before the first entry. The name match ignores case
            ' and replaces every entry with that name. If no name matches, the list is stored
            ' unchanged and True is still returned.
            clsOptions.Instance.SourceSystems = Mid(tempstr, 2)

            Return True

        Catch

            Return False

        End Try

    End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' Handles enabling / disabling properties when a checkbox is checked.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub chkSaveProperties_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaveProperties.CheckedChanged
        PropertiesDisplay(chkSaveProperties.Checked)
    End Sub

    ''' <summary>
    ''' Enables/disables properties based on value sent.
    ''' </summary>
    ''' <param name="bval">
    ''' bval - a boolean value used to determine if properties need to be enabled or disabled.
    ''' </param>
    ''' <remarks></remarks>
    Private Sub PropertiesDisplay(ByVal bval As Boolean)
        lblPropPackageName.Enabled = bval
        txtPropPackageName.Enabled = bval
        lblPropPartNumber.Enabled = bval
        txtPropPartNumber.Enabled = bval
        lblPropCptHeight.Enabled = bval
        txtPropCptHeight.Enabled = bval
    End Sub
#End Region

#Region "Multivalue name match Delimeter"

    ''' <summary>
    ''' cboSecondaryName_SelectedIndexChanged to dispay message if secondary name is selected.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cboSecondaryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSecondaryName.SelectedIndexChanged
        ' The secondary name controls are hidden for eNamingValue2NotInTestpoints and shown for
        ' every other selection.
        If cboSecondaryName.SelectedIndex = eMatchNameBySubType.eNamingValue2NotInTestpoints Then
            DisplaySecondaryName(False)
        Else
            DisplaySecondaryName(True)
        End If
    End Sub

#End Region

End Class
