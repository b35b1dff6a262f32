Imports cwLanguage

Namespace Global.swCADFunc

    ''' <summary>
    ''' Helper functions of the add-in: its registry values, help, file and folder choices.
    ''' </summary>
    Public Class clsSWFunc

        Private Const RegistryPath As String = "Software\ECADOptions"
        Private Const HelpFileName As String = "ECADOptions.chm"
        Private Shared _instance As clsSWFunc

        ''' <summary>The one helper object, created on first use.</summary>
        Public Shared Function Instance() As clsSWFunc
            If _instance Is Nothing Then _instance = New clsSWFunc
            Return _instance
        End Function

        ''' <summary>The value <paramref name="name"/> of the add-in's registry key, or "" when there is none.</summary>
        Public Function GetRegistryKey(ByVal name As String) As String
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryPath)
                If key Is Nothing Then Return ""
                Return CStr(key.GetValue(name, ""))
            End Using
        End Function

        ''' <summary>Writes the value <paramref name="name"/> of the add-in's registry key.</summary>
        Public Sub SetRegistryKey(ByVal name As String, ByVal value As String)
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryPath)
                key.SetValue(name, value)
            End Using
        End Sub

        ''' <summary>Opens topic <paramref name="topicId"/> of the help file that lies beside this assembly.</summary>
        Public Sub ShowCWHelp(ByVal owner As Control, ByVal topicId As Integer)
            Dim helpFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), HelpFileName)
            Help.ShowHelp(owner, helpFile, HelpNavigator.TopicId, topicId.ToString())
        End Sub

        ''' <summary>
        ''' Whether <paramref name="BrowsedFile"/> is a readable options file: an XML file whose root is the
        ''' options files' root, Options. With <paramref name="ShowMessage"/>, a file that is not says so,
        ''' and that the options of <paramref name="DefaultFile"/> stay in use.
        ''' </summary>
        Public Function IsBrowsedFileValid(ByVal BrowsedFile As String, ByVal DefaultFile As String, ByVal ShowMessage As Boolean) As Boolean
            Try
                Dim doc As New Xml.XmlDocument
                doc.Load(BrowsedFile)
                If doc.DocumentElement.Name = "Options" Then Return True
            Catch ex As Exception
            End Try
            If ShowMessage Then
                MessageBox.Show(clsLanguage.langStr(5001, , BrowsedFile, DefaultFile), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return False
        End Function

        ''' <summary>
        ''' Lets the user pick a folder, starting at <paramref name="StartFolder"/>. Returns -1 when cancelled,
        ''' else 0 with the folder in <paramref name="ChosenFolder"/>.
        ''' </summary>
        Public Function OpenFolderBrowserDialog(ByVal StartFolder As String, ByRef ChosenFolder As String) As Integer
            Using fb As New FolderBrowserDialog
                fb.SelectedPath = StartFolder
                If fb.ShowDialog() <> DialogResult.OK Then Return -1
                ChosenFolder = fb.SelectedPath
                Return 0
            End Using
        End Function

        ''' <summary>The path <paramref name="sPath"/> ending with "\".</summary>
        Public Shared Function AddBackSlash(ByVal sPath As String) As String
            If sPath.EndsWith("\") Then Return sPath
            Return sPath & "\"
        End Function

    End Class

End Namespace
