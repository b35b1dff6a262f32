' Fills every tab of the options form from the stored settings, and also handles the message-box
' button text and the enabling of the editable controls. LoadFormData is the entry point: it calls
' one loader per tab in a fixed order, and each loader refills its combo boxes with localized
' strings before choosing a SelectedIndex. The index is mapped from a value in either the shared
' options singleton or the per-machine options singleton. Most loaders swallow their own
' exceptions, so a bad stored value usually leaves only part of one tab unset. LoadThermalData can
' also reset the thermal tab to defaults instead of loading stored values.
Imports DevComponents.DotNetBar
Imports cwCustomControls
Imports cwLanguage
Imports cwDatabase
Imports swCADFunc
Imports cwUDTDEF
Imports cwOPTDEF

Partial Public Class frmOptions
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Form Methods"
    ''' <summary>
    ''' Handler for the DotNetBar localization event, which supplies translated text for the four
    ''' standard message-box buttons. Setting Handled tells the library to use LocalizedValue; any
    ''' other key passes through untouched, so the library keeps its own text for it.
    ''' </summary>
    Private Sub LocalizeString(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.LocalizeEventArgs)
        Select Case e.Key
            Case LocalizationKeys.MessageBoxCancelButton
                e.LocalizedValue = clsLanguage.langStr(719)
                e.Handled = True
            Case LocalizationKeys.MessageBoxNoButton
                e.LocalizedValue = clsLanguage.langStr(734)
                e.Handled = True
            Case LocalizationKeys.MessageBoxYesButton
                e.LocalizedValue = clsLanguage.langStr(732)
                e.Handled = True
            Case LocalizationKeys.MessageBoxOkButton
                e.LocalizedValue = clsLanguage.langStr(724)
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Turns the same fixed set of controls on or off together; the value passed in is applied
    ''' unchanged to each one. Whole tab panels and group panels are included, so every control
    ''' inside them follows the container's state as well as the ones listed individually.
    ''' </summary>
    Private Sub EnableControls(ByVal bEnable As Boolean)

        lblDisplayUnits.Enabled = bEnable
        cboUnits.Enabled = bEnable
        chkMoveHoles.Enabled = bEnable

        TabControlPanel12.Enabled = bEnable
        TabControlPanel3.Enabled = bEnable
        TabControlPanel13.Enabled = bEnable
        TabControlPanel15.Enabled = bEnable
        TabControlPanel16.Enabled = bEnable

        chkConstrainGeometry.Enabled = bEnable
        chkFixComponents.Enabled = bEnable
        chkSetConfigurationToPart.Enabled = bEnable
        chkAddCWX.Enabled = bEnable
        chkSaveProperties.Enabled = bEnable
        chkUseTemplates.Enabled = bEnable
        lblTree.Enabled = bEnable
        cboTreeDisplay.Enabled = bEnable
        lblKeepIn.Enabled = bEnable
        cboKeepouts.Enabled = bEnable
        lblExtrudes.Enabled = bEnable
        cboExtrudes.Enabled = bEnable
        lblZeroHeight.Enabled = bEnable
        cboZeroHeight.Enabled = bEnable

        gpConductiveLayers.Enabled = bEnable

        'Default Name New Parts
        TabControlPanel11.Enabled = bEnable
        gbNameNewParts.Enabled = bEnable
        gbOrientation.Enabled = bEnable
        gpPreview.Enabled = bEnable

        'Colours
        gpModel.Enabled = bEnable
        gpColour.Enabled = bEnable
        TabControlPanel7.Enabled = bEnable
        TabControlPanel9.Enabled = bEnable
        'Second Colour Tab
        TabControlPanel10.Enabled = bEnable

        'Warnings
        TabControlPanel17.Enabled = bEnable

        'Compare
        TabControlPanel14.Enabled = bEnable

        'Load and Reset Button for Colours
        Panel1.Enabled = bEnable
        ' Both buttons are toggled together with Panel1, keeping the load and reset actions in
        ' step with the rest of the editable settings.
        btnResetAll.Enabled = bEnable
        btnSettings.Enabled = bEnable

    End Sub

