Imports cwLanguage
Imports cwOPTDEF
Imports swCADFunc

Namespace Global.cwSetupWizardGui

    ''' <summary>
    ''' The setup wizard: chooses the admin options file and the root folder under which the library
    ''' folders are made. isFinished tells the caller whether Finish was pressed.
    ''' </summary>
    Public Class wizForm
        Inherits Form

        Private ReadOnly txtAdminFile As New TextBox With {.Name = "txtAdminFile", .Location = New Point(12, 30), .Width = 380}
        Private ReadOnly txtLibraryRoot As New TextBox With {.Name = "txtLibraryRoot", .Location = New Point(12, 84), .Width = 380}

        ''' <summary>True once Finish has applied the choices.</summary>
        Public Property isFinished As Boolean

        Public Sub New()
            Text = clsLanguage.langStr(5006)
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False : MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(440, 160)
            txtAdminFile.Text = clsSWFunc.Instance.GetRegistryKey("AdminFileName")
            Controls.Add(New Label With {.Text = clsLanguage.langStr(2311) & ":", .Location = New Point(12, 10), .AutoSize = True})
            Controls.Add(New Label With {.Text = clsLanguage.langStr(5007) & ":", .Location = New Point(12, 64), .AutoSize = True})
            Controls.AddRange({txtAdminFile, txtLibraryRoot})
            AddButton("btnBrowseAdmin", "...", New Point(398, 28), 30, AddressOf BrowseAdminFile)
            AddButton("btnBrowseRoot", "...", New Point(398, 82), 30, AddressOf BrowseLibraryRoot)
            AcceptButton = AddButton("btnFinish", clsLanguage.langStr(5008), New Point(242, 122), 90, AddressOf Finish)
            CancelButton = AddButton("btnCancel", clsLanguage.langStr(719), New Point(338, 122), 90, Sub() Close())
        End Sub

        Private Function AddButton(ByVal name As String, ByVal caption As String, ByVal location As Point, ByVal width As Integer, ByVal onClick As Action) As Button
            Dim btn As New Button With {.Name = name, .Text = caption, .Location = location, .Size = New Size(width, 24)}
            AddHandler btn.Click, Sub() onClick()
            Controls.Add(btn)
            Return btn
        End Function

        Private Sub BrowseAdminFile()
            Using fd As New OpenFileDialog With {.Filter = "xml files (*.xml)|*.xml"}
                If fd.ShowDialog() = DialogResult.OK Then txtAdminFile.Text = fd.FileName
            End Using
        End Sub

        Private Sub BrowseLibraryRoot()
            Dim chosen As String = ""
            If clsSWFunc.Instance.OpenFolderBrowserDialog(txtLibraryRoot.Text, chosen) <> -1 Then txtLibraryRoot.Text = chosen
        End Sub

        ''' <summary>
        ''' Loads the chosen admin options file and records it in the registry, then makes the library
        ''' folders under the chosen root and saves them in the local options. An empty box leaves its
        ''' part as it is; a file that is not an options file keeps the wizard open.
        ''' </summary>
        Private Sub Finish()
            Dim adminFile As String = txtAdminFile.Text
            If adminFile <> "" AndAlso adminFile <> clsSWFunc.Instance.GetRegistryKey("AdminFileName") Then
                If Not clsSWFunc.Instance.IsBrowsedFileValid(adminFile, clsSWFunc.Instance.GetRegistryKey("AdminFileName"), True) Then Exit Sub
                clsOptions.Instance.Load(adminFile)
                clsSWFunc.Instance.SetRegistryKey("AdminFileName", adminFile)
            End If
            If txtLibraryRoot.Text <> "" Then
                Dim root As String = clsSWFunc.AddBackSlash(txtLibraryRoot.Text)
                With clsLocalOptions.Instance
                    .DatabasePath = MakeFolder(root, "Database")
                    .ComponentPath = MakeFolder(root, "Components")
                    .BoardPath = MakeFolder(root, "Boards")
                    .OutlinePath = MakeFolder(root, "Outlines")
                    .DecalsPath = MakeFolder(root, "Decals")
                    .AssyModelsPath = MakeFolder(root, "AssemblyModels")
                    .FiltersPath = MakeFolder(root, "Filters")
                    .Save()
                End With
            End If
            isFinished = True
            Close()
        End Sub

        Private Shared Function MakeFolder(ByVal root As String, ByVal name As String) As String
            IO.Directory.CreateDirectory(root & name)
            Return root & name & "\"
        End Function

    End Class

End Namespace
