' Keeps the folders-and-templates part of the options form in step with the shared
' clsLocalOptions.Instance object, covering seven library folders, the part and assembly
' templates, the filter file and the admin XML location. Selecting a folder scheme in
' cboFolderScheme stores its index as CurrentSchemeNo, fills in defaults for missing paths and
' shows each path in its box. Each box shows a compacted path, while the full path goes into the
' box's Tag and tooltip. Browse buttons and LostFocus handlers write a changed folder straight
' into Schemes(CurrentSchemeNo), so a scheme must be selected before they run. Adding a scheme
' copies the full paths from the Tags, and both adding and deleting end with a call to
' LoadModelsData.
Imports cwLanguage.clsLanguage
Imports DevComponents.DotNetBar
Imports swCADFunc.clsSWFunc
Imports cwOptions.clsCWOptions
Imports cwOPTDEF

Partial Public Class frmOptions
    Inherits Office2007Form

#Region "Events"
    ''' <summary>
    ''' Shows the picture for the chosen orientation. Indices 0 to 5 map to resources numbered 1 to
    ''' 6, taken from the newer icon set when UseNewIcons is set and from the older set otherwise.
    ''' For example, index 2 with UseNewIcons loads "I_CWOrientation3_20", and without it loads
    ''' "Orientation_3". Any other index, including -1 when nothing is selected, matches no case and
    ''' leaves the current picture as it is.
    ''' </summary>
    Private Sub cboOrientation_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles cboOrientation.SelectedIndexChanged
        Select Case cboOrientation.SelectedIndex
            Case 0
                If UseNewIcons Then
                    pbOrientation.Image = rm.GetObject("I_CWOrientation1_20")
                Else
                    pbOrientation.Image = rm.GetObject("Orientation_1")
                End If
            Case 1
                If UseNewIcons Then
                    pbOrientation.Image = rm.GetObject("I_CWOrientation2_20")
                Else
                    pbOrientation.Image = rm.GetObject("Orientation_2")
                End If
            Case 2
                If UseNewIcons Then
                    pbOrientation.Image = rm.GetObject("I_CWOrientation3_20")
                Else
                    pbOrientation.Image = rm.GetObject("Orientation_3")
                End If
            Case 3
                If UseNewIcons Then
                    pbOrientation.Image = rm.GetObject("I_CWOrientation4_20")
                Else
                    pbOrientation.Image = rm.GetObject("Orientation_4")
                End If
            Case 4
                If UseNewIcons Then
                    pbOrientation.Image = rm.GetObject("I_CWOrientation5_20")
                Else
                    pbOrientation.Image = rm.GetObject("Orientation_5")
                End If
            Case 5
                If UseNewIcons Then
                    pbOrientation.Image = rm.GetObject("I_CWOrientation6_20")
                Else
                    pbOrientation.Image = rm.GetObject("Orientation_6")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enables or disables the template controls to match the check box; unchecking also empties
    ''' both template boxes through TemplateDisplay.
    ''' </summary>
    Private Sub chkUseTemplates_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles chkUseTemplates.CheckedChanged
        TemplateDisplay(chkUseTemplates.Checked)
    End Sub

    ''' <summary>
    ''' False selects the part template filter; whatever BrowseTemplateFolder returns replaces the
    ''' box text.
    ''' </summary>
    Private Sub btnPartTempBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnPartTempBrowse.Click
        txtPartTemplate.Text = BrowseTemplateFolder(False)
    End Sub

    ''' <summary>
    ''' True selects the assembly template filter and title.
    ''' </summary>
    Private Sub btnAssemTempBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnAssemTempBrowse.Click
        txtAssemblyTemplate.Text = BrowseTemplateFolder(True)
    End Sub