#Region "Load Form"
    ''' <summary>
    ''' Runs the per-tab loaders in order. Several loaders have no Try of their own
    ''' (LoadPADSExportData, LoadEDMDData, LoadThermalData, and the first half of
    ''' LoadIDFImportData), so an exception from one of them lands here and skips every loader after
    ''' it. For example, a failure inside LoadEDMDData leaves the SOLIDWORKS, models, features and
    ''' later tabs unfilled, and the error is shown to the user.
    ''' </summary>
    Private Sub LoadFormData()
        Try
            LoadGeneralData()
            LoadIDFImportData()
            LoadIDFExportData()
            LoadPADSImportData()
            LoadPADSExportData()
            LoadEDMDData()
            LoadSolidWorksData()
            LoadSolidWorksExportData()
            LoadModelsData()
            LoadFeaturesData()
            LoadWarningsData()
            LoadCompareData()
            LoadLibraryData()
            LoadPDMData()
            LoadDatabaseTabData()
            LoadThermalData()
        Catch ex As Exception
            ' The full exception text is passed into the localized message, so the user sees the
            ' stack trace as well as the message.
            MessageBoxEx.Show(clsLanguage.langStr(375, ex.ToString), ShortAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadGeneralData()
        ' VB array sizes are upper bounds, so txt(1) has two slots, txt2(2) has three and txt6(5)
        ' has six; each array's size must match the number of strings assigned below.
        Dim txt(1), txt2(2), txt4(1), txt5(2), txt6(5), txt8(2) As String, changedColourScheme As Boolean = False
        Try
            'Used to be under Materials tab. Units are for the board. Should not be able to change
            'units after the library has been created without an admin. Moved to General page in
            'OPTIONS form.
            txt(0) = clsLanguage.langStr(1244) 'mm
            txt(1) = clsLanguage.langStr(1151) 'mils

            txt2(0) = clsLanguage.langStr(376) 'Set database options
            txt2(1) = clsLanguage.langStr(377) 'Set directory
            txt2(2) = clsLanguage.langStr(378) 'Specify path
            ' The filter checkbox and path are set before ApplyFiltersDisplay so that it receives
            ' the loaded state rather than the designer default.
            chkApplyFilters.Checked = clsLocalOptions.Instance.ApplyFilters
            txtFiltersFileLocation.Text = clsLocalOptions.Instance.FiltersFile
            Call ApplyFiltersDisplay(chkApplyFilters.Checked)

            txt4(0) = clsLanguage.langStr(383) 'Uniqueness
            txt4(1) = clsLanguage.langStr(382) 'Maximum Re-Use

            txt5(0) = clsLanguage.langStr(1654) '"Order", "Part Number"
            txt5(1) = clsLanguage.langStr(954) '"", "As in PDM", "As in Board"
            txt5(2) = clsLanguage.langStr(955) '"", "As in PDM", "As in Board"

            txt6(0) = "_"
            txt6(1) = "-"
            txt6(2) = "( )"
            txt6(3) = "[ ]"
            txt6(4) = clsLanguage.langStr(1007)
            txt6(5) = clsLanguage.langStr(1008)

            txt8(0) = clsLanguage.langStr(421)
            txt8(1) = clsLanguage.langStr(383)
            txt8(2) = clsLanguage.langStr(382)


            ' The colour-scheme combo is rebuilt only when the stored scheme differs from its
            ' current selection. When they already match, its items and selection stay as they are
            ' and the clear, refill and reselect steps below are all skipped.
            If clsLocalOptions.Instance.ColorScheme <> cboColourScheme.SelectedIndex Then changedColourScheme = True   'CW-331 save options does not work if the user does not hit reset all under colour tab

            ' Clearing before AddRange keeps the lists from growing if this method runs again on
            ' an open form.
            cboUnits.Items.Clear()
            If changedColourScheme Then cboColourScheme.Items.Clear()    'CW-331 save options does not work if the user does not hit reset all under colour tab
            cboPrimary.Items.Clear()
            cboTreeSortOrder.Items.Clear()
            cboDelimiter.Items.Clear()
            cboSecondary.Items.Clear()

            cboUnits.Items.AddRange(txt)
            If changedColourScheme Then cboColourScheme.Items.AddRange(txt2)    'CW-331 save options does not work if the user does not hit reset all under colour tab
            cboPrimary.Items.AddRange(txt4)
            cboTreeSortOrder.Items.AddRange(txt5)
            cboDelimiter.Items.AddRange(txt6)
            cboSecondary.Items.AddRange(txt8)

            'Used to be under Materials tab. Units are for the board. Should not be able to change
            'units after the library has been created without an admin. Moved to General page in
            'OPTIONS form.
            Select Case clsOptions.Instance.DisplayUnits
                ' Stored display units map to combo positions. Because cboUnits gets only two
                ' entries, a stored 2 becomes Math.Min(2, 2 - 1) = 1, the same item as a stored 1;
                ' any other value selects item 0.
                Case 1
                    cboUnits.SelectedIndex = 1
                Case 2
                    cboUnits.SelectedIndex = Math.Min(2, cboUnits.Items.Count - 1)
                Case Else
                    cboUnits.SelectedIndex = 0
            End Select
            If changedColourScheme Then
                ' Values 1 and 2 select the matching entry and anything else falls back to the
                ' first, so an unexpected stored value cannot index past the three items.
                Select Case clsLocalOptions.Instance.ColorScheme
                    Case 1
                        cboColourScheme.SelectedIndex = 1    'CW-331 save options does not work if the user does not hit reset all under colour tab
                    Case 2
                        cboColourScheme.SelectedIndex = 2    'CW-331 save options does not work if the user does not hit reset all under colour tab
                    Case Else
                        cboColourScheme.SelectedIndex = 0    'CW-331 save options does not work if the user does not hit reset all under colour tab
                End Select
            End If

            ' Only values 0 and 1 are meaningful for the two-item primary list; any other stored
            ' number selects item 0.
            Select Case clsLocalOptions.Instance.TreeDisplayPrimary
                Case 1
                    cboPrimary.SelectedIndex = 1
                Case Else
                    cboPrimary.SelectedIndex = 0
            End Select

            Select Case clsLocalOptions.Instance.TreeSortOrder
                Case 1
                    cboTreeSortOrder.SelectedIndex = 1
                Case 2
                    cboTreeSortOrder.SelectedIndex = 2
                Case Else
                    cboTreeSortOrder.SelectedIndex = 0
            End Select

            ' Stored delimiter values 0 to 5 map straight to the six entries of txt6, and any
            ' value outside that range selects the underscore entry at index 0.
            Select Case clsLocalOptions.Instance.TreeDisplayDelimiter
                Case 1
                    cboDelimiter.SelectedIndex = 1
                Case 2
                    cboDelimiter.SelectedIndex = 2
                Case 3
                    cboDelimiter.SelectedIndex = 3
                Case 4
                    cboDelimiter.SelectedIndex = 4
                Case 5
                    cboDelimiter.SelectedIndex = 5
                Case Else
                    cboDelimiter.SelectedIndex = 0
            End Select

            ' The secondary list has three entries, so stored values 1 and 2 pass through and
            ' everything else falls back to index 0.
            Select Case clsLocalOptions.Instance.TreeDisplaySecondary
                Case 1
                    cboSecondary.SelectedIndex = 1
                Case 2
                    cboSecondary.SelectedIndex = 2
                Case Else
                    cboSecondary.SelectedIndex = 0
            End Select

            ' These three checkboxes are set last, so any exception earlier in the Try, swallowed
            ' by the empty Catch, leaves them at their previous state.
            chkZoomRotation.Checked = clsLocalOptions.Instance.ReverseMouseWheelZoom
            chkMoveHoles.Checked = clsOptions.Instance.MoveComponents
            OpenFile_CW_lite.Checked = clsLocalOptions.Instance.OpenFileInCWlite
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Loads the IDF import choices. The radio buttons and encoding are set outside the Try, so an
    ''' exception there reaches LoadFormData.
    ''' </summary>
    Private Sub LoadIDFImportData()
        Dim syarr() As String, i As Integer
        chkSwapName.Checked = clsOptions.Instance.SwapName
        If clsOptions.Instance.LinkIDFFilesByNameOnly = True Then
            rdNameOnly.Checked = True
        Else
            rdNameNumber.Checked = True
        End If
        ' Encoding 1 and 2 pick their own radio buttons and every other stored value selects the
        ' ASCII button.
        Select Case clsOptions.Instance.IDFEncoding
            Case 1
                rbJISIDF.Checked = True
            Case 2
                rbEuropeIDF.Checked = True
            Case Else
                rbASCIIIDF.Checked = True
        End Select
        clbSystems.Items.Clear()
        Try
            'Change Unknown to Native Folder Name
            Dim allsystems As String() = Split(Replace(clsOptions.Instance.SourceSystems, "Unknown", clsLanguage.langStr(949)), "|", -1, CompareMethod.Text)
            For i = 0 To UBound(allsystems)
                syarr = Split(allsystems(i), ",", -1, CompareMethod.Text)
                ' Each record adds one checked-list item whose check state comes from CBool of the
                ' second field. A record without a comma, or with text CBool cannot convert,
                ' throws; the empty Catch then ends the loop, keeping only the items added before
                ' it.
                clbSystems.Items.Add(syarr(0), CBool(syarr(1)))
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the IDF export lists. Unlike the general units, these units include inch, so the
    ''' export index runs from 0 to 2.
    ''' </summary>
    Private Sub LoadIDFExportData()
        Dim txt(2), decimalPlaces(8), sOptionsLoc(1), txt2(1), txt3(2), txt7(4) As String
        Try
            'Set IDF Units for Export Box you can then set the IDF and PADS units independantly
            txt(0) = clsLanguage.langStr(1244) 'mm
            txt(1) = clsLanguage.langStr(1291) 'inch
            txt(2) = clsLanguage.langStr(1151) 'mils

            'Adds the decimal places to the drop down
            decimalPlaces(0) = "0"
            decimalPlaces(1) = "0.0"
            decimalPlaces(2) = "0.00"
            decimalPlaces(3) = "0.000"
            decimalPlaces(4) = "0.0000"
            decimalPlaces(5) = "0.00000"
            decimalPlaces(6) = "0.000000"
            decimalPlaces(7) = "0.0000000"
            decimalPlaces(8) = "0.00000000"

            'Default Hole Owner and Default hole type
            txt3(0) = clsLanguage.langStr(1030) 'Mechanical
            txt3(1) = clsLanguage.langStr(1031) ' ECAD
            txt3(2) = clsLanguage.langStr(439) ' Unknown

            txt7(0) = clsLanguage.langStr(447) 'Mounting hole
            txt7(1) = clsLanguage.langStr(444) 'Via
            txt7(2) = clsLanguage.langStr(446) 'Unknown
            txt7(3) = clsLanguage.langStr(443) 'Pad
            txt7(4) = clsLanguage.langStr(445) 'Owner based

            ' The decimal character is placed in front of its localized label so the separator
            ' itself shows in the list.
            sOptionsLoc(0) = ". " & clsLanguage.langStr(1012) 'Period Decimals
            sOptionsLoc(1) = ", " & clsLanguage.langStr(1013) 'Comma Decimals

            txt2(0) = clsLanguage.langStr(379) 'Don't export filename for unlinked parts
            txt2(1) = clsLanguage.langStr(380) 'Export filename for unlinked parts

            'When you put the setting values in make sure you match up the index with the option values at the top of the code within OptionDef
            cboExportPrec.Items.Clear()
            cboExportPrec.Items.AddRange(decimalPlaces)

            cboExportDelimiter.Items.Clear()
            cboExportDelimiter.Items.AddRange(sOptionsLoc)

            cboExportBlankFilename.Items.Clear()
            cboExportBlankFilename.Items.AddRange(txt2)

            cboHoleType.Items.Clear()
            cboHoleType.Items.AddRange(txt7)

            cboHoleOwner.Items.Clear()
            cboHoleOwner.Items.AddRange(txt3)

            'Units
            cboExportUnits.Items.Clear()
            cboExportUnits.Items.AddRange(txt)

            'Default Hole Owner
            Select Case clsOptions.Instance.DefaultHoleOwner
                Case 1
                    cboHoleOwner.SelectedIndex = 1
                Case 2
                    cboHoleOwner.SelectedIndex = 2
                Case Else
                    cboHoleOwner.SelectedIndex = 0
            End Select

            'Default Hole Type
            Select Case clsOptions.Instance.DefaultHoleType
                Case 1
                    cboHoleType.SelectedIndex = 1
                Case 2
                    cboHoleType.SelectedIndex = 2
                Case 3
                    cboHoleType.SelectedIndex = 3
                Case 4
                    cboHoleType.SelectedIndex = 4
                Case Else
                    cboHoleType.SelectedIndex = 0
            End Select

            'IDF Units   'load previously exported units to the Options Screen
            Select Case clsOptions.Instance.ExportUnits 'Used to be IDFExportUnits
                Case 1
                    cboExportUnits.SelectedIndex = 1
                Case 2
                    cboExportUnits.SelectedIndex = 2
                Case Else
                    cboExportUnits.SelectedIndex = 0
            End Select
            ' These three indexes come straight from the stored values with no range check. For
            ' example, a LinearPrecision of 9 is past the last of the nine entries and throws; the
            ' empty Catch then skips the delimiter and blank-filename assignments, which keep
            ' their earlier selection.
            cboExportPrec.SelectedIndex = clsOptions.Instance.LinearPrecision
            cboExportDelimiter.SelectedIndex = clsOptions.Instance.ExportDelimiter
            cboExportBlankFilename.SelectedIndex = clsOptions.Instance.BlankFilename
        Catch
        End Try
    End Sub

    Private Sub LoadPADSImportData()
        Try
            ' PADS encoding follows the same mapping as the IDF encoding: 1 and 2 pick their own
            ' radio buttons and everything else selects ASCII.
            Select Case clsOptions.Instance.PADSEncoding
                Case 1
                    rbJIS.Checked = True
                Case 2
                    rbEurope.Checked = True
                Case Else
                    rbASCII.Checked = True
            End Select

            txtPADSHolePrefix.Text = clsOptions.Instance.PADSMountingHolePrefix
            chkSwapPADS.Checked = clsOptions.Instance.PADSSwapName 'PADS only
            chkViaMultipleLayer.Checked = clsOptions.Instance.ShowMultipleLayerVias
            chkIgnoreDecal.Checked = clsOptions.Instance.IgnoreDecal
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Loads PADS export units. The mapping is not one-to-one: stored 0 selects index 1, 2 and 3
    ''' select themselves, and 1 or any other value selects index 0. Changing the order of txt
    ''' therefore also means changing this Select Case. There is no Try, so a failure here stops
    ''' LoadFormData.
    ''' </summary>
    Private Sub LoadPADSExportData()
        Dim txt(3) As String
        txt(0) = clsLanguage.langStr(1244) 'mm
        txt(1) = clsLanguage.langStr(1291) 'inch
        txt(2) = clsLanguage.langStr(1151) 'mils
        txt(3) = clsLanguage.langStr(1292) 'mm x 10000
        cboPADSUnits.Items.Clear()
        cboPADSUnits.Items.AddRange(txt)
        Select Case clsOptions.Instance.PADSExportUnits
            Case 0
                cboPADSUnits.SelectedIndex = 1
            Case 2
                cboPADSUnits.SelectedIndex = 2
            Case 3 'mm x 10000
                cboPADSUnits.SelectedIndex = 3
            Case Else
                cboPADSUnits.SelectedIndex = 0
        End Select
        chkSwapPADSExport.Checked = clsOptions.Instance.PADSSwapNameExport
    End Sub

    ''' <summary>
    ''' With fromDefaults False, the thermal tab shows the stored settings. With True, both
    ''' checkboxes are cleared and both property tables are rebuilt from defaults, whatever is
    ''' stored.
    ''' </summary>
    Private Sub LoadThermalData(Optional ByVal fromDefaults As Boolean = False)
        If Not fromDefaults Then
            chkBoardProperties.Checked = clsOptions.Instance.ThermalSetBoardProperties
            chkComponentProperties.Checked = clsOptions.Instance.ThermalSetComponentProperties
        Else
            chkBoardProperties.Checked = False
            chkComponentProperties.Checked = False
        End If

        ' IsBoard is set before the columns are filled on each control, so each table builds its
        ' column set for its own kind, board or component.
        CtlCustomProperties1.IsBoard = True
        CtlCustomProperties1.PopulateTableColumnsFromDefaults()
        CtlCustomProperties2.IsBoard = False
        CtlCustomProperties2.PopulateTableColumnsFromDefaults()

        ' A non-empty stored string is split into rows and columns with the delimiter constants
        ' from clsOptions. An empty string, or a reset to defaults, falls back to default
        ' contents, with True for the board table and False for the component table.
        If clsOptions.Instance.ThermalBoardProperties <> "" And Not fromDefaults Then
            Call Me.CtlCustomProperties1.PopulateTableByDelimitedString(clsOptions.Instance.ThermalBoardProperties, clsOptions.ThermalPropertyColumnDelimiter, clsOptions.ThermalPropertyRowDelimiter)
        Else
            Call Me.CtlCustomProperties1.PopulateTableContentsFromDefaults(True)
        End If

        If clsOptions.Instance.ThermalComponentProperties <> "" And Not fromDefaults Then
            Call Me.CtlCustomProperties2.PopulateTableByDelimitedString(clsOptions.Instance.ThermalComponentProperties, clsOptions.ThermalPropertyColumnDelimiter, clsOptions.ThermalPropertyRowDelimiter)
        Else
            Call Me.CtlCustomProperties2.PopulateTableContentsFromDefaults(False)
        End If
    End Sub

    ''' <summary>
    ''' Loads the EDMD settings. Units use the same non-identity mapping as the PADS export: stored
    ''' 0 selects index 1, 2 selects itself, and anything else selects index 0.
    ''' </summary>
    Private Sub LoadEDMDData()
        Dim txt(2), txt2(2), sOptionsLoc(1) As String
        chkUseEDMD.Checked = clsOptions.Instance.UseEDMD

        'IDEAF-PRO tab
        txt2(0) = clsLanguage.langStr(1244) 'mm
        txt2(1) = clsLanguage.langStr(1291) 'inch
        txt2(2) = clsLanguage.langStr(1151) 'mils
        cboEDMDUnits.Items.Clear()
        cboEDMDUnits.Items.AddRange(txt2)
        Select Case clsOptions.Instance.EDMDExportUnits
            Case 0
                cboEDMDUnits.SelectedIndex = 1
            Case 2
                cboEDMDUnits.SelectedIndex = 2
            Case Else
                cboEDMDUnits.SelectedIndex = 0
        End Select
        sOptionsLoc(0) = ". " & clsLanguage.langStr(1012) 'Period Decimals
        sOptionsLoc(1) = ", " & clsLanguage.langStr(1013) 'Comma Decimals
        cboEDMDDelimiter.Items.Clear()
        cboEDMDDelimiter.Items.AddRange(sOptionsLoc)
        ' Only a stored 0 selects the period entry; every other value, including invalid ones,
        ' selects the comma entry.
        Select Case clsOptions.Instance.EDMDDelimiter
            Case 0
                cboEDMDDelimiter.SelectedIndex = 0
            Case Else
                cboEDMDDelimiter.SelectedIndex = 1
        End Select

        'ProSTEP Version
        txt(0) = "v 1.2"
        txt(1) = "v 2.0"
        txt(2) = "v 3.0"
        cboProStepVersion.Items.Clear()
        cboProStepVersion.Items.AddRange(txt)

        ' Values 0 to 2 select the matching entry, and any higher or negative value selects the
        ' last entry at index 2.
        Select Case clsOptions.Instance.EDMDExportVersion
            Case 0
                cboProStepVersion.SelectedIndex = 0
            Case 1
                cboProStepVersion.SelectedIndex = 1
            Case 2
                cboProStepVersion.SelectedIndex = 2
            Case Else
                cboProStepVersion.SelectedIndex = 2
        End Select

        chkOpenProStepAutomatically.Checked = clsOptions.Instance.EDMDOpenFiles
        chkSync.Checked = clsOptions.Instance.EDMDAutoSync

        ' Any communication value other than 0 counts as checked, not only 1.
        If clsOptions.Instance.EDMDCommunication = 0 Then
            chkEmailBased.Checked = False
        Else
            chkEmailBased.Checked = True
        End If

        'CW-672 Incorrect case for SOLIDWORKS
        If clsOptions.Instance.EDMDSharedFolder.Contains("SolidWorks") Then
            clsOptions.Instance.EDMDSharedFolder = clsOptions.Instance.EDMDSharedFolder.Replace("SolidWorks", "SOLIDWORKS")
        ElseIf clsOptions.Instance.EDMDSharedFolder.Contains("solidworks") Then
            clsOptions.Instance.EDMDSharedFolder = clsOptions.Instance.EDMDSharedFolder.Replace("solidworks", "SOLIDWORKS")
        End If

        txtSharedfolder.Text = clsOptions.Instance.EDMDSharedFolder
        ' Tag keeps the shared-folder path as loaded, alongside the editable Text.
        txtSharedfolder.Tag = clsOptions.Instance.EDMDSharedFolder
        txtReceiverEmail.Text = clsOptions.Instance.EDMDReceiverEmail

        chkAnimate.Checked = clsOptions.Instance.EDMDAnimate
        chkEDMDRotation.Checked = clsOptions.Instance.EDMDRotate

        'Check ChangeInSW
        chkChangeInSW.Checked = clsOptions.Instance.EDMDCheckChangeInSW

        'IDZ/IDX
        If clsOptions.Instance.EDMDFileFormat = 0 Then 'IDX
            rbIDX.Checked = True
        Else
            rbIDZ.Checked = True
        End If

        'Create/Update
        If clsOptions.Instance.EDMDChangeFiles = 0 Then
            rbCreateNew.Checked = True
        Else
            rbAddtoFile.Checked = True
        End If

        'Disable export options until prostep is enabled
        DisableEnableProStepOptions()

    End Sub

    ''' <summary>
    ''' Loads the SOLIDWORKS modeling options, fills the four lists, then picks their selections.
    ''' </summary>
    Private Sub LoadSolidWorksData()
        Dim txt(3), txt2(1), txt3(1), txt6(2) As String
        Try
            'Feature names in explorer box
            txt(0) = clsLanguage.langStr(381) 'Filename
            txt(1) = clsLanguage.langStr(382) 'Part number
            txt(2) = clsLanguage.langStr(383) 'Part number/Filename
            txt(3) = clsLanguage.langStr(384) 'Filename/Part number

            'Keepouts
            txt2(0) = clsLanguage.langStr(385) 'Keepout
            txt2(1) = clsLanguage.langStr(386) 'Feature

            'Zero Height Keeout//component
            txt3(0) = clsLanguage.langStr(387) 'Keepout
            txt3(1) = clsLanguage.langStr(388) 'Component

            'Modeling extrudes
            txt6(0) = clsLanguage.langStr(1603) & " (" & clsLanguage.langStr(1529) & ")"
            txt6(1) = clsLanguage.langStr(1527) & " (" & clsLanguage.langStr(1529) & ")"
            txt6(2) = clsLanguage.langStr(387) & " (" & clsLanguage.langStr(1528) & ")"

            cboTreeDisplay.Items.Clear()
            cboTreeDisplay.Items.AddRange(txt)
            cboKeepouts.Items.Clear()
            cboKeepouts.Items.AddRange(txt2)
            cboZeroHeight.Items.Clear()
            cboZeroHeight.Items.AddRange(txt3)
            cboExtrudes.Items.Clear()
            cboExtrudes.Items.AddRange(txt6)

            chkShowCreation.Checked = clsLocalOptions.Instance.ShowCreation

            chkConstrainGeometry.Checked = clsOptions.Instance.ConstrainGeometry

            chkFixComponents.Checked = clsOptions.Instance.FixComponents

            chkSetConfigurationToPart.Checked = clsOptions.Instance.SetConfigurationToPart
            chkAddCWX.Checked = clsOptions.Instance.AddCWXtoComponent
            chkSaveProperties.Checked = clsOptions.Instance.AddComponentProperties

            'CW-356
            txtPropPackageName.Text = clsOptions.Instance.PropPackageName
            txtPropPartNumber.Text = clsOptions.Instance.PropPartNumber
            txtPropCptHeight.Text = clsOptions.Instance.PropCompHeight
            ' The property fields are filled before PropertiesDisplay, and likewise the template
            ' paths before TemplateDisplay, so each display call gets the loaded checkbox state.
            Call PropertiesDisplay(chkSaveProperties.Checked)

            chkUseTemplates.Checked = clsOptions.Instance.UseTemplates
            txtPartTemplate.Text = clsOptions.Instance.PartTemplatePath
            txtAssemblyTemplate.Text = clsOptions.Instance.AssemblyTemplatePath
            TemplateDisplay(chkUseTemplates.Checked)

            'Hide certain options from standard user
            If Not clsOptions.Instance.IsAdminUser Then
                PropertiesDisplay(False)
                TemplateDisplay(False)
            End If

            ' Stored names 1 to 3 select their own entries and anything else selects index 0.
            Select Case clsOptions.Instance.FeatureTreeName
                Case 1
                    cboTreeDisplay.SelectedIndex = 1
                Case 2
                    cboTreeDisplay.SelectedIndex = 2
                Case 3
                    cboTreeDisplay.SelectedIndex = 3
                Case Else
                    cboTreeDisplay.SelectedIndex = 0
            End Select

            If clsOptions.Instance.KeepoutsAsFeatures Then
                cboKeepouts.SelectedIndex = 1
            Else
                cboKeepouts.SelectedIndex = 0
            End If

            '----------enable option for zero height------------
            'enable modeling with housing height
            If clsOptions.Instance.ZeroHeightComponents = False Then
                cboZeroHeight.SelectedIndex = 0
            Else
                cboZeroHeight.SelectedIndex = 1
            End If

            ' There is no Case Else here, so a stored value outside 0 to 2 leaves the extrude
            ' selection as it was.
            Select Case clsOptions.Instance.ModelCopperFeaturesAs
                Case 0
                    cboExtrudes.SelectedIndex = 0
                Case 1
                    cboExtrudes.SelectedIndex = 1
                Case 2
                    cboExtrudes.SelectedIndex = 2
            End Select

            '-------prompt for top/bottom layers only PADS only------
            rdoTopBottom.Checked = clsOptions.Instance.PADSOnlyTopAndBottomLayers
            rdoFull.Checked = Not rdoTopBottom.Checked

            chkCreateTeardrops.Checked = clsOptions.Instance.PADSCreateTeardrops
            chkViaHoles.Checked = clsOptions.Instance.PADSCreateViaHoles
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Loads the export-side SOLIDWORKS options; only a stored SelectBoardFace of 1 selects the
    ''' prompt button, and every other value selects the no-prompt button.
    ''' </summary>
    Private Sub LoadSolidWorksExportData()
        Try
            Select Case clsOptions.Instance.SelectBoardFace
                Case 1
                    rbPromptFace.Checked = True
                Case Else
                    rbDontPrompt.Checked = True
            End Select

            'Feature Names Warning
            chkFeatureNameWarn.Checked = clsOptions.Instance.FeatureNamesWarning

            'UCS Name
            txtUCSName.Text = clsOptions.Instance.UCSName

            ' These assignments run after the UCS name, so an exception earlier in the Try leaves
            ' them unchanged.
            chkUseConfigNames.Checked = clsOptions.Instance.UseConfigNames
            chkIgnoreBelowBoard.Checked = clsOptions.Instance.IgnoreBelowBoardSurface
            chkIgnoreWithoutRefDes.Checked = clsOptions.Instance.IgnoreWithoutRefDes


        Catch
        End Try
    End Sub
#End Region


#End Region
End Class
