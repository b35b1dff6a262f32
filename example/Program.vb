''' <summary>
''' The caller's part: opens the Options dialog as the add-in does. With --database it opens on the
''' database page alone.
''' </summary>
Module Program
    <STAThread>
    Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Using dlg As New cwOptions.frmOptions(Array.IndexOf(args, "--database") >= 0)
            dlg.ShowDialog()
        End Using
    End Sub
End Module
