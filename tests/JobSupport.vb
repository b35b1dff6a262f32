Imports cwOPTDEF
Imports swCADFunc

''' <summary>
''' A fresh world for one job test: ApplicationData in a temp folder, an admin options file written
''' there and named in the registry, local options reset; and the dialog opened as the example does.
''' </summary>
Public Class JobSandbox
    Implements IDisposable

    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "job-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly AdminFile As String = Path.Combine(Dir, "admin.xml")
    Public Form As cwOptions.frmOptions

    ''' <param name="configure">Sets the options the admin file starts with.</param>
    Public Sub New(Optional ByVal configure As Action(Of clsOptions) = Nothing)
        Directory.CreateDirectory(Dir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Dir)
        Dim o As New clsOptions
        If configure IsNot Nothing Then configure(o)
        o.Save(AdminFile)
        clsSWFunc.Instance.SetRegistryKey("AdminFileName", AdminFile)
        clsLocalOptions.Instance.ResetOptions()
        clsLocalOptions.Instance.Save()
        Dialogs.Expect()
    End Sub

    ''' <summary>Opens the dialog as the example does (not modal, so the test can drive it).</summary>
    Public Function Open(Optional ByVal DatabaseTabOnly As Boolean = False) As cwOptions.frmOptions
        Form = New cwOptions.frmOptions(DatabaseTabOnly)
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>The options as a fresh load of the admin file shows them.</summary>
    Public Function Saved() As clsOptions
        Dim o As New clsOptions
        Assert.True(o.Load(AdminFile))
        Return o
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.Dispose()
        Dialogs.Reset()
        Directory.Delete(Dir, True)
    End Sub

End Class

''' <summary>
''' Answers the modal dialogs a job opens, in order, from a timer that runs inside their message
''' loop. A dialog nobody expected is cancelled and recorded, so no test hangs.
''' </summary>
Public Module Dialogs

    Private ReadOnly Pending As New Queue(Of Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private Poll As Timer
    ''' <summary>The text of every dialog seen, in order.</summary>
    Public ReadOnly Seen As New List(Of String)

    ''' <summary>Queues the answers for the next dialogs; each gets the dialog's form.</summary>
    Public Sub Expect(ParamArray answers() As Action(Of Form))
        For Each a In answers
            Pending.Enqueue(a)
        Next
        If Poll Is Nothing Then
            Poll = New Timer With {.Interval = 30}
            AddHandler Poll.Tick, AddressOf Tick
            Poll.Start()
        End If
    End Sub

    ''' <summary>An answer that presses the dialog's button with this result.</summary>
    Public Function Press(ByVal result As DialogResult) As Action(Of Form)
        ' Mono's own MessageBox gives its buttons no DialogResult: those are known by their text
        Return Sub(f) Click(f, Function(b) b.DialogResult = result OrElse b.Text.Replace("&", "") = result.ToString())
    End Function

    ''' <summary>Expects the next dialogs and presses these buttons on them.</summary>
    Public Sub Answer(ParamArray results() As DialogResult)
        Expect(results.Select(Function(r) Press(r)).ToArray())
    End Sub

    ''' <summary>An answer for a file dialog: types the file name into its editable box and presses the accept button.</summary>
    Public Function ChooseFile(ByVal fileName As String) As Action(Of Form)
        Return Sub(f)
                   AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   Click(f, Function(b) b Is f.AcceptButton)
               End Sub
    End Function

    Public Sub Click(ByVal f As Form, ByVal which As Func(Of Button, Boolean))
        AllControls(f).OfType(Of Button)().First(which).PerformClick()
    End Sub

    Public Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Handled.Contains(f))
        If top Is Nothing Then Return
        Handled.Add(top)
        ' Mono's MessageBox draws its text itself and keeps it in the field msgbox_text
        Dim text = top.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Seen.Add(If(text IsNot Nothing, CStr(text.GetValue(top)), String.Join(" ", AllControls(top).OfType(Of Label)().Select(Function(l) l.Text))))
        If Pending.Count > 0 Then
            Pending.Dequeue()(top)
        Else
            top.DialogResult = DialogResult.Cancel
        End If
    End Sub

    ''' <summary>Forgets all dialogs, then asserts every expected one came.</summary>
    Public Sub Reset()
        Dim missed As Integer = Pending.Count
        Pending.Clear()
        Handled.Clear()
        Seen.Clear()
        If Poll IsNot Nothing Then Poll.Dispose()
        Poll = Nothing
        Assert.Equal(0, missed)
    End Sub

End Module