#End Region
#Region "Private Subs and Functions"
    ''' <summary>
    ''' Enables or disables the label, text box and browse button for both templates together. On
    ''' False both paths are also cleared, so unchecking and then re-checking leaves the boxes
    ''' empty; this method keeps no copy of the old paths.
    ''' </summary>
    Private Sub TemplateDisplay(ByVal bVal As Boolean)
        lblPartTemplate.Enabled = bVal
        txtPartTemplate.Enabled = bVal
        btnPartTempBrowse.Enabled = bVal

        lblAssemblyTemplate.Enabled = bVal
        txtAssemblyTemplate.Enabled = bVal
        btnAssemTempBrowse.Enabled = bVal

        If Not bVal Then
            txtPartTemplate.Text = ""
            txtAssemblyTemplate.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the filter file controls together. Unlike TemplateDisplay, it leaves the
    ''' path text in place when disabling.
    ''' </summary>
    Private Sub ApplyFiltersDisplay(ByVal filterStatusVal As Boolean)
        lblFiltersFile.Enabled = filterStatusVal
        txtFiltersFileLocation.Enabled = filterStatusVal
        btnBrowseFiltersFile.Enabled = filterStatusVal
    End Sub

    ''' <summary>
    ''' Lets the user pick one template file rather than a folder: Assem True shows only .asmdot
    ''' files, False only .prtdot files. The title comes from language string 400 or 401, and the
    ''' full chosen file name is returned.
    ''' </summary>
    Private Function BrowseTemplateFolder(ByVal Assem As Boolean) As String
        Dim fDiag As OpenFileDialog
        fDiag = New OpenFileDialog()
        If Assem Then
            fDiag.Title = langStr(400)
            fDiag.Filter = "Assembly templates (*.asmdot)|*.asmdot"
        Else
            fDiag.Title = langStr(401)
            fDiag.Filter = "Part templates (*.prtdot)|*.prtdot"
        End If
        ' Cancel returns the template already in the box, which the browse buttons assign back.
        If fDiag.ShowDialog() = DialogResult.Cancel Then
            Return If(Assem, txtAssemblyTemplate.Text, txtPartTemplate.Text)
        Else
            Return fDiag.FileName
        End If
    End Function

    ''' <summary>
    ''' Lets the user pick a single filter file. The dialog title is language string 24, with
    ''' ShortAppName passed to langStr alongside it.
    ''' </summary>
    Private Function BrowseFiltersFolder() As String
        Dim fDiag As OpenFileDialog
        fDiag = New OpenFileDialog()
        fDiag.Title = langStr(24, ShortAppName)
        ' The filter limits the choice to .cwf files. Cancel returns the file already in the box.
        fDiag.Filter = ShortAppName & " filter file (*.cwf)|*.cwf"
        If fDiag.ShowDialog() = DialogResult.Cancel Then
            Return txtFiltersFileLocation.Text
        Else
            Return fDiag.FileName
        End If
    End Function

    ''' <summary>
    ''' Creates a new scheme named by the user, starting from the folders currently shown on the
    ''' page.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnAdd.Click
        Dim newScheme As cwOPTDEF.clsScheme

        Dim s As String
        ' InputBox returns an empty string both on Cancel and when nothing is typed, so either
        ' case adds no scheme.
        s = InputBox(langStr(402), langStr(403), "")
        If s <> "" Then
            ' The scheme returned by AddScheme is filled in field by field from the page.
            newScheme = cwOPTDEF.clsLocalOptions.Instance.AddScheme()
            newScheme.Name = s
            ' Reads each box's Tag rather than its Text, because Text holds the compacted display
            ' form that may contain an ellipsis. Every Tag must already be set, by
            ' cboFolderScheme_SelectedIndexChanged or a browse, since ToString on a Nothing Tag
            ' raises an exception.
            newScheme.BoardPath = txtBoardPath.Tag.ToString
            newScheme.DatabasePath = txtDatabasePath.Tag.ToString
            newScheme.ComponentPath = txtComponentPath.Tag.ToString
            newScheme.OutlinePath = txtOutlinesPath.Tag.ToString
            newScheme.DecalsPath = txtDecalsPath.Tag.ToString
            newScheme.AssyModelsPath = txtAssymodels.Tag.ToString
            newScheme.FiltersPath = txtFiltersFolderPath.Tag.ToString
            ' Marked deletable, so btnDelete is enabled when this scheme is later selected,
            ' because cboFolderScheme_SelectedIndexChanged sets it from SchemeAllowDelete.
            newScheme.AllowDelete = True
            LoadModelsData()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected scheme after confirmation. Only Yes deletes; No and Cancel both leave
    ''' the schemes untouched.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnDelete.Click
        Dim nSel As Integer

        If MessageBoxEx.Show(langStr(404), ShortAppName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' The combo index is passed to DeleteScheme as it stands, so the combo's item order
            ' must match the order of Schemes.
            nSel = cboFolderScheme.SelectedIndex
            cwOPTDEF.clsLocalOptions.Instance.DeleteScheme(nSel)
            LoadModelsData()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick the database folder, with the dialog starting from the box's current
    ''' text. A -1 result or an empty returned path changes nothing.
    ''' </summary>
    Private Sub btnOpenDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnOpenDatabase.Click
        Dim sNewPath As String
        Dim sReturn As String = ""

        If Not Instance().OpenFolderBrowserDialog(txtDatabasePath.Text, sReturn) = -1 Then
            If String.Compare(sReturn, "") <> 0 Then
                sNewPath = AddBackSlash(sReturn)
                ' The match is case-sensitive and only two spellings are rewritten. For example,
                ' "C:\ProgramData\SolidWorks\CircuitWorks\Database\" becomes
                ' "C:\ProgramData\SOLIDWORKS\CircuitWorks\Database\", while "Solidworks" is left
                ' as it is. Because of ElseIf, only the first matching spelling is replaced.
                If sNewPath.Contains("SolidWorks") Then
                    sNewPath = sNewPath.Replace("SolidWorks", "SOLIDWORKS")
                ElseIf sNewPath.Contains("solidworks") Then
                    sNewPath = sNewPath.Replace("solidworks", "SOLIDWORKS")
                End If
                ' Text gets the compacted form, while Tag and the tooltip get the full path. The
                ' full path is then stored in the current scheme, so it takes effect without any
                ' further save step on this page.
                txtDatabasePath.Text = CompactString(sNewPath, txtDatabasePath.Width,
                    txtDatabasePath.Font, TextFormatFlags.PathEllipsis)
                txtDatabasePath.Tag = sNewPath
                ToolTip1.SetToolTip(txtDatabasePath, sNewPath)
                clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).DatabasePath = sNewPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as btnOpenDatabase_Click for the components folder; the result is stored in
    ''' ComponentPath.
    ''' </summary>
    Private Sub btnOpenComponents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnOpenComponents.Click
        Dim sNewPath As String
        Dim sReturn As String = ""
        If Not Instance().OpenFolderBrowserDialog(txtComponentPath.Text, sReturn) = -1 Then
            If String.Compare(sReturn, "") <> 0 Then
                sNewPath = AddBackSlash(sReturn)
                If sNewPath.Contains("SolidWorks") Then
                    sNewPath = sNewPath.Replace("SolidWorks", "SOLIDWORKS")
                ElseIf sNewPath.Contains("solidworks") Then
                    sNewPath = sNewPath.Replace("solidworks", "SOLIDWORKS")
                End If
                txtComponentPath.Text = CompactString(sNewPath, txtComponentPath.Width,
                    txtComponentPath.Font, TextFormatFlags.PathEllipsis)
                txtComponentPath.Tag = sNewPath
                ToolTip1.SetToolTip(txtComponentPath, sNewPath)
                clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).ComponentPath = sNewPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as btnOpenDatabase_Click for the boards folder; the result is stored in
    ''' BoardPath.
    ''' </summary>
    Private Sub btnOpenBoardPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnOpenBoardPart.Click
        Dim sNewPath As String = ""
        Dim sReturn As String = ""
        If Not Instance().OpenFolderBrowserDialog(txtBoardPath.Text, sReturn) = -1 Then
            If String.Compare(sReturn, "") <> 0 Then
                sNewPath = AddBackSlash(sReturn)
                If sNewPath.Contains("SolidWorks") Then
                    sNewPath = sNewPath.Replace("SolidWorks", "SOLIDWORKS")
                ElseIf sNewPath.Contains("solidworks") Then
                    sNewPath = sNewPath.Replace("solidworks", "SOLIDWORKS")
                End If
                txtBoardPath.Text = CompactString(sNewPath, txtBoardPath.Width,
                    txtBoardPath.Font, TextFormatFlags.PathEllipsis)
                txtBoardPath.Tag = sNewPath
                ToolTip1.SetToolTip(txtBoardPath, sNewPath)
                clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).BoardPath = sNewPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps for the outlines folder; the result is stored in the scheme's OutlinePath.
    ''' </summary>
    Private Sub btnOpenOutlines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnOpenOutlines.Click
        Dim sNewPath As String
        Dim sReturn As String = ""
        If Not Instance().OpenFolderBrowserDialog(txtOutlinesPath.Text, sReturn) = -1 Then
            If String.Compare(sReturn, "") <> 0 Then
                sNewPath = AddBackSlash(sReturn)
                If sNewPath.Contains("SolidWorks") Then
                    sNewPath = sNewPath.Replace("SolidWorks", "SOLIDWORKS")
                ElseIf sNewPath.Contains("solidworks") Then
                    sNewPath = sNewPath.Replace("solidworks", "SOLIDWORKS")
                End If
                txtOutlinesPath.Text = CompactString(sNewPath, txtOutlinesPath.Width,
                    txtOutlinesPath.Font, TextFormatFlags.PathEllipsis)
                txtOutlinesPath.Tag = sNewPath
                ToolTip1.SetToolTip(txtOutlinesPath, sNewPath)
                clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).OutlinePath = sNewPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps for the decals folder; the result is stored in DecalsPath.
    ''' </summary>
    Private Sub btnOpenDecals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnOpenDecals.Click
        Dim sNewPath As String
        Dim sReturn As String = ""

        If Not Instance().OpenFolderBrowserDialog(txtDecalsPath.Text, sReturn) = -1 Then
            If String.Compare(sReturn, "") <> 0 Then
                sNewPath = AddBackSlash(sReturn)
                If sNewPath.Contains("SolidWorks") Then
                    sNewPath = sNewPath.Replace("SolidWorks", "SOLIDWORKS")
                ElseIf sNewPath.Contains("solidworks") Then
                    sNewPath = sNewPath.Replace("solidworks", "SOLIDWORKS")
                End If

                txtDecalsPath.Text = CompactString(sNewPath, txtDecalsPath.Width,
                    txtDecalsPath.Font, TextFormatFlags.PathEllipsis)
                txtDecalsPath.Tag = sNewPath
                ToolTip1.SetToolTip(txtDecalsPath, sNewPath)
                clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).DecalsPath = sNewPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps for the assembly models folder; the result is stored in AssyModelsPath.
    ''' </summary>
    Private Sub btnOpenAssyModels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnOpenAssyModels.Click
        Dim sNewPath As String
        Dim sReturn As String = ""
        If Not Instance().OpenFolderBrowserDialog(txtAssymodels.Text, sReturn) = -1 Then
            If String.Compare(sReturn, "") <> 0 Then
                sNewPath = AddBackSlash(sReturn)
                If sNewPath.Contains("SolidWorks") Then
                    sNewPath = sNewPath.Replace("SolidWorks", "SOLIDWORKS")
                ElseIf sNewPath.Contains("solidworks") Then
                    sNewPath = sNewPath.Replace("solidworks", "SOLIDWORKS")
                End If
                txtAssymodels.Text = CompactString(sNewPath, txtAssymodels.Width,
                    txtAssymodels.Font, TextFormatFlags.PathEllipsis)
                txtAssymodels.Tag = sNewPath
                ToolTip1.SetToolTip(txtAssymodels, sNewPath)
                clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).AssyModelsPath = sNewPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the admin XML file with no file type filter, so any file can be chosen. A non-empty
    ''' name is passed to UpdateAdminXML; this handler does not change txtAdminlocation itself.
    ''' </summary>
    Private Sub btnAdminLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnAdminLocation.Click
        Dim fd As OpenFileDialog
        fd = New OpenFileDialog()
        If fd.ShowDialog() = DialogResult.OK Then
            If fd.FileName <> "" Then
                UpdateAdminXML(fd.FileName)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the other folder browse handlers for the filters folder; the result is stored
    ''' in FiltersPath.
    ''' </summary>
    Private Sub btnBrowseFiltersFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnBrowseFiltersFolder.Click
        Dim sNewPath As String
        Dim sReturn As String = ""
        If Not Instance().OpenFolderBrowserDialog(txtFiltersFolderPath.Text, sReturn) = -1 Then
            If String.Compare(sReturn, "") <> 0 Then
                sNewPath = AddBackSlash(sReturn)
                If sNewPath.Contains("SolidWorks") Then
                    sNewPath = sNewPath.Replace("SolidWorks", "SOLIDWORKS")
                ElseIf sNewPath.Contains("solidworks") Then
                    sNewPath = sNewPath.Replace("solidworks", "SOLIDWORKS")
                End If
                txtFiltersFolderPath.Text = CompactString(sNewPath, txtFiltersFolderPath.Width,
                    txtFiltersFolderPath.Font, TextFormatFlags.PathEllipsis)
                txtFiltersFolderPath.Tag = sNewPath
                ToolTip1.SetToolTip(txtFiltersFolderPath, sNewPath)
                clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).FiltersPath = sNewPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected scheme's folders onto the page. It is the step that fills every path
    ''' box's Tag, which btnAdd_Click and the display rely on.
    ''' </summary>
    Private Sub cboFolderScheme_SelectedIndexChanged(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles cboFolderScheme.SelectedIndexChanged
        Dim compName As String = "SOLIDWORKS"

        ' The index is stored first. The browse and LostFocus handlers write into
        ' Schemes(CurrentSchemeNo), so the combo index and the scheme index are treated as the
        ' same numbering.
        clsLocalOptions.Instance.CurrentSchemeNo = cboFolderScheme.SelectedIndex
        btnDelete.Enabled = clsLocalOptions.Instance.SchemeAllowDelete

        ' Each of the seven paths is handled the same way. A path that is Nothing gets a default,
        ' and an existing path has its "SolidWorks" or "solidworks" spelling rewritten to
        ' "SOLIDWORKS". An empty string is not Nothing, so it is kept and gets no default.
        If clsLocalOptions.Instance.DatabasePath IsNot Nothing Then
            If clsLocalOptions.Instance.DatabasePath.Contains("SolidWorks") Then
                clsLocalOptions.Instance.DatabasePath = clsLocalOptions.Instance.DatabasePath.Replace("SolidWorks", "SOLIDWORKS")
            ElseIf clsLocalOptions.Instance.DatabasePath.Contains("solidworks") Then
                clsLocalOptions.Instance.DatabasePath = clsLocalOptions.Instance.DatabasePath.Replace("solidworks", "SOLIDWORKS")
            End If
        Else
            ' The default is built from the all-users application data folder. For example, with
            ' C:\ProgramData it gives "C:\ProgramData\SOLIDWORKS\CircuitWorks\Database\", ending
            ' in a backslash like the browsed paths.
            clsLocalOptions.Instance.DatabasePath = System.Environment.GetFolderPath((System.Environment.SpecialFolder.CommonApplicationData)) & "\" & compName & "\CircuitWorks\Database\"
        End If
        If clsLocalOptions.Instance.ComponentPath IsNot Nothing Then
            If clsLocalOptions.Instance.ComponentPath.Contains("SolidWorks") Then
                clsLocalOptions.Instance.ComponentPath = clsLocalOptions.Instance.ComponentPath.Replace("SolidWorks", "SOLIDWORKS")
            ElseIf clsLocalOptions.Instance.ComponentPath.Contains("solidworks") Then
                clsLocalOptions.Instance.ComponentPath = clsLocalOptions.Instance.ComponentPath.Replace("solidworks", "SOLIDWORKS")
            End If
        Else
            clsLocalOptions.Instance.ComponentPath = System.Environment.GetFolderPath((System.Environment.SpecialFolder.CommonApplicationData)) & "\" & compName & "\CircuitWorks\Components\"
        End If

        If clsLocalOptions.Instance.BoardPath IsNot Nothing Then
            If clsLocalOptions.Instance.BoardPath.Contains("SolidWorks") Then
                clsLocalOptions.Instance.BoardPath = clsLocalOptions.Instance.BoardPath.Replace("SolidWorks", "SOLIDWORKS")
            ElseIf clsLocalOptions.Instance.BoardPath.Contains("solidworks") Then
                clsLocalOptions.Instance.BoardPath = clsLocalOptions.Instance.BoardPath.Replace("solidworks", "SOLIDWORKS")
            End If
        Else
            clsLocalOptions.Instance.BoardPath = System.Environment.GetFolderPath((System.Environment.SpecialFolder.CommonApplicationData)) & "\" & compName & "\CircuitWorks\Boards\"
        End If

        If clsLocalOptions.Instance.OutlinePath IsNot Nothing Then
            If clsLocalOptions.Instance.OutlinePath.Contains("SolidWorks") Then
                clsLocalOptions.Instance.OutlinePath = clsLocalOptions.Instance.OutlinePath.Replace("SolidWorks", "SOLIDWORKS")
            ElseIf clsLocalOptions.Instance.OutlinePath.Contains("solidworks") Then
                clsLocalOptions.Instance.OutlinePath = clsLocalOptions.Instance.OutlinePath.Replace("solidworks", "SOLIDWORKS")
            End If
        Else
            clsLocalOptions.Instance.OutlinePath = System.Environment.GetFolderPath((System.Environment.SpecialFolder.CommonApplicationData)) & "\" & compName & "\CircuitWorks\Outlines\"
        End If

        If clsLocalOptions.Instance.DecalsPath IsNot Nothing Then
            If clsLocalOptions.Instance.DecalsPath.Contains("SolidWorks") Then
                clsLocalOptions.Instance.DecalsPath = clsLocalOptions.Instance.DecalsPath.Replace("SolidWorks", "SOLIDWORKS")
            ElseIf clsLocalOptions.Instance.DecalsPath.Contains("solidworks") Then
                clsLocalOptions.Instance.DecalsPath = clsLocalOptions.Instance.DecalsPath.Replace("solidworks", "SOLIDWORKS")

            End If
        Else
            clsLocalOptions.Instance.DecalsPath = System.Environment.GetFolderPath((System.Environment.SpecialFolder.CommonApplicationData)) & "\" & compName & "\CircuitWorks\Decals\"
        End If

        If clsLocalOptions.Instance.AssyModelsPath IsNot Nothing Then
            If clsLocalOptions.Instance.AssyModelsPath.Contains("SolidWorks") Then
                clsLocalOptions.Instance.AssyModelsPath = clsLocalOptions.Instance.AssyModelsPath.Replace("SolidWorks", "SOLIDWORKS")
            ElseIf clsLocalOptions.Instance.AssyModelsPath.Contains("solidworks") Then
                clsLocalOptions.Instance.AssyModelsPath = clsLocalOptions.Instance.AssyModelsPath.Replace("solidworks", "SOLIDWORKS")
            End If
        Else
            clsLocalOptions.Instance.AssyModelsPath = System.Environment.GetFolderPath((System.Environment.SpecialFolder.CommonApplicationData)) & "\" & compName & "\CircuitWorks\AssemblyModels\"
        End If

        If clsLocalOptions.Instance.FiltersPath IsNot Nothing Then
            If clsLocalOptions.Instance.FiltersPath.Contains("SolidWorks") Then
                clsLocalOptions.Instance.FiltersPath = clsLocalOptions.Instance.FiltersPath.Replace("SolidWorks", "SOLIDWORKS")
            ElseIf clsLocalOptions.Instance.FiltersPath.Contains("solidworks") Then
                clsLocalOptions.Instance.FiltersPath = clsLocalOptions.Instance.FiltersPath.Replace("solidworks", "SOLIDWORKS")
            End If
        Else
            clsLocalOptions.Instance.FiltersPath = System.Environment.GetFolderPath((System.Environment.SpecialFolder.CommonApplicationData)) & "\" & compName & "\CircuitWorks\Filters\"
        End If

        ' Each box gets the compacted path as Text, the full path as Tag and the full path as its
        ' tooltip. This is the same layout the browse handlers keep.
        txtDatabasePath.Text = CompactString(clsLocalOptions.Instance.DatabasePath, txtDatabasePath.Width,
            txtDatabasePath.Font, TextFormatFlags.PathEllipsis)
        txtDatabasePath.Tag = clsLocalOptions.Instance.DatabasePath
        ToolTip1.SetToolTip(txtDatabasePath, clsLocalOptions.Instance.DatabasePath)
        txtComponentPath.Text = CompactString(clsLocalOptions.Instance.ComponentPath, txtComponentPath.Width,
            txtComponentPath.Font, TextFormatFlags.PathEllipsis)
        txtComponentPath.Tag = clsLocalOptions.Instance.ComponentPath
        ToolTip1.SetToolTip(txtComponentPath, clsLocalOptions.Instance.ComponentPath)
        txtBoardPath.Text = CompactString(clsLocalOptions.Instance.BoardPath, txtBoardPath.Width,
            txtBoardPath.Font, TextFormatFlags.PathEllipsis)
        txtBoardPath.Tag = clsLocalOptions.Instance.BoardPath
        ToolTip1.SetToolTip(txtBoardPath, clsLocalOptions.Instance.BoardPath)
        txtOutlinesPath.Text = CompactString(clsLocalOptions.Instance.OutlinePath, txtOutlinesPath.Width,
            txtOutlinesPath.Font, TextFormatFlags.PathEllipsis)
        txtOutlinesPath.Tag = clsLocalOptions.Instance.OutlinePath
        ToolTip1.SetToolTip(txtOutlinesPath, clsLocalOptions.Instance.OutlinePath)
        txtDecalsPath.Text = CompactString(clsLocalOptions.Instance.DecalsPath, txtDecalsPath.Width,
            txtDecalsPath.Font, TextFormatFlags.PathEllipsis)
        txtDecalsPath.Tag = clsLocalOptions.Instance.DecalsPath
        ToolTip1.SetToolTip(txtDecalsPath, clsLocalOptions.Instance.DecalsPath)
        txtAssymodels.Text = CompactString(clsLocalOptions.Instance.AssyModelsPath, txtAssymodels.Width,
            txtAssymodels.Font, TextFormatFlags.PathEllipsis)
        txtAssymodels.Tag = clsLocalOptions.Instance.AssyModelsPath
        ToolTip1.SetToolTip(txtAssymodels, clsLocalOptions.Instance.AssyModelsPath)
        txtFiltersFolderPath.Text = CompactString(clsLocalOptions.Instance.FiltersPath, txtFiltersFolderPath.Width,
            txtFiltersFolderPath.Font, TextFormatFlags.PathEllipsis)
        txtFiltersFolderPath.Tag = clsLocalOptions.Instance.FiltersPath
        ToolTip1.SetToolTip(txtFiltersFolderPath, clsLocalOptions.Instance.FiltersPath)
        ' The admin file location is refreshed with every scheme change, although it comes from
        ' the registry rather than from the scheme.
        SetAdminlocationTextOnModelsPage()
    End Sub

    ''' <summary>
    ''' Shows the admin XML location read from the registry value "AdminFileName".
    ''' </summary>
    Private Sub SetAdminlocationTextOnModelsPage()
        Dim sAdminPath As String = ""
        sAdminPath = Instance().GetRegistryKey("AdminFileName")
        ' A missing or empty value is replaced by ecadoptAdmin.xml under the user's roaming
        ' application data folder. That default is written back, so later reads find it.
        If String.IsNullOrEmpty(sAdminPath) Then
            sAdminPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\CircuitWorks\ecadoptAdmin.xml"
            Instance().SetRegistryKey("AdminFileName", sAdminPath)
        End If
        ' Shown in full, without compacting, which lets txtAdminlocation_LostFocus test Text
        ' directly as a file name.
        txtAdminlocation.Text = sAdminPath
        txtAdminlocation.Tag = sAdminPath
        ToolTip1.SetToolTip(txtAdminlocation, sAdminPath)
    End Sub

    ''' <summary>
    ''' Returns a copy of StringIn shortened to fit Width pixels in Font, using the style chosen by
    ''' FormatFlags. With PathEllipsis, a long folder may show as something like
    ''' "C:\ProgramData\...\Database\".
    ''' </summary>
    Private Function CompactString(ByVal StringIn As String, ByVal Width As Integer,
        ByVal Font As Font, ByVal FormatFlags As TextFormatFlags) As String
        ' Compacts the string to Width by adding ellipses (End, Word, Name(Path)) or
        '  removing characters (Char).
        Dim CS As String = String.Copy(StringIn)
        ' ModifyString makes MeasureText write the shortened text into CS's own buffer, which is
        ' why a separate copy is made first: the caller's string is left unchanged. Height 0 in
        ' the size places no vertical limit on the layout.
        TextRenderer.MeasureText(CS, Font, New Size(Width, 0),
            FormatFlags Or TextFormatFlags.ModifyString)
        Return CS
    End Function

    ''' <summary>
    ''' Accepts a typed database folder when the box loses focus. A trailing backslash is added if
    ''' missing, so "C:\Data" is checked and stored as "C:\Data\".
    ''' </summary>
    Private Sub txtDatabasePath_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtDatabasePath.LostFocus
        Dim sCWPath As String = txtDatabasePath.Text
        If Not sCWPath.EndsWith("\") Then
            sCWPath += "\"
        End If

        ' Only a folder that exists is taken into Tag, the tooltip and the current scheme.
        ' Otherwise all three keep their previous values and the box keeps the typed text.
        If System.IO.Directory.Exists(sCWPath) Then
            txtDatabasePath.Tag = sCWPath
            ToolTip1.SetToolTip(txtDatabasePath, sCWPath)
            clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).DatabasePath = sCWPath
        End If
    End Sub

    ''' <summary>
    ''' Same check-and-store for a typed decals folder, stored in DecalsPath.
    ''' </summary>
    Private Sub txtDecalsPath_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtDecalsPath.LostFocus
        Dim sCWPath As String = txtDecalsPath.Text
        If Not sCWPath.EndsWith("\") Then
            sCWPath += "\"
        End If

        If System.IO.Directory.Exists(sCWPath) Then
            txtDecalsPath.Tag = sCWPath
            ToolTip1.SetToolTip(txtDecalsPath, sCWPath)
            clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).DecalsPath = sCWPath
        End If
    End Sub

    ''' <summary>
    ''' Same check-and-store for a typed assembly models folder, stored in AssyModelsPath.
    ''' </summary>
    Private Sub txtAssymodels_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtAssymodels.LostFocus
        Dim sCWPath As String = txtAssymodels.Text
        If Not sCWPath.EndsWith("\") Then
            sCWPath += "\"
        End If

        If System.IO.Directory.Exists(sCWPath) Then
            txtAssymodels.Tag = sCWPath
            ToolTip1.SetToolTip(txtAssymodels, sCWPath)
            clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).AssyModelsPath = sCWPath
        End If
    End Sub

    ''' <summary>
    ''' Same check-and-store for a typed filters folder, stored in FiltersPath.
    ''' </summary>
    Private Sub txtFiltersFolderPath_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtFiltersFolderPath.LostFocus
        Dim sCWPath As String = txtFiltersFolderPath.Text
        If Not sCWPath.EndsWith("\") Then
            sCWPath += "\"
        End If

        If System.IO.Directory.Exists(sCWPath) Then
            txtFiltersFolderPath.Tag = sCWPath
            ToolTip1.SetToolTip(txtFiltersFolderPath, sCWPath)
            clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).FiltersPath = sCWPath
        End If
    End Sub

    ''' <summary>
    ''' Same check-and-store for a typed components folder, stored in ComponentPath.
    ''' </summary>
    Private Sub txtComponentPath_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtComponentPath.LostFocus
        Dim sCWPath As String = txtComponentPath.Text
        If Not sCWPath.EndsWith("\") Then
            sCWPath += "\"
        End If

        If System.IO.Directory.Exists(sCWPath) Then
            txtComponentPath.Tag = sCWPath
            ToolTip1.SetToolTip(txtComponentPath, sCWPath)
            clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).ComponentPath = sCWPath
        End If
    End Sub

    ''' <summary>
    ''' Same check-and-store for a typed boards folder, stored in BoardPath.
    ''' </summary>
    Private Sub txtBoardPath_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtBoardPath.LostFocus
        Dim sCWPath As String = txtBoardPath.Text
        If Not sCWPath.EndsWith("\") Then
            sCWPath += "\"
        End If

        If System.IO.Directory.Exists(sCWPath) Then
            txtBoardPath.Tag = sCWPath
            ToolTip1.SetToolTip(txtBoardPath, sCWPath)
            clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).BoardPath = sCWPath
        End If
    End Sub

    ''' <summary>
    ''' Same check-and-store for a typed outlines folder, stored in OutlinePath.
    ''' </summary>
    Private Sub txtOutlinesPath_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtOutlinesPath.LostFocus
        Dim sCWPath As String = txtOutlinesPath.Text
        If Not sCWPath.EndsWith("\") Then
            sCWPath += "\"
        End If

        If System.IO.Directory.Exists(sCWPath) Then
            txtOutlinesPath.Tag = sCWPath
            ToolTip1.SetToolTip(txtOutlinesPath, sCWPath)
            clsLocalOptions.Instance.Schemes(clsLocalOptions.Instance.CurrentSchemeNo).OutlinePath = sCWPath
        End If
    End Sub

    ''' <summary>
    ''' Validates a typed admin XML location when the box loses focus. An existing file is applied
    ''' at once; otherwise the user chooses between correcting the entry and reverting to the
    ''' default.
    ''' </summary>
    Private Sub txtAdminlocation_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtAdminlocation.LostFocus
        ' Same default location as SetAdminlocationTextOnModelsPage builds when the registry value
        ' is empty.
        Dim AdminPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\CircuitWorks\ecadoptAdmin.xml"
        If System.IO.File.Exists(txtAdminlocation.Text) Then
            txtAdminlocation.Tag = txtAdminlocation.Text
            ToolTip1.SetToolTip(txtAdminlocation, txtAdminlocation.Text)
            UpdateAdminXML(txtAdminlocation.Text)
        Else
            ' On No, focus goes back to the box so the entry can be corrected, and nothing is
            ' applied.
            If MsgBoxResult.No = MsgBox(langStr(2310), MsgBoxStyle.YesNo, langStr(1908)) Then
                txtAdminlocation.Focus()
            Else
                ' On Yes, the default path is shown and passed to UpdateAdminXML; this branch does
                ' not check whether that default file exists.
                txtAdminlocation.Text = AdminPath
                txtAdminlocation.Tag = AdminPath
                ToolTip1.SetToolTip(txtAdminlocation, txtAdminlocation.Text)
                UpdateAdminXML(txtAdminlocation.Text)
            End If
        End If
    End Sub
#End Region
End Class
