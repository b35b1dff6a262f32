Namespace Global.cwLanguage

    ''' <summary>
    ''' The language strings of the add-in: every caption, message and list entry, looked up by id in the
    ''' strings file of the current language. Each language is a UTF-8 file Languages\&lt;language&gt;.txt,
    ''' embedded as the resource "cwLanguage.&lt;language&gt;.txt", with one "id&lt;TAB&gt;text" line per string;
    ''' "\n" in a text is a line break and %1, %2 mark where the inserts go.
    ''' </summary>
    Public Class clsLanguage

        ''' <summary>The strings of each language read so far, by resource name.</summary>
        Private Shared ReadOnly Tables As New Dictionary(Of String, Dictionary(Of Integer, String))

        ''' <summary>The language the strings are taken from, such as "english" or "french".</summary>
        Public Shared Property CurrentLanguage As String = "english"

        ''' <summary>
        ''' The text of string <paramref name="id"/> in the current language. A language without a file of its
        ''' own, or whose file lacks the id, gives the English text; an id English lacks gives "".
        ''' %1 in the text is replaced by <paramref name="insert1"/> and %2 by <paramref name="insert2"/>.
        ''' The second argument, when it is a String, is the first insert: langStr(id, s) is langStr(id, , s).
        ''' Any other second argument (such as False) inserts nothing: langStr(id, False) is langStr(id).
        ''' </summary>
        Public Shared Function langStr(ByVal id As Integer, Optional ByVal arg As Object = Nothing,
                                       Optional ByVal insert1 As String = Nothing, Optional ByVal insert2 As String = Nothing) As String
            Dim text As String = Nothing
            If Not Table(CurrentLanguage).TryGetValue(id, text) AndAlso Not Table("english").TryGetValue(id, text) Then Return ""
            If TypeOf arg Is String Then insert1 = arg
            Return text.Replace("%1", insert1).Replace("%2", insert2)
        End Function

        ''' <summary>The strings of <paramref name="language"/>, read from its file on first use; empty when it has none.</summary>
        Private Shared Function Table(ByVal language As String) As Dictionary(Of Integer, String)
            Dim name As String = "cwLanguage." & language & ".txt"
            Dim strings As Dictionary(Of Integer, String) = Nothing
            If Tables.TryGetValue(name, strings) Then Return strings
            strings = New Dictionary(Of Integer, String)
            Using stream As IO.Stream = GetType(clsLanguage).Assembly.GetManifestResourceStream(name)
                If stream IsNot Nothing Then
                    Using reader As New IO.StreamReader(stream)
                        Do While reader.Peek() >= 0
                            Dim fields() As String = reader.ReadLine().Split(ControlChars.Tab)
                            strings(CInt(fields(0))) = fields(1).Replace("\n", vbCrLf)
                        Loop
                    End Using
                End If
            End Using
            Tables(name) = strings
            Return strings
        End Function

    End Class

End Namespace
