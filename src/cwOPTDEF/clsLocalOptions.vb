Namespace Global.cwOPTDEF

    ''' <summary>
    ''' The options of this user alone, kept in the per-user options file under ApplicationData: the
    ''' tree display, filters and the folder schemes with their library folders.
    ''' </summary>
    Public Class clsLocalOptions

        Private Shared _instance As clsLocalOptions
        Private _current As Integer
        Private _copy As clsLocalOptions

        ''' <summary>The per-user options, loaded from the per-user file on first use.</summary>
        Public Shared ReadOnly Property Instance As clsLocalOptions
            Get
                If _instance Is Nothing Then
                    _instance = New clsLocalOptions
                    _instance.Load()
                    _instance.Copy()
                End If
                Return _instance
            End Get
        End Property

        ''' <summary>The per-user options file.</summary>
        Private Shared ReadOnly Property FileName As String
            Get
                Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ECADOptions", "localoptions.xml")
            End Get
        End Property

        Friend Sub New()
            DeleteAllSchemes(True)
        End Sub

#Region "Options"
        Public Property ApplyFilters As Boolean = False
        Public Property FiltersFile As String = ""
        Public Property OpenFileInCWlite As Boolean = False
        Public Property ColorScheme As Integer = 0
        Public Property TreeDisplayPrimary As Integer = 0
        Public Property TreeSortOrder As Integer = 0
        Public Property TreeDisplayDelimiter As Integer = 0
        Public Property TreeDisplaySecondary As Integer = 0
        Public Property ReverseMouseWheelZoom As Boolean = False
        Public Property ShowCreation As Boolean = False
#End Region

#Region "Folder schemes"
        ''' <summary>The folder schemes; the first is the built-in "Default", which can't be deleted.</summary>
        Public ReadOnly Property Schemes As New List(Of clsScheme)

        ''' <summary>The number of Schemes.</summary>
        Public ReadOnly Property nSchemes As Integer
            Get
                Return Schemes.Count
            End Get
        End Property

        ''' <summary>The selected scheme. A number outside the schemes (-1 when the scheme list is cleared) is ignored.</summary>
        Public Property CurrentSchemeNo As Integer
            Get
                Return _current
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < Schemes.Count Then _current = value
            End Set
        End Property

        Public ReadOnly Property CurrentSchemeName As String
            Get
                Return Schemes(_current).Name
            End Get
        End Property

        Public ReadOnly Property SchemeAllowDelete As Boolean
            Get
                Return Schemes(_current).AllowDelete
            End Get
        End Property

        ''' <summary>Adds a scheme that can be deleted and selects it.</summary>
        Public Function AddScheme() As clsScheme
            Dim s As New clsScheme
            Schemes.Add(s)
            _current = Schemes.Count - 1
            Return s
        End Function

        ''' <summary>Deletes scheme <paramref name="i"/> unless it can't be deleted; deleting the selected one selects the first.</summary>
        Public Sub DeleteScheme(ByVal i As Integer)
            If Not Schemes(i).AllowDelete Then Return
            Schemes.RemoveAt(i)
            If _current = i Then
                _current = 0
            ElseIf _current > i Then
                _current -= 1
            End If
        End Sub

        ''' <summary>Deletes every scheme; with <paramref name="addDefault"/> the built-in "Default" (default folders) is put back and selected.</summary>
        Public Sub DeleteAllSchemes(ByVal addDefault As Boolean)
            Schemes.Clear()
            _current = 0
            If addDefault Then Schemes.Add(New clsScheme With {.Name = "Default", .AllowDelete = False})
        End Sub

        ' The folders of the selected scheme; Nothing means the default folder.
        <Xml.Serialization.XmlIgnore>
        Public Property DatabasePath As String
            Get
                Return Schemes(_current).DatabasePath
            End Get
            Set(ByVal value As String)
                Schemes(_current).DatabasePath = value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore>
        Public Property ComponentPath As String
            Get
                Return Schemes(_current).ComponentPath
            End Get
            Set(ByVal value As String)
                Schemes(_current).ComponentPath = value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore>
        Public Property BoardPath As String
            Get
                Return Schemes(_current).BoardPath
            End Get
            Set(ByVal value As String)
                Schemes(_current).BoardPath = value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore>
        Public Property OutlinePath As String
            Get
                Return Schemes(_current).OutlinePath
            End Get
            Set(ByVal value As String)
                Schemes(_current).OutlinePath = value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore>
        Public Property DecalsPath As String
            Get
                Return Schemes(_current).DecalsPath
            End Get
            Set(ByVal value As String)
                Schemes(_current).DecalsPath = value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore>
        Public Property AssyModelsPath As String
            Get
                Return Schemes(_current).AssyModelsPath
            End Get
            Set(ByVal value As String)
                Schemes(_current).AssyModelsPath = value
            End Set
        End Property

        <Xml.Serialization.XmlIgnore>
        Public Property FiltersPath As String
            Get
                Return Schemes(_current).FiltersPath
            End Get
            Set(ByVal value As String)
                Schemes(_current).FiltersPath = value
            End Set
        End Property
