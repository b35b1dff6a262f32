Imports cwLanguage

''' <summary>
''' Asks, when a settings file names other library folders than this machine's, which folders to use.
''' </summary>
Public Class frmUpdateLibraryLocation
    Inherits Form

    ''' <summary>The answer: eUpdateLibraryLocation keeps this machine's folders, eWriteAllOptions takes the file's, eCancel loads nothing.</summary>
    Public Property UpdateStatus As eChangeOptions = eChangeOptions.eCancel

    Public Sub New()
        Text = clsLanguage.langStr(5002)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 110)
        Controls.Add(New Label With {.Text = clsLanguage.langStr(5003), .Location = New Point(12, 12), .Size = New Size(396, 45)})
        AddButton("btnKeepLocal", clsLanguage.langStr(5004), 12, eChangeOptions.eUpdateLibraryLocation, DialogResult.Yes)
        AddButton("btnUseFile", clsLanguage.langStr(5005), 148, eChangeOptions.eWriteAllOptions, DialogResult.No)
        CancelButton = AddButton("btnCancel", clsLanguage.langStr(719), 284, eChangeOptions.eCancel, DialogResult.Cancel)
    End Sub

    Private Function AddButton(ByVal name As String, ByVal caption As String, ByVal x As Integer, ByVal status As eChangeOptions, ByVal result As DialogResult) As Button
        Dim btn As New Button With {.Name = name, .Text = caption, .Location = New Point(x, 70), .Size = New Size(124, 28), .DialogResult = result}
        AddHandler btn.Click, Sub() UpdateStatus = status
        Controls.Add(btn)
        Return btn
    End Function

End Class
