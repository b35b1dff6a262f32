' Fills every caption, label, column header and tooltip of the options dialog with text from
' clsLanguage, looking each one up by a numeric string id. It then picks each icon from the
' resource manager rm: UseNewIcons chooses between two sets of image names, and oemText adds a
' suffix to a few of them. The category buttons get rich DevComponents tooltips. Each tooltip and
' its button share one image. The About panel is built from the version resource of the calling
' assembly's file. Finally, a per-language switch places the EULA link range, sets the form width
' and, for French only, moves the folder path boxes. Every control touched here must already exist
' when this runs.
Option Strict Off
Option Explicit On

Imports cwLanguage
Imports cwOPTDEF
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports cwCADFunctions_2012.clsResources
Imports cwCADFunctions_2012.clsGenFunctions
Imports cwCADFunctions_2012.clsCADDocument
Imports cwCADFunctions_2012.clsConstants
Imports cwCADFunctions_2012.clsCADCompDoc
Imports cwDatabase_NET
Imports cwCustomControls_Net.cwForms


Partial Class frmOptions
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Translate Form"
    ' ----------------------------------------------
    ' ************ Translate Form ******************
    ' ----------------------------------------------
    Private Sub TranslateForm()
        ' AppName is passed as an extra argument after the skipped optional second parameter of
        ' langStr. The same call shape comes back below with ShortAppName, and with CADSystemName
        ' for the description.
        Me.Text = clsLanguage.langStr(369, , AppName)

        ' oemText is only ever added to the end of resource names. It stays empty for the one OEM
        ' name tested next and becomes "_OEM" for any other. For those other OEMs, each resource
        ' name it is joined to needs a matching "_OEM" entry.
        Dim oemText = ""

        If clsOptions.OEMName <> "SolidWorks" Then oemText = "_OEM"

        ' Only the text of the category buttons is set here. Their images are set further down, in
        ' the tooltip blocks, so that each button and its tooltip use the same resource.
        btnGeneral.Text = clsLanguage.langStr(817)
        btnIDFImport.Text = clsLanguage.langStr(818)
        btnIDFExport.Text = clsLanguage.langStr(819)
        btnPADSImport.Text = clsLanguage.langStr(820)
        btnPADSExport.Text = clsLanguage.langStr(1240)
        btnProStep.Text = clsLanguage.langStr(1300)
        btnSolidWorks.Text = clsLanguage.langStr(1128)
        btnSWExport.Text = clsLanguage.langStr(1129)
        btnModels.Text = clsLanguage.langStr(821)
        btnFeatures.Text = clsLanguage.langStr(822)
        btnWarnings.Text = clsLanguage.langStr(823)
        btnCompare.Text = clsLanguage.langStr(629)
        btnLibrary.Text = clsLanguage.langStr(628)
        btnThermal.Text = clsLanguage.langStr(1679)
        btnPDM.Text = clsLanguage.langStr(1212)
        btnDatabase.Text = clsLanguage.langStr(859)
        btnResources.Text = clsLanguage.langStr(825)

        ' Trailing colons and spaces are added in code, not kept in the string table. A translated
        ' entry that already ended in a colon would show it twice.
        gpSetup.Text = clsLanguage.langStr(1718) & ": "
        lblWizard.Text = clsLanguage.langStr(1719)
        lblWizard2.Text = clsLanguage.langStr(1720)
        btnShowWizard.Text = clsLanguage.langStr(1721) & "..."

        gbGeneral.Text = clsLanguage.langStr(969) & ": "
        lblDisplayUnits.Text = clsLanguage.langStr(827) & ":"
        lblColorScheme.Text = clsLanguage.langStr(828) & ":"

        gbFilters.Text = clsLanguage.langStr(2155) & ":"
        chkApplyFilters.Text = clsLanguage.langStr(2154)
        lblFiltersFile.Text = clsLanguage.langStr(2153) & ":"
        OpenFile_CW_lite.Text = clsLanguage.langStr(2320)

        ' When UseNewIcons is false, this button keeps whatever image it already had, because
        ' nothing else in this method assigns it.
        If UseNewIcons Then btnBrowseFiltersFile.Image = rm.GetObject("I_CWOpenFilters_20")

        gpTree.Text = clsLanguage.langStr(1652) & ": "
        lblTreeSortOrder.Text = clsLanguage.langStr(1653) & ": "
        lblShowComponents.Text = clsLanguage.langStr(1655) & ": "
        lblNameFirstPart.Text = clsLanguage.langStr(1656) & ": "
        ' lblNameDelimiter uses id 854, the same id as lblDelimiter in the new part naming group.
        ' Changing that entry changes both labels.
        lblNameDelimiter.Text = clsLanguage.langStr(854)
        lblNameSecondPart.Text = clsLanguage.langStr(1657) & ": "
        gbPreview.Text = clsLanguage.langStr(1658) + ": "
        chkZoomRotation.Text = clsLanguage.langStr(1713)
        chkMoveHoles.Text = clsLanguage.langStr(1524)

        lblIDFRead.Text = clsLanguage.langStr(1107)
        rdNameOnly.Text = clsLanguage.langStr(1108)
        rdNameNumber.Text = clsLanguage.langStr(1109)
        gpIDFEncode.Text = clsLanguage.langStr(1137) & ": "
        ' The word ASCII and the encoding names in parentheses are fixed literals. Only the
        ' regional word in front of each encoding name comes from the string table. The PADS
        ' encoding group below follows the same pattern.
        rbASCIIIDF.Text = "ASCII"
        rbJISIDF.Text = clsLanguage.langStr(1135) + " (Shift_JIS)"
        rbEuropeIDF.Text = clsLanguage.langStr(1136) + " (Windows 1252)"
        ' Id 1138 is shared by chkSwapName, chkSwapPADS and chkSwapPADSExport, so these three
        ' checkboxes always show the same text.
        chkSwapName.Text = clsLanguage.langStr(1138)

        gbRotations.Text = clsLanguage.langStr(830)
        lblReverse.Text = clsLanguage.langStr(831)

        gpGeneral.Text = clsLanguage.langStr(832)
        lblExportUnits.Text = clsLanguage.langStr(833)
        lblDecimalPlaces.Text = clsLanguage.langStr(834)
        lblExportDelimiter.Text = clsLanguage.langStr(835)
        lblBlankFilename.Text = clsLanguage.langStr(836)

        gpHoleExport.Text = clsLanguage.langStr(837) & ":"
        lblHoleType.Text = clsLanguage.langStr(838)
        lblHoleOwner.Text = clsLanguage.langStr(839)

        gpPADSEncode.Text = clsLanguage.langStr(1134) & ": "
        rbASCII.Text = "ASCII"
        rbJIS.Text = clsLanguage.langStr(1135) + " (Shift_JIS)"
        rbEurope.Text = clsLanguage.langStr(1136) + " (Windows 1252)"
        lblPADSPrefix.Text = clsLanguage.langStr(840)
        chkSwapPADS.Text = clsLanguage.langStr(1138)
        chkViaMultipleLayer.Text = clsLanguage.langStr(2408)
        chkIgnoreDecal.Text = clsLanguage.langStr(2502)

        lblPADSUnits.Text = clsLanguage.langStr(1241)
        chkSwapPADSExport.Text = clsLanguage.langStr(1138)

        chkUseEDMD.Text = clsLanguage.langStr(1333)
        lblEDMDUnits.Text = clsLanguage.langStr(1352)
        ' The EDMD delimiter label reuses id 835 from lblExportDelimiter.
        lblEDMDDelimiter.Text = clsLanguage.langStr(835)

        lblProStepVersion.Text = clsLanguage.langStr(1301)
        chkOpenProStepAutomatically.Text = clsLanguage.langStr(1307)
        chkSync.Text = clsLanguage.langStr(1415)

        lblSharedfolder.Text = clsLanguage.langStr(1303)
        chkEmailBased.Text = clsLanguage.langStr(1304)
        lblReceiverEmail.Text = clsLanguage.langStr(1306)

        chkAnimate.Text = clsLanguage.langStr(1369)
        chkEDMDRotation.Text = clsLanguage.langStr(1422)
        chkChangeInSW.Text = clsLanguage.langStr(1423)

        gpFileFormat.Text = clsLanguage.langStr(1673) & ": "
        ' The file extension at the start of each option is a literal. Only the description in
        ' parentheses is translated.
        rbIDX.Text = "*.idx (" & clsLanguage.langStr(1675) & ")"
        rbIDZ.Text = "*.idz (" & clsLanguage.langStr(1674) & ")"

        gpChangeFiles.Text = clsLanguage.langStr(1676) & ": "
        rbCreateNew.Text = clsLanguage.langStr(1677)
        rbAddtoFile.Text = clsLanguage.langStr(1678)

        chkShowCreation.Text = clsLanguage.langStr(841)
        chkConstrainGeometry.Text = clsLanguage.langStr(842)
        chkFixComponents.Text = clsLanguage.langStr(843)
        chkSetConfigurationToPart.Text = clsLanguage.langStr(844)
        chkAddCWX.Text = clsLanguage.langStr(1219)
        chkSaveProperties.Text = clsLanguage.langStr(845)

        lblPropPackageName.Text = clsLanguage.langStr(807) & ":"
        lblPropPartNumber.Text = clsLanguage.langStr(286) & ":"
        lblPropCptHeight.Text = clsLanguage.langStr(813) & ":"

        chkUseTemplates.Text = clsLanguage.langStr(847)
        lblPartTemplate.Text = clsLanguage.langStr(848) & ":"
        lblAssemblyTemplate.Text = clsLanguage.langStr(849) & ":"
        lblTree.Text = clsLanguage.langStr(850)
        lblKeepIn.Text = clsLanguage.langStr(851)
        lblZeroHeight.Text = clsLanguage.langStr(852)

        ' The part and assembly template browse buttons only get new images in new-icon mode.
        ' Their tooltips below are set in both modes.
        If UseNewIcons Then
            btnPartTempBrowse.Image = rm.GetObject("SW_Part_20")
            btnAssemTempBrowse.Image = rm.GetObject("SW_Assy_20")
        End If

        ' These plain tooltips go through ToolTip1. They are separate from the SuperTooltip1 rich
        ' tooltips attached to the category buttons later.
        ToolTip1.SetToolTip(btnPartTempBrowse, clsLanguage.langStr(1009))
        ToolTip1.SetToolTip(btnAssemTempBrowse, clsLanguage.langStr(1010))


        lblExtrudes.Text = clsLanguage.langStr(1525) & ":"
        gpConductiveLayers.Text = clsLanguage.langStr(1568) & ":"
        rdoFull.Text = clsLanguage.langStr(1566)
        rdoTopBottom.Text = clsLanguage.langStr(1567)
        chkCreateTeardrops.Text = clsLanguage.langStr(1569)
        chkViaHoles.Text = clsLanguage.langStr(1570)

        chkUseConfigNames.Text = clsLanguage.langStr(1011)

        gbFacePrompt.Text = clsLanguage.langStr(1124)
        rbDontPrompt.Text = clsLanguage.langStr(1125)
        rbPromptFace.Text = clsLanguage.langStr(1126)

        gbExport.Text = clsLanguage.langStr(1116) & ":"
        rbIgnore.Text = clsLanguage.langStr(1117)
        rbUseEdges.Text = clsLanguage.langStr(1118)
        ' rbPrompt reuses id 1126 from rbPromptFace, so both prompt options read the same.
        rbPrompt.Text = clsLanguage.langStr(1126)

        gbExportWizard.Text = clsLanguage.langStr(1722) & ": "
        chkFeatureNameWarn.Text = clsLanguage.langStr(1723)
        lblUCSName.Text = clsLanguage.langStr(1211)

        chkIgnoreBelowBoard.Text = clsLanguage.langStr(1920)
        chkIgnoreWithoutRefDes.Text = clsLanguage.langStr(2712)

        ' Group titles that name the product pass ShortAppName as the extra argument to langStr.
        gbNameNewParts.Text = clsLanguage.langStr(370, , ShortAppName) & " "
        lblFirstPart.Text = clsLanguage.langStr(853)
        lblDelimiter.Text = clsLanguage.langStr(854)
        lblSecondPart.Text = clsLanguage.langStr(855)
        lblRemove.Text = clsLanguage.langStr(856)
        gbOrientation.Text = clsLanguage.langStr(857)
        lblOrientation.Text = clsLanguage.langStr(815) & ":"

        gbFolders.Text = clsLanguage.langStr(371, , ShortAppName) & " "
        lblScheme.Text = clsLanguage.langStr(858)
        lblDatabase.Text = clsLanguage.langStr(859) & ":"
        lblComponents.Text = clsLanguage.langStr(581) & ":"
        lblBoards.Text = clsLanguage.langStr(578) & ":"
        lblOutlines.Text = clsLanguage.langStr(624) & ":"
        lblDecals.Text = clsLanguage.langStr(2110) & ":"
        lblAssymodels.Text = clsLanguage.langStr(2149) & ":"
        lblFilters.Text = clsLanguage.langStr(2152) & ":"
        lblAdminlocation.Text = clsLanguage.langStr(2311) & ":"
        gbAdminFileName.Text = clsLanguage.langStr(2312) & ":"

        ' btnLibrary and btnModels get their button images only here. Their tooltip blocks below
        ' set just the tooltip body image, so when UseNewIcons is false these two buttons keep
        ' whatever image they already had.
        If UseNewIcons Then
            btnAdd.Image = rm.GetObject("I_CWAdd_20")
            btnDelete.Image = rm.GetObject("Delete_20")
            btnOpenDatabase.Image = rm.GetObject("I_Folder_20")
            btnOpenComponents.Image = rm.GetObject("I_Folder_20")
            btnOpenBoardPart.Image = rm.GetObject("I_Folder_20")
            btnOpenOutlines.Image = rm.GetObject("I_Folder_20")
            btnBrowseFiltersFolder.Image = rm.GetObject("I_CWOpenFilters_20")
            btnOpenAssyModels.Image = rm.GetObject("I_Folder_20")
            btnOpenDecals.Image = rm.GetObject("I_Folder_20")
            btnLibrary.Image = rm.GetObject("I_Library_20")
            btnModels.Image = rm.GetObject("I_Model_20")
            btnAdminLocation.Image = rm.GetObject("I_Folder_20")
        End If

        ' The folder button tooltips are assigned whatever the icon mode.
        ToolTip1.SetToolTip(btnAdd, clsLanguage.langStr(998))
        ToolTip1.SetToolTip(btnDelete, clsLanguage.langStr(999))
        ToolTip1.SetToolTip(btnOpenDatabase, clsLanguage.langStr(1000))
        ToolTip1.SetToolTip(btnOpenComponents, clsLanguage.langStr(1001))
        ToolTip1.SetToolTip(btnOpenBoardPart, clsLanguage.langStr(1002))
        ToolTip1.SetToolTip(btnOpenOutlines, clsLanguage.langStr(1003))
        ToolTip1.SetToolTip(btnBrowseFiltersFolder, clsLanguage.langStr(2148))
        ToolTip1.SetToolTip(btnOpenAssyModels, clsLanguage.langStr(2150))
        ToolTip1.SetToolTip(btnOpenDecals, clsLanguage.langStr(2151))
        ToolTip1.SetToolTip(btnAdminLocation, clsLanguage.langStr(2321))

        ' Columns are addressed by position 0 to 3, so lvColours must already have at least four
        ' columns when this runs.
        lvColours.Columns(0).Text = clsLanguage.langStr(860)
        lvColours.Columns(1).Text = clsLanguage.langStr(861)
        lvColours.Columns(2).Text = clsLanguage.langStr(622)
        lvColours.Columns(3).Text = clsLanguage.langStr(862)

        gpPreview.Text = clsLanguage.langStr(863)
        lblPreviewColour.Text = clsLanguage.langStr(864)
        lblPreviewTrans.Text = clsLanguage.langStr(865)


        gpModel.Text = clsLanguage.langStr(866)
        lblModelColour.Text = clsLanguage.langStr(867)
        lblModelTrans.Text = clsLanguage.langStr(868)
        lblCADFeature.Text = clsLanguage.langStr(869)


        gpColour.Text = clsLanguage.langStr(870)
        rdColourByName.Text = clsLanguage.langStr(871)
        rdColourByNumber.Text = clsLanguage.langStr(872)

        gbWarnings.Text = clsLanguage.langStr(823) & ": "

        ' Here + joins two String values, which gives the same result as the & used elsewhere.
        lblWarnings.Text = clsLanguage.langStr(372, , ShortAppName) + " "
        lblNewComponents.Text = clsLanguage.langStr(873)
        lblDrilledHoles.Text = clsLanguage.langStr(874)
        lblKeepout.Text = clsLanguage.langStr(875)
        lblTraces.Text = clsLanguage.langStr(592)
        lblPads.Text = clsLanguage.langStr(593)
        lblFilledAreas.Text = clsLanguage.langStr(594)
        lblNotes.Text = clsLanguage.langStr(595)

        gbPrompt.Text = clsLanguage.langStr(876) & ": "

        chkBoardSave.Text = clsLanguage.langStr(877)
        chkComponentSave.Text = clsLanguage.langStr(878)


        gpProgressOptions.Text = clsLanguage.langStr(1229) & ": "
        rbShowAll.Text = clsLanguage.langStr(1230)
        rbShowWarnings.Text = clsLanguage.langStr(1231)
        chkPromptOnError.Text = clsLanguage.langStr(1232)

        lblLibraryMatch.Text = clsLanguage.langStr(879)
        lblLibDelimiter.Text = clsLanguage.langStr(1053)
        chkDBIntegrity.Text = clsLanguage.langStr(880)
        chkShowOffsets.Text = clsLanguage.langStr(1210)
        chkAddOnExport.Text = clsLanguage.langStr(1239)
        chkVerifyComponents.Text = clsLanguage.langStr(2111)

        lblLibOverwrite.Text = clsLanguage.langStr(1213) & ": "
        rdAlwaysOverwrite.Text = clsLanguage.langStr(1214)
        rdNeverOverwrite.Text = clsLanguage.langStr(1215)
        rdPromptOverwrite.Text = clsLanguage.langStr(1216)

        chkUseEnterprise.Text = clsLanguage.langStr(1139)
        lblEnterpriseVault.Text = clsLanguage.langStr(1140) & ":"
        lblSQLInstructions.Text = clsLanguage.langStr(886)
        lblSeeHelp.Text = clsLanguage.langStr(887)
        rdUseAccess.Text = clsLanguage.langStr(888)
        rdUseSQLServer.Text = clsLanguage.langStr(889)
        lblServerName.Text = clsLanguage.langStr(890) & ":"
        chkSQLWinAuth.Text = clsLanguage.langStr(891)
        lblSQLUsername.Text = clsLanguage.langStr(892) & ":"
        lblSQLPassword.Text = clsLanguage.langStr(893) & ":"
        btnSQLTest.Text = clsLanguage.langStr(894)

        ' The About panel title and description are built from the application name values, with
        ' ShortAppName and CADSystemName both passed to string 373.
        gpAbout.Text = clsLanguage.langStr(374, , AppName)
        lblDescription.Text = clsLanguage.langStr(373, , ShortAppName, CADSystemName)

        Dim uIDFileInfo As FileVersionInfo
        ' GetCallingAssembly returns the assembly of the method that called TranslateForm.
        ' LegalCopyright and FileMajorPart below both come from that file's version resource.
        uIDFileInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetCallingAssembly.Location)

        lblCopyRight.Text = uIDFileInfo.LegalCopyright & " " & clsLanguage.langStr(2166, False)



        ' The version line is string 897, a space, the file's major version number, and then
        ' whatever GetSWMinorVersion returns, with no separator added. For example, major part 30
        ' followed by a returned ".2" would show "30.2". Any dot or space between the two parts
        ' therefore has to come from that function.
        Dim swMinorVersion As String = GetSWMinorVersion()
        lblVersion.Text = clsLanguage.langStr(897) & " " & uIDFileInfo.FileMajorPart & swMinorVersion
        lblCopyrightWarn.Text = clsLanguage.langStr(898)

        ' A LinkArea takes a start index and a length within the label text. For example, the
        ' default (48, 26) makes characters 48 through 73 of string 899 clickable. The values are
        ' hard-coded per language, so changing a translation of string 899 requires checking its
        ' range here as well.
        lblEULA.Text = clsLanguage.langStr(899)
        ' Every branch sets the form width: 660 for all languages except spanish, which gets 680.
        ' Case Else handles every language key not listed, and a listed key only takes its own
        ' branch when CurrentLanguage holds exactly that spelling.
        Select Case clsLanguage.CurrentLanguage
            Case "chinese"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(0, 19)
                Me.Width = 660
            Case "chinese-simplified"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(0, 18)
                Me.Width = 660
            Case "czech"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(47, 39)
                Me.Width = 660
            Case "french"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(76, 26)
                ' In French only, the folder path text boxes are moved so they start just after
                ' lblAssymodels. iTempAssy keeps the starting Left of txtAssymodels so the shift
                ' can be measured.
                Dim iTempAssy As Integer = txtAssymodels.Left

                ' The new left edge is 5 pixels past the label's right edge. The shift is read
                ' from txtAssymodels after it has moved, as new Left minus iTempAssy, and the same
                ' shift is then applied to every box.
                Dim iAdjustLeft As Integer = lblAssymodels.Right + 5
                txtAssymodels.Left = iAdjustLeft
                ' Shrinking the width by the shift keeps the right edge in place. For example,
                ' with Left 120 and lblAssymodels.Right 135, the new Left is 140, the shift is 20
                ' and the width drops by 20. A label narrower than the old gap gives a negative
                ' shift, which widens the boxes instead.
                txtAssymodels.Width -= (txtAssymodels.Left - iTempAssy)
                ' Each remaining box gets the new Left and loses the shift measured on
                ' txtAssymodels. Their right edges stay put only if they started at the same Left
                ' as txtAssymodels. If TranslateForm runs again without the label changing size,
                ' the shift is 0, so the boxes do not move further.
                txtFiltersFolderPath.Left = iAdjustLeft
                txtFiltersFolderPath.Width -= (txtAssymodels.Left - iTempAssy)

                txtDecalsPath.Left = iAdjustLeft
                txtDecalsPath.Width -= (txtAssymodels.Left - iTempAssy)


                txtOutlinesPath.Left = iAdjustLeft
                txtOutlinesPath.Width -= (txtAssymodels.Left - iTempAssy)
                txtBoardPath.Left = iAdjustLeft
                txtBoardPath.Width -= (txtAssymodels.Left - iTempAssy)
                txtComponentPath.Left = iAdjustLeft
                txtComponentPath.Width -= (txtAssymodels.Left - iTempAssy)
                txtDatabasePath.Left = iAdjustLeft
                txtDatabasePath.Width -= (txtAssymodels.Left - iTempAssy)
                ' The French branch sets the same form width as most other languages. The box
                ' moves above are its only extra step.
                Me.Width = 660
            Case "german"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(41, 26)
                Me.Width = 660
            Case "italian"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(47, 42)
                Me.Width = 660
            Case "japanese"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(0, 38)
                Me.Width = 660
            Case "korean"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(0, 36)
                Me.Width = 660
            Case "polish"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(0, 91)
                Me.Width = 660
            Case "portugese-brazilian"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(56, 36)
                Me.Width = 660
            Case "russian"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(0, 95)
                Me.Width = 660
            Case "spanish"
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(73, 39)
                Me.Width = 680
            Case Else
                lblEULA.LinkArea = New System.Windows.Forms.LinkArea(48, 26)
                Me.Width = 660
        End Select

        lblCompare.Text = clsLanguage.langStr(1093)
        rdIncluded.Text = clsLanguage.langStr(1094)
        rdExcluded.Text = clsLanguage.langStr(1095)

        ' The reset, settings and dialog buttons get text only. Nothing in this method assigns
        ' their images.
        btnResetAll.Text = clsLanguage.langStr(902)
        btnReset.Text = clsLanguage.langStr(966)
        btnResetFolders.Text = clsLanguage.langStr(967)
        btnResetFeatures.Text = clsLanguage.langStr(968)
        btnResetThermalProperties.Text = clsLanguage.langStr(1711)

        btnSettings.Text = clsLanguage.langStr(2112)
        btnLoadSettings.Text = clsLanguage.langStr(2113)

        btnSaveSettings.Text = clsLanguage.langStr(2114)

        ' OK and Cancel use ids 724 and 719.
        btnOK.Text = clsLanguage.langStr(724)
        btnCancel.Text = clsLanguage.langStr(719)

        'Setting the supertooltip messages
        Dim SuperTooltip1_TooltipInfo1 As New DevComponents.DotNetBar.SuperTooltipInfo
        ' Each block that follows builds one yellow SuperTooltipInfo with a header and body from
        ' the string table. It picks one image name per icon mode, uses it for both the tooltip
        ' body and the button, and then attaches the tooltip to the button.
        SuperTooltip1_TooltipInfo1.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        ' Header id 969 is the same entry used for the gbGeneral title, so the tooltip header and
        ' group title change together.
        SuperTooltip1_TooltipInfo1.HeaderText = clsLanguage.langStr(969)
        SuperTooltip1_TooltipInfo1.BodyText = clsLanguage.langStr(970)
        If UseNewIcons Then
            SuperTooltip1_TooltipInfo1.BodyImage = rm.GetObject("I_CWChip_20")
            btnGeneral.Image = rm.GetObject("I_CWChip_20")
        Else
            SuperTooltip1_TooltipInfo1.BodyImage = rm.GetObject("CircuitWorks_16x16")
            btnGeneral.Image = rm.GetObject("CircuitWorks_16x16")
        End If
        ' Every tooltip in this method is registered on the single SuperTooltip1 component. The
        ' numbers in the later variable names are only local names and do not refer to separate
        ' components.
        SuperTooltip1.SetSuperTooltip(btnGeneral, SuperTooltip1_TooltipInfo1)

        Dim SuperTooltip2_TooltipInfo2 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip2_TooltipInfo2.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip2_TooltipInfo2.HeaderText = clsLanguage.langStr(971)
        SuperTooltip2_TooltipInfo2.BodyText = clsLanguage.langStr(972)
        If UseNewIcons Then
            SuperTooltip2_TooltipInfo2.BodyImage = rm.GetObject("Open_20")
            btnIDFImport.Image = rm.GetObject("Open_20")
        Else
            SuperTooltip2_TooltipInfo2.BodyImage = rm.GetObject("Open_16x16")
            btnIDFImport.Image = rm.GetObject("Open_16x16")
        End If
        ' This tooltip is again attached through SuperTooltip1, with the Open image set both as
        ' the button image and as the tooltip body.
        SuperTooltip1.SetSuperTooltip(btnIDFImport, SuperTooltip2_TooltipInfo2)

        Dim SuperTooltip3_TooltipInfo3 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip3_TooltipInfo3.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip3_TooltipInfo3.HeaderText = clsLanguage.langStr(973)
        SuperTooltip3_TooltipInfo3.BodyText = clsLanguage.langStr(974)
        If UseNewIcons Then
            SuperTooltip3_TooltipInfo3.BodyImage = rm.GetObject("Save_20")
            btnIDFExport.Image = rm.GetObject("Save_20")
        Else
            SuperTooltip3_TooltipInfo3.BodyImage = rm.GetObject("Save_16x16")
            btnIDFExport.Image = rm.GetObject("Save_16x16")
        End If
        ' The IDF and PADS export buttons use the Save images, and the two import buttons use the
        ' Open images.
        SuperTooltip1.SetSuperTooltip(btnIDFExport, SuperTooltip3_TooltipInfo3)

        Dim SuperTooltip4_TooltipInfo4 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip4_TooltipInfo4.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip4_TooltipInfo4.HeaderText = clsLanguage.langStr(975)
        SuperTooltip4_TooltipInfo4.BodyText = clsLanguage.langStr(976)
        If UseNewIcons Then
            SuperTooltip4_TooltipInfo4.BodyImage = rm.GetObject("Open_20")
            btnPADSImport.Image = rm.GetObject("Open_20")
        Else
            SuperTooltip4_TooltipInfo4.BodyImage = rm.GetObject("Open_16x16")
            btnPADSImport.Image = rm.GetObject("Open_16x16")
        End If
        SuperTooltip1.SetSuperTooltip(btnPADSImport, SuperTooltip4_TooltipInfo4)

        Dim SuperTooltip5_TooltipInfo5 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip5_TooltipInfo5.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip5_TooltipInfo5.HeaderText = clsLanguage.langStr(1242)
        SuperTooltip5_TooltipInfo5.BodyText = clsLanguage.langStr(1243)
        If UseNewIcons Then
            SuperTooltip5_TooltipInfo5.BodyImage = rm.GetObject("Save_20")
            btnPADSExport.Image = rm.GetObject("Save_20")
        Else
            SuperTooltip5_TooltipInfo5.BodyImage = rm.GetObject("Save_16x16")
            btnPADSExport.Image = rm.GetObject("Save_16x16")
        End If
        SuperTooltip1.SetSuperTooltip(btnPADSExport, SuperTooltip5_TooltipInfo5)


        Dim SuperTooltip7_TooltipInfo7 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip7_TooltipInfo7.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip7_TooltipInfo7.HeaderText = clsLanguage.langStr(1311)
        SuperTooltip7_TooltipInfo7.BodyText = clsLanguage.langStr(1312)
        If UseNewIcons Then
            SuperTooltip7_TooltipInfo7.BodyImage = rm.GetObject("I_CWEDMD_20")
            btnProStep.Image = rm.GetObject("I_CWEDMD_20")
        Else
            SuperTooltip7_TooltipInfo7.BodyImage = rm.GetObject("EDMD")
            btnProStep.Image = rm.GetObject("EDMD")
        End If
        ' The EDMD button takes its images from the I_CWEDMD_20 and EDMD resources rather than
        ' from a name with a size suffix.
        SuperTooltip1.SetSuperTooltip(btnProStep, SuperTooltip7_TooltipInfo7)

        Dim SuperTooltip8_TooltipInfo8 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip8_TooltipInfo8.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip8_TooltipInfo8.HeaderText = clsLanguage.langStr(1130)
        SuperTooltip8_TooltipInfo8.BodyText = clsLanguage.langStr(978)
        If UseNewIcons Then
            ' The OEM suffix is added in both icon modes for this button and for btnSWExport. Both
            ' the new-style and the old-style names therefore need "_OEM" variants for other OEMs.
            SuperTooltip8_TooltipInfo8.BodyImage = rm.GetObject("i_cwtosw_20" & oemText)
            btnSolidWorks.Image = rm.GetObject("i_cwtosw_20" & oemText)
        Else
            SuperTooltip8_TooltipInfo8.BodyImage = rm.GetObject("To_SW" & oemText)
            btnSolidWorks.Image = rm.GetObject("To_SW" & oemText)
        End If
        SuperTooltip1.SetSuperTooltip(btnSolidWorks, SuperTooltip8_TooltipInfo8)


        Dim SuperTooltip9_TooltipInfo9 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip9_TooltipInfo9.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip9_TooltipInfo9.HeaderText = clsLanguage.langStr(1131)
        SuperTooltip9_TooltipInfo9.BodyText = clsLanguage.langStr(1132)
        If UseNewIcons Then
            SuperTooltip9_TooltipInfo9.BodyImage = rm.GetObject("i_cwfromsw_20" & oemText)
            btnSWExport.Image = rm.GetObject("i_cwfromsw_20" & oemText)
        Else
            SuperTooltip9_TooltipInfo9.BodyImage = rm.GetObject("From_SW" & oemText)
            btnSWExport.Image = rm.GetObject("From_SW" & oemText)
        End If
        SuperTooltip1.SetSuperTooltip(btnSWExport, SuperTooltip9_TooltipInfo9)

        Dim SuperTooltip10_TooltipInfo10 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip10_TooltipInfo10.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip10_TooltipInfo10.HeaderText = clsLanguage.langStr(979)
        SuperTooltip10_TooltipInfo10.BodyText = clsLanguage.langStr(980)
        If UseNewIcons Then
            ' This block sets only the tooltip body image. The suffix is added to the new-style
            ' model name here but not to the old-style one, and not to the btnModels image set in
            ' the folder block above.
            SuperTooltip10_TooltipInfo10.BodyImage = rm.GetObject("I_Model_20" & oemText)
        Else
            SuperTooltip10_TooltipInfo10.BodyImage = rm.GetObject("Model_16x16")
        End If
        SuperTooltip1.SetSuperTooltip(btnModels, SuperTooltip10_TooltipInfo10)

        Dim SuperTooltip11_TooltipInfo11 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip11_TooltipInfo11.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip11_TooltipInfo11.HeaderText = clsLanguage.langStr(981)
        SuperTooltip11_TooltipInfo11.BodyText = clsLanguage.langStr(982)
        If UseNewIcons Then
            SuperTooltip11_TooltipInfo11.BodyImage = rm.GetObject("I_CWColours_20")
            btnFeatures.Image = rm.GetObject("I_CWColours_20")
        Else
            SuperTooltip11_TooltipInfo11.BodyImage = rm.GetObject("colours")
            btnFeatures.Image = rm.GetObject("colours")
        End If
        SuperTooltip1.SetSuperTooltip(btnFeatures, SuperTooltip11_TooltipInfo11)


        Dim SuperTooltip12_TooltipInfo12 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip12_TooltipInfo12.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip12_TooltipInfo12.HeaderText = clsLanguage.langStr(983)
        SuperTooltip12_TooltipInfo12.BodyText = clsLanguage.langStr(984)
        If UseNewIcons Then
            SuperTooltip12_TooltipInfo12.BodyImage = rm.GetObject("I_Warning_20")
            btnWarnings.Image = rm.GetObject("I_Warning_20")
        Else
            SuperTooltip12_TooltipInfo12.BodyImage = rm.GetObject("Warnings")
            btnWarnings.Image = rm.GetObject("Warnings")
        End If
        ' The warnings button and its tooltip share the I_Warning_20 or Warnings image, depending
        ' on the icon mode.
        SuperTooltip1.SetSuperTooltip(btnWarnings, SuperTooltip12_TooltipInfo12)


        Dim SuperTooltip13_TooltipInfo13 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip13_TooltipInfo13.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip13_TooltipInfo13.HeaderText = clsLanguage.langStr(985)
        SuperTooltip13_TooltipInfo13.BodyText = clsLanguage.langStr(986)
        If UseNewIcons Then
            SuperTooltip13_TooltipInfo13.BodyImage = rm.GetObject("compare_20")
            btnCompare.Image = rm.GetObject("compare_20")
        Else
            SuperTooltip13_TooltipInfo13.BodyImage = rm.GetObject("Compare_16x16")
            btnCompare.Image = rm.GetObject("Compare_16x16")
        End If
        SuperTooltip1.SetSuperTooltip(btnCompare, SuperTooltip13_TooltipInfo13)

        Dim SuperTooltip14_TooltipInfo14 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip14_TooltipInfo14.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip14_TooltipInfo14.HeaderText = clsLanguage.langStr(987)
        SuperTooltip14_TooltipInfo14.BodyText = clsLanguage.langStr(988)
        If UseNewIcons Then
            ' Like the models block, this block only sets the tooltip body for btnLibrary. The
            ' button's own image comes from the folder block above.
            SuperTooltip14_TooltipInfo14.BodyImage = rm.GetObject("I_Library_20")
        Else
            SuperTooltip14_TooltipInfo14.BodyImage = rm.GetObject("Library_16x16")
        End If
        SuperTooltip1.SetSuperTooltip(btnLibrary, SuperTooltip14_TooltipInfo14)

        ' The thermal button's tooltip header and body use ids 1680 and 1681, next to the 1679
        ' used for its caption.
        Dim SuperTooltip_ThermalProperties As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip_ThermalProperties.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip_ThermalProperties.HeaderText = clsLanguage.langStr(1680)
        SuperTooltip_ThermalProperties.BodyText = clsLanguage.langStr(1681)
        If UseNewIcons Then
            SuperTooltip_ThermalProperties.BodyImage = rm.GetObject("properties_20")
            btnThermal.Image = rm.GetObject("properties_20")
        Else
            SuperTooltip_ThermalProperties.BodyImage = rm.GetObject("Properties")
            btnThermal.Image = rm.GetObject("Properties")
        End If
        SuperTooltip1.SetSuperTooltip(btnThermal, SuperTooltip_ThermalProperties)

        ' The PDM tooltip uses ids 1217 and 1218, and its button caption uses 1212.
        Dim SuperTooltip_PDM As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip_PDM.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip_PDM.HeaderText = clsLanguage.langStr(1217)
        SuperTooltip_PDM.BodyText = clsLanguage.langStr(1218)
        If UseNewIcons Then
            SuperTooltip_PDM.BodyImage = rm.GetObject("I_CWPDM_20")
            btnPDM.Image = rm.GetObject("I_CWPDM_20")
        Else
            SuperTooltip_PDM.BodyImage = rm.GetObject("PDMWorks")
            btnPDM.Image = rm.GetObject("PDMWorks")
        End If
        SuperTooltip1.SetSuperTooltip(btnPDM, SuperTooltip_PDM)

        Dim SuperTooltip15_TooltipInfo15 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip15_TooltipInfo15.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        SuperTooltip15_TooltipInfo15.HeaderText = clsLanguage.langStr(989)
        SuperTooltip15_TooltipInfo15.BodyText = clsLanguage.langStr(990)
        If UseNewIcons Then
            SuperTooltip15_TooltipInfo15.BodyImage = rm.GetObject("I_CWDatabase_20")
            btnDatabase.Image = rm.GetObject("I_CWDatabase_20")
        Else
            SuperTooltip15_TooltipInfo15.BodyImage = rm.GetObject("Database")
            btnDatabase.Image = rm.GetObject("Database")
        End If
        SuperTooltip1.SetSuperTooltip(btnDatabase, SuperTooltip15_TooltipInfo15)

        Dim SuperTooltip16_TooltipInfo16 As New DevComponents.DotNetBar.SuperTooltipInfo
        SuperTooltip16_TooltipInfo16.Color = DevComponents.DotNetBar.eTooltipColor.Yellow
        ' The header reuses id 825, the same text as the btnResources caption.
        SuperTooltip16_TooltipInfo16.HeaderText = clsLanguage.langStr(825)
        SuperTooltip16_TooltipInfo16.BodyText = clsLanguage.langStr(991)
        If UseNewIcons Then
            SuperTooltip16_TooltipInfo16.BodyImage = rm.GetObject("I_SolidWorksResources_20")
            btnResources.Image = rm.GetObject("I_SolidWorksResources_20")
        Else
            SuperTooltip16_TooltipInfo16.BodyImage = rm.GetObject("Resources_16x16")
            btnResources.Image = rm.GetObject("Resources_16x16")
        End If
        SuperTooltip1.SetSuperTooltip(btnResources, SuperTooltip16_TooltipInfo16)

        ' These two checkbox captions do not depend on the tooltip setup above, so where they sit
        ' in the method does not affect the result.
        chkBoardProperties.Text = clsLanguage.langStr(1714)
        chkComponentProperties.Text = clsLanguage.langStr(1715)

    End Sub

#End Region
End Class