#End Region

#Region "Load, save and copy"
        ''' <summary>
        ''' Reads the per-user options file; when it can't be read, goes back to the values kept by
        ''' Copy (taken when Instance was created and at every Copy).
        ''' </summary>
        Public Function Load() As Boolean
            Dim root As Xml.XmlElement = clsOptions.OpenDocument(FileName, "LocalOptions")
            If root Is Nothing Then
                If _copy IsNot Nothing Then _copy.CopyTo(Me)
                Return False
            End If
            Return ReadFrom(root)
        End Function

        ''' <summary>Writes the per-user options file, creating its folder.</summary>
        Public Sub Save()
            Dim doc As New Xml.XmlDocument
            doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
            WriteTo(clsOptions.AddElement(doc, "LocalOptions"))
            clsOptions.SaveDocument(doc, FileName)
        End Sub

        ''' <summary>Keeps a copy of the current values and schemes, which Load goes back to when the file can't be read.</summary>
        Public Sub Copy()
            _copy = New clsLocalOptions
            CopyTo(_copy)
        End Sub

        ''' <summary>Puts every local option back to its default, with the "Default" scheme alone.</summary>
        Public Sub ResetOptions()
            clsOptions.CopyObject(New clsLocalOptions, Me)
            DeleteAllSchemes(True)
        End Sub

        ''' <summary>Copies the local options, with the selected scheme's folders, into the settings object <paramref name="obj"/>.</summary>
        Public Sub CopyLocalToHybridOptions(ByVal obj As clsOptions)
            Dim h As New clsLocalOptions
            clsOptions.CopyObject(Me, h)
            clsOptions.CopyObject(Schemes(_current), h.Schemes(0))
            obj.HybridLocal = h
        End Sub

        ''' <summary>Takes the local options of the settings object <paramref name="obj"/>; its folders go into the selected scheme.</summary>
        Public Sub CopyHybridToLocalOptions(ByVal obj As clsOptions)
            Dim h As clsLocalOptions = obj.HybridLocal
            If h Is Nothing Then Return
            Dim current As Integer = _current
            clsOptions.CopyObject(h, Me)
            _current = current
            DatabasePath = h.DatabasePath
            ComponentPath = h.ComponentPath
            BoardPath = h.BoardPath
            OutlinePath = h.OutlinePath
            DecalsPath = h.DecalsPath
            AssyModelsPath = h.AssyModelsPath
            FiltersPath = h.FiltersPath
        End Sub

        Private Sub CopyTo(ByVal dest As clsLocalOptions)
            dest.DeleteAllSchemes(False)
            For Each s As clsScheme In Schemes
                Dim n As New clsScheme
                clsOptions.CopyObject(s, n)
                dest.Schemes.Add(n)
            Next
            clsOptions.CopyObject(Me, dest)
        End Sub

        ' File form: element Schemes (one Scheme element per scheme) and then one element per option,
        ' CurrentSchemeNo included.
        Friend Sub WriteTo(ByVal el As Xml.XmlElement)
            Dim list As Xml.XmlElement = clsOptions.AddElement(el, "Schemes")
            For Each s As clsScheme In Schemes
                clsOptions.WriteObject(clsOptions.AddElement(list, "Scheme"), s)
            Next
            clsOptions.WriteObject(el, Me)
        End Sub

        Friend Function ReadFrom(ByVal el As Xml.XmlElement) As Boolean
            Dim ok As Boolean = True
            If el("Schemes") IsNot Nothing Then
                DeleteAllSchemes(False)
                For Each node As Xml.XmlNode In el("Schemes").ChildNodes
                    Dim s As New clsScheme
                    ok = clsOptions.ReadObject(node, s) And ok
                    Schemes.Add(s)
                Next
            End If
            Return clsOptions.ReadObject(el, Me) And ok
        End Function
#End Region

    End Class

    ''' <summary>A folder scheme: a named set of the seven library folders (Nothing means the default folder).</summary>
    Public Class clsScheme
        Public Property Name As String = ""
        Public Property DatabasePath As String
        Public Property ComponentPath As String
        Public Property BoardPath As String
        Public Property OutlinePath As String
        Public Property DecalsPath As String
        Public Property AssyModelsPath As String
        Public Property FiltersPath As String
        Public Property AllowDelete As Boolean = True
    End Class

End Namespace
