Namespace Global.cwLanguage

    ''' <summary>
    ''' The language strings of the add-in: every caption, message and list entry, looked up by id in the
    ''' strings file of the current language.
    ''' </summary>
    Public Class clsLanguage

        ''' <summary>The language the strings are taken from, such as "english" or "french".</summary>
        Public Shared Property CurrentLanguage As String = "english"

        ''' <summary>
        ''' The text of string <paramref name="id"/> in the current language.
        ''' </summary>
        Public Shared Function langStr(ByVal id As Integer, Optional ByVal arg As Object = Nothing,
                                       Optional ByVal insert1 As String = Nothing, Optional ByVal insert2 As String = Nothing) As String
            Return ""
        End Function

    End Class

End Namespace
