' Stand-in for the DevComponents.DotNetBar control suite (not served by any registry here): plain Windows Forms.
Namespace Global.DevComponents.DotNetBar

    ''' <summary>
    ''' A modal message box of its own (a Form named "MessageBoxEx": icon, text, buttons) whose button
    ''' captions come from LocalizationKeys.LocalizeString. Each button carries its DialogResult.
    ''' </summary>
    Public Class MessageBoxEx

        ''' <summary>Shows the box and returns the result of the button pressed.</summary>
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons,
                                    ByVal icon As MessageBoxIcon) As DialogResult
            Dim results As DialogResult()
            Select Case buttons
                Case MessageBoxButtons.OKCancel : results = {DialogResult.OK, DialogResult.Cancel}
                Case MessageBoxButtons.YesNo : results = {DialogResult.Yes, DialogResult.No}
                Case MessageBoxButtons.YesNoCancel : results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                Case Else : results = {DialogResult.OK}
            End Select
            Using f As New Form With {.Name = "MessageBoxEx", .Text = caption, .FormBorderStyle = FormBorderStyle.FixedDialog,
                                      .MaximizeBox = False, .MinimizeBox = False, .ShowInTaskbar = False,
                                      .StartPosition = FormStartPosition.CenterScreen}
                Dim img As Icon = Nothing
                Select Case icon
                    Case MessageBoxIcon.Error : img = SystemIcons.Error
                    Case MessageBoxIcon.Warning : img = SystemIcons.Warning
                    Case MessageBoxIcon.Information : img = SystemIcons.Information
                    Case MessageBoxIcon.Question : img = SystemIcons.Question
                End Select
                Dim x = 12
                If img IsNot Nothing Then
                    f.Controls.Add(New PictureBox With {.Image = img.ToBitmap(), .Location = New Point(12, 12), .Size = New Size(32, 32)})
                    x = 56
                End If
                Dim size = TextRenderer.MeasureText(text, f.Font, New Size(420, 0), TextFormatFlags.WordBreak)
                f.Controls.Add(New Label With {.Text = text, .Location = New Point(x, 14), .Size = size})
                Dim top = Math.Max(size.Height + 14, 44) + 14
                f.ClientSize = New Size(Math.Max(x + size.Width + 12, results.Length * 81 + 12), top + 35)
                For i = 0 To results.Length - 1
                    Dim b As New Button With {.Text = ButtonText(results(i)), .DialogResult = results(i), .Size = New Size(75, 23),
                                              .Location = New Point(f.ClientSize.Width - (results.Length - i) * 81, top)}
                    f.Controls.Add(b)
                    If i = 0 Then f.AcceptButton = b
                    f.CancelButton = b
                Next
                Return f.ShowDialog()
            End Using
        End Function

        ''' <summary>The caption a LocalizeString handler gives the button, else the English default.</summary>
        Private Shared Function ButtonText(ByVal result As DialogResult) As String
            Dim key = LocalizationKeys.MessageBoxOkButton, text = "OK"
            Select Case result
                Case DialogResult.Cancel : key = LocalizationKeys.MessageBoxCancelButton : text = "Cancel"
                Case DialogResult.Yes : key = LocalizationKeys.MessageBoxYesButton : text = "Yes"
                Case DialogResult.No : key = LocalizationKeys.MessageBoxNoButton : text = "No"
            End Select
            Dim e As New LocalizeEventArgs With {.Key = key}
            LocalizationKeys.RaiseLocalize(e)
            Return If(e.Handled, e.LocalizedValue, text)
        End Function
    End Class

    ''' <summary>Keys of the texts an application may localise, and the Shared event that asks for them.</summary>
    Public Class LocalizationKeys
        Public Const MessageBoxOkButton As String = "MessageBoxOkButton"
        Public Const MessageBoxCancelButton As String = "MessageBoxCancelButton"
        Public Const MessageBoxYesButton As String = "MessageBoxYesButton"
        Public Const MessageBoxNoButton As String = "MessageBoxNoButton"

        ''' <summary>Raised for each text; a handler sets LocalizedValue and Handled = True to supply it.</summary>
        Public Shared Event LocalizeString(ByVal sender As Object, ByVal e As LocalizeEventArgs)

        Friend Shared Sub RaiseLocalize(ByVal e As LocalizeEventArgs)
            RaiseEvent LocalizeString(Nothing, e)
        End Sub
    End Class

    Public Class LocalizeEventArgs
        Inherits EventArgs
        Public Property Key As String
        Public Property LocalizedValue As String
        Public Property Handled As Boolean
    End Class

End Namespace
