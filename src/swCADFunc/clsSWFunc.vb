Imports Microsoft.Win32

Namespace Global.swCADFunc

    ''' <summary>
    ''' Helper functions of the add-in: its registry values, help, file and folder choices.
    ''' </summary>
    Public Class clsSWFunc

        Private Const RegistryPath As String = "Software\ECADOptions"
        Private Shared _instance As clsSWFunc

        ''' <summary>The one helper object, created on first use.</summary>
        Public Shared Function Instance() As clsSWFunc
            If _instance Is Nothing Then _instance = New clsSWFunc
            Return _instance
        End Function

        ''' <summary>The value <paramref name="name"/> of the add-in's registry key, or "" when there is none.</summary>
        Public Function GetRegistryKey(ByVal name As String) As String
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryPath)
                If key Is Nothing Then Return ""
                Return CStr(key.GetValue(name, ""))
            End Using
        End Function

        ''' <summary>Writes the value <paramref name="name"/> of the add-in's registry key.</summary>
        Public Sub SetRegistryKey(ByVal name As String, ByVal value As String)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryPath)
                key.SetValue(name, value)
            End Using
        End Sub

    End Class

End Namespace
