Namespace Global.cwOPTDEF

    ''' <summary>
    ''' The shared options of the add-in, kept in the admin options file (an XML file whose root
    ''' element is Options, with one element per option named after its property, then Features).
    ''' Only its administrator, a user who can write that file, saves it.
    ''' </summary>
    Public Class clsOptions

        ''' <summary>The installed edition; it decides which pages of the options dialog show.</summary>
        Public Enum eAppType
            ECAD
            IDF
            ifx
            SOLIDWORKSFX
            PADSFX
            PROSTEPFX
            Layout
            ModelWiz
        End Enum

        ''' <summary>Separates the cells of a thermal properties row.</summary>
        Public Const ThermalPropertyColumnDelimiter As String = "|"
        ''' <summary>Separates the rows of the thermal properties.</summary>
        Public Const ThermalPropertyRowDelimiter As String = ";"

        ''' <summary>The CAD vendor the add-in is branded for; any other value selects the "_OEM" resources.</summary>
        Public Shared Property OEMName As String = ""

        Private Shared _instance As clsOptions
        Private _isAdmin As Boolean
        Private _lastFile As String = ""
        Private _copy As clsOptions
        ''' <summary>The local options a settings ("hybrid") object carries; see clsLocalOptions.CopyLocalToHybridOptions.</summary>
        Friend HybridLocal As clsLocalOptions

        ''' <summary>
        ''' The options, created on first use: the admin options file named by the registry value
        ''' AdminFileName is loaded (when the value is empty the options keep their defaults), and
        ''' whether this user is its administrator is worked out and written back to the registry.
        ''' </summary>
        Public Shared ReadOnly Property Instance As clsOptions
            Get
                If _instance Is Nothing Then
                    Dim adminFile As String = swCADFunc.clsSWFunc.Instance.GetRegistryKey("AdminFileName")
                    _instance = New clsOptions
                    If adminFile <> "" Then _instance.Load(adminFile)
                    _instance.SetAsAdminUser(CanWrite(adminFile))
                End If
                Return _instance
            End Get
        End Property

        ''' <summary>True once Instance has been created.</summary>
        Public Shared ReadOnly Property HasInstance As Boolean
            Get
                Return _instance IsNot Nothing
            End Get
        End Property

        ''' <summary>Options at their defaults, with the default features.</summary>
        Public Sub New()
            ResetAllFeatures()
        End Sub

#Region "Options"
        ' Edition
        Public Property AppType As eAppType = eAppType.ECAD
        Public Property AppName As String = "ECAD-MCAD Add-in"
        Public Property ShortAppName As String = "ECAD-MCAD"
        Public Property CADSystemName As String = "CAD"
        Public Property IsSwXDotWorks As Boolean = False
        Public Property CurrentLanguage As String = "english"
        ' General
        Public Property DisplayUnits As Integer = 0
        Public Property MoveComponents As Boolean = False
        ' IDF import
        Public Property SwapName As Boolean = False
        Public Property LinkIDFFilesByNameOnly As Boolean = False
        Public Property IDFEncoding As Integer = 0
        Public Property SourceSystems As String = "Unknown,0"
        ' IDF export
        Public Property ExportUnits As Integer = 0
        Public Property LinearPrecision As Integer = 4
        Public Property ExportDelimiter As Integer = 0
        Public Property BlankFilename As Integer = 0
        Public Property DefaultHoleOwner As Integer = 0
        Public Property DefaultHoleType As Integer = 0
        ' PADS import / export
        Public Property PADSEncoding As Integer = 0
        Public Property PADSMountingHolePrefix As String = "MH"
        Public Property PADSSwapName As Boolean = False
        Public Property ShowMultipleLayerVias As Boolean = False
        Public Property IgnoreDecal As Boolean = False
        Public Property PADSExportUnits As Integer = 1
        Public Property PADSSwapNameExport As Boolean = False
        ' EDMD
        Public Property UseEDMD As Boolean = False
        Public Property EDMDExportUnits As Integer = 1
        Public Property EDMDDelimiter As Integer = 0
        Public Property EDMDExportVersion As Integer = 2
        Public Property EDMDOpenFiles As Boolean = False
        Public Property EDMDAutoSync As Boolean = False
        Public Property EDMDCommunication As Integer = 0
        Public Property EDMDSharedFolder As String = ""
        Public Property EDMDReceiverEmail As String = ""
        Public Property EDMDAnimate As Boolean = False
        Public Property EDMDRotate As Boolean = False
        Public Property EDMDCheckChangeInSW As Boolean = False
        Public Property EDMDFileFormat As Integer = 0
        Public Property EDMDChangeFiles As Integer = 0
        ' Model import
        Public Property ConstrainGeometry As Boolean = False
        Public Property FixComponents As Boolean = False
        Public Property SetConfigurationToPart As Boolean = False
        Public Property AddCWXtoComponent As Boolean = False
        Public Property AddComponentProperties As Boolean = False
        Public Property PropPackageName As String = "Package"
        Public Property PropPartNumber As String = "PartNumber"
        Public Property PropCompHeight As String = "Height"
        Public Property UseTemplates As Boolean = False
        Public Property PartTemplatePath As String = ""
        Public Property AssemblyTemplatePath As String = ""
        Public Property FeatureTreeName As Integer = 0
        Public Property KeepoutsAsFeatures As Boolean = False
        Public Property ZeroHeightComponents As Boolean = False
        Public Property ModelCopperFeaturesAs As Integer = 0
        Public Property PADSOnlyTopAndBottomLayers As Boolean = True
        Public Property PADSCreateTeardrops As Boolean = False
        Public Property PADSCreateViaHoles As Boolean = False
        ' Model export
        Public Property SelectBoardFace As Integer = 1
        Public Property FeatureNamesWarning As Boolean = False
        Public Property UCSName As String = ""
        Public Property UseConfigNames As Boolean = False
        Public Property IgnoreBelowBoardSurface As Boolean = False
        Public Property IgnoreWithoutRefDes As Boolean = False
        ' Models
        Public Property Orientation As Integer = 1
        Public Property PrimaryName As Integer = 0
        Public Property TreeSortOrder As Integer = 0
        Public Property NameDelimiter As Integer = 0
        Public Property SecondaryName As Integer = 0
        Public Property UserInvalidChars As String = ""
        ' Features
        Public Property ColourPartBy As Integer = 1
        ' Warnings
        Public Property NewComponentWarning As Integer = 100
        Public Property HoleWarning As Integer = 1000
        Public Property OutlineWarning As Integer = 100
        Public Property TraceWarning As Integer = 1000
        Public Property PadWarning As Integer = 5000
        Public Property AreaWarning As Integer = 100
        Public Property NoteWarning As Integer = 500
        Public Property PromptBoardSave As Boolean = False
        Public Property PromptComponentSave As Boolean = False
        Public Property SilhouetteEdges As Integer = 0
        Public Property ShowProgressMessages As Integer = 0
        Public Property ShowErrorPrompt As Boolean = False
        ' Compare
        Public Property IgnoreFilteredCpts As Boolean = True
        ' Library
        Public Property MatchNameBy As Integer = Global.cwOptions.eMatchNameByType.eNamingPreferValue2
        Public Property FieldDelimiter As String = "_"
        Public Property ComponentLibrayIntegrity As Boolean = False
        Public Property ShowLibraryOffsets As Boolean = False
        Public Property AddOnExport As Boolean = False
        Public Property VerifyComponentsInVault As Boolean = False
        Public Property Overwrite2DCpts As Integer = 0
        ' PDM
        Public Property UseEnterprisePDM As Boolean = False
        Public Property ENTVaultViewName As String = ""
        Public Property PDMLocalFolder As String = ""
        ' Database
        Public Property UseSQLServer As Boolean = False
        Public Property SQLUser As String = ""
        Public Property SQLPassword As String = ""
        Public Property SQLServerName As String = ""
        Public Property UseWindowsAuthentication As Boolean = True
        ' Thermal
        Public Property ThermalSetBoardProperties As Boolean = False
        Public Property ThermalSetComponentProperties As Boolean = False
        Public Property ThermalBoardProperties As String = ""
        Public Property ThermalComponentProperties As String = ""
#End Region

#Region "Features"
        ''' <summary>The colour features: what each kind of board item is called and coloured.</summary>
        Public ReadOnly Property Features As New List(Of clsFeature)

        ''' <summary>The number of Features.</summary>
        Public ReadOnly Property nFeatures As Integer
            Get
                Return Features.Count
            End Get
        End Property

        ' Name | CAD feature name | component type | R,G,B of both colours. "Component Prefix *" stands
        ' for one feature per letter A to Z.
        Private Shared ReadOnly DefaultFeatures As String() = {
            "Preview Highlight||Preview|255,255,0", "Preview Background||Preview|0,0,0",
            "Board|Board|Board|0,128,0", "Conductive Layer|C|Layer|184,115,51", "Dielectric Layer|D|Layer|0,100,0",
            "Panel|Panel|Panel|128,128,128", "Electrical Component|Component|Component|0,0,255",
            "Component Prefix *|Component|Component|", "Mechanical Component|Mechanical|Mechanical|192,192,192",
            "Plated Hole|Plated Hole|PlatedHole|255,215,0", "Non Plated Hole|Hole|Hole|255,255,255",
            "Trace|Trace|Trace|255,128,0", "Pads|Pad|Pad|255,200,0", "Filled Area|Filled Area|FilledArea|200,100,0",
            "Via|Via|Via|128,64,0", "Annotations|Annotation|Annotation|255,255,255", "Pin|Pin|Pin|255,215,0",
            "Other Outline Area|Other Area|OtherArea|0,255,255",
            "Routing Keep-in Area|Routing Keep-In|RoutingKeepin|0,255,0",
            "Component Keep-in Area|Component Keep-In|ComponentKeepin|0,200,200",
            "Routing Keep-out Area|Routing Keep-Out|RoutingKeepout|255,0,0",
            "Component Keep-out area|Component Keep-Out|ComponentKeepout|255,0,255",
            "Via Keep-Out Area|Via Keep-Out|ViaKeepout|200,0,0", "Trace Keep-Out Area|Trace Keep-Out|TraceKeepout|255,100,100",
            "Testpoint Keep-Out Area|Testpoint Keep-Out|TestpointKeepout|150,0,150",
            "Silkscreen Keep-Out Area|Silkscreen Keep-Out|SilkscreenKeepout|255,255,128",
            "Hole Keep-Out Area|Hole Keep-Out|HoleKeepout|128,0,0",
            "Placement Group Area|Placement Group|PlacementGroup|0,128,255",
            "Soldermask Keep-Out Area|Soldermask Keep-Out|SoldermaskKeepout|0,160,0"}

        ''' <summary>Puts back the default features and their colours.</summary>
        Public Sub ResetAllFeatures()
            Features.Clear()
            For Each entry As String In DefaultFeatures
                Dim f() As String = entry.Split("|"c)
                Dim kind As cwUDTDEF.clsBaseComponent.ComponentType = CType([Enum].Parse(GetType(cwUDTDEF.clsBaseComponent.ComponentType), f(2)), cwUDTDEF.clsBaseComponent.ComponentType)
                If f(0).EndsWith("*") Then
                    For k As Integer = 0 To 25
                        Dim c As String = Chr(65 + k)
                        Features.Add(New clsFeature(f(0).Replace("*", c), f(1) & " " & c, kind, (k * 67) Mod 256, (k * 131 + 60) Mod 256, (k * 193 + 120) Mod 256))
                    Next
                Else
                    Dim rgb() As String = f(3).Split(","c)
                    Features.Add(New clsFeature(f(0), f(1), kind, CInt(rgb(0)), CInt(rgb(1)), CInt(rgb(2))))
                End If
            Next
        End Sub
#End Region

#Region "Administrator"
        ''' <summary>True when this user is the administrator of the admin options file.</summary>
        Public ReadOnly Property IsAdminUser As Boolean
            Get
                Return _isAdmin
            End Get
        End Property

        ''' <summary>Sets whether this user is the administrator and writes it to the registry value IsAdministrator.</summary>
        Public Sub SetAsAdminUser(ByVal isAdmin As Boolean)
            _isAdmin = isAdmin
            swCADFunc.clsSWFunc.Instance.SetRegistryKey("IsAdministrator", isAdmin.ToString())
        End Sub

        ''' <summary>
        ''' The administrator rule: a user who can write the admin options file, or create it when it
        ''' does not exist yet (its nearest existing folder takes a new file), is its administrator. An
        ''' empty name stands for the per-user default file, which its user can always create.
        ''' </summary>
        Private Shared Function CanWrite(ByVal file As String) As Boolean
            If String.IsNullOrEmpty(file) Then Return True
            Try
                If IO.File.Exists(file) Then
                    Using New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite)
                    End Using
                    Return True
                End If
                Dim dir As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(file))
                Do Until dir Is Nothing OrElse IO.Directory.Exists(dir) OrElse IO.File.Exists(dir)
                    dir = IO.Path.GetDirectoryName(dir)
                Loop
                Dim probe As String = IO.Path.Combine(dir, IO.Path.GetRandomFileName())
                IO.File.Create(probe).Dispose()
                IO.File.Delete(probe)
                Return True
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Works out whether this user administers <paramref name="AdminFile"/>, copies it over
        ''' <paramref name="UserFile"/> (the per-user copy) and loads that copy. False when the admin
        ''' file can't be copied or the copy can't be read.
        ''' </summary>
        Public Function CopyAdminFileToUserLocation(ByVal AdminFile As String, ByVal UserFile As String) As Boolean
            SetAsAdminUser(CanWrite(AdminFile))
            Try
                If IO.Path.GetFullPath(AdminFile) <> IO.Path.GetFullPath(UserFile) Then
                    IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(UserFile)))
                    IO.File.Copy(AdminFile, UserFile, True)
                End If
            Catch
                Return False
            End Try
            Return Load(UserFile)
        End Function
#End Region

#Region "Load, save and copy"
        ''' <summary>
        ''' Reads the options from <paramref name="FileName"/>; False, with the options left as they
        ''' were, when it or any value in it can't be read. With no
        ''' file, rereads the options file last loaded or saved, and when there is none (or it can't be
        ''' read) goes back to the values kept by Copy. A settings file (it holds LocalOptions, see
        ''' SaveHybridObject) gives its options but does not become the file that is reread.
        ''' </summary>
        Public Function Load(Optional ByVal FileName As String = "") As Boolean
            If FileName = "" Then
                If _lastFile <> "" AndAlso Load(_lastFile) Then Return True
                If _copy IsNot Nothing Then CopySrcObjectToDest(_copy, Me)
                Return False
            End If
            Dim root As Xml.XmlElement = OpenDocument(FileName, "Options"), read As New clsOptions
            CopySrcObjectToDest(Me, read)
            If Not ReadOptions(read, root, False) Then Return False
            CopySrcObjectToDest(read, Me)
            If root("LocalOptions") Is Nothing Then _lastFile = FileName
            Return True
        End Function

        ''' <summary>Writes the options to <paramref name="FileName"/>, creating its folder.</summary>
        Public Sub Save(ByVal FileName As String)
            WriteFile(Me, FileName, False)
            _lastFile = FileName
        End Sub

        ''' <summary>Keeps a copy of the current values, which Load goes back to when it has no file to read.</summary>
        Public Sub Copy()
            _copy = New clsOptions
            CopySrcObjectToDest(Me, _copy)
        End Sub

        ''' <summary>Puts every option and feature back to its default.</summary>
        Public Sub ResetOptions()
            CopySrcObjectToDest(New clsOptions, Me)
        End Sub

        ''' <summary>Copies every option and feature of <paramref name="src"/> into <paramref name="dest"/>.</summary>
        Public Sub CopySrcObjectToDest(ByVal src As clsOptions, ByVal dest As clsOptions)
            CopyObject(src, dest)
            dest.Features.Clear()
            For Each f As clsFeature In src.Features
                Dim n As New clsFeature
                CopyObject(f, n)
                dest.Features.Add(n)
            Next
        End Sub

        ''' <summary>
        ''' Writes the settings file of Save Settings: the options of <paramref name="obj"/> followed by
        ''' the local options copied into it (element LocalOptions).
        ''' </summary>
        Public Sub SaveHybridObject(ByVal obj As clsOptions, ByVal FileName As String)
            WriteFile(obj, FileName, True)
        End Sub

        ''' <summary>
        ''' Reads a settings file into <paramref name="obj"/>, options and local options. It takes what it
        ''' can read and returns False when the file, or any value in it (such as an older file's
        ''' "gt" component types), can't be read.
        ''' </summary>
        Public Function LoadHybridObject(ByVal obj As clsOptions, ByVal FileName As String) As Boolean
            Return ReadOptions(obj, OpenDocument(FileName, "Options"), True)
        End Function

        Private Shared Sub WriteFile(ByVal obj As clsOptions, ByVal FileName As String, ByVal withLocal As Boolean)
            Dim doc As New Xml.XmlDocument
            doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
            Dim root As Xml.XmlElement = AddElement(doc, "Options")
            WriteObject(root, obj)
            Dim list As Xml.XmlElement = AddElement(root, "Features")
            For Each f As clsFeature In obj.Features
                WriteObject(AddElement(list, "Feature"), f)
            Next
            If withLocal AndAlso obj.HybridLocal IsNot Nothing Then obj.HybridLocal.WriteTo(AddElement(root, "LocalOptions"))
            SaveDocument(doc, FileName)
        End Sub

        Private Shared Function ReadOptions(ByVal obj As clsOptions, ByVal root As Xml.XmlElement, ByVal withLocal As Boolean) As Boolean
            If root Is Nothing Then Return False
            Dim ok As Boolean = ReadObject(root, obj)
            If root("Features") IsNot Nothing Then
                obj.Features.Clear()
                For Each node As Xml.XmlNode In root("Features").ChildNodes
                    Dim f As New clsFeature
                    ok = ReadObject(node, f) And ok
                    obj.Features.Add(f)
                Next
            End If
            If withLocal AndAlso root("LocalOptions") IsNot Nothing Then
                obj.HybridLocal = New clsLocalOptions
                ok = obj.HybridLocal.ReadFrom(root("LocalOptions")) And ok
            End If
            Return ok
        End Function
#End Region

#Region "XML helpers"
        ' Every public read/write value of an object is one element named after its property; nested
        ' objects (colours) are nested elements. Strings that are Nothing are left out, empty ones
        ' are empty elements.

        Private Shared Function IsValue(ByVal p As Reflection.PropertyInfo) As Boolean
            Return p.CanRead AndAlso p.CanWrite AndAlso p.GetIndexParameters().Length = 0 AndAlso
                Not p.IsDefined(GetType(Xml.Serialization.XmlIgnoreAttribute), False)
        End Function

        Private Shared Function IsSimple(ByVal t As Type) As Boolean
            Return t Is GetType(String) OrElse t.IsPrimitive OrElse t.IsEnum
        End Function

        Friend Shared Sub CopyObject(ByVal src As Object, ByVal dest As Object)
            For Each p As Reflection.PropertyInfo In src.GetType().GetProperties(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                If Not IsValue(p) Then Continue For
                If IsSimple(p.PropertyType) Then
                    p.SetValue(dest, p.GetValue(src, Nothing), Nothing)
                Else
                    CopyObject(p.GetValue(src, Nothing), p.GetValue(dest, Nothing))
                End If
            Next
        End Sub

        Friend Shared Function AddElement(ByVal parent As Xml.XmlNode, ByVal name As String) As Xml.XmlElement
            Dim doc As Xml.XmlDocument = If(TypeOf parent Is Xml.XmlDocument, CType(parent, Xml.XmlDocument), parent.OwnerDocument)
            Return CType(parent.AppendChild(doc.CreateElement(name)), Xml.XmlElement)
        End Function

        Friend Shared Sub WriteObject(ByVal el As Xml.XmlElement, ByVal obj As Object)
            For Each p As Reflection.PropertyInfo In obj.GetType().GetProperties(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                If Not IsValue(p) Then Continue For
                Dim v As Object = p.GetValue(obj, Nothing)
                If v Is Nothing Then Continue For
                Dim child As Xml.XmlElement = AddElement(el, p.Name)
                If Not IsSimple(p.PropertyType) Then
                    WriteObject(child, v)
                ElseIf TypeOf v Is cwUDTDEF.clsBaseComponent.ComponentType Then
                    child.InnerText = "ct" & v.ToString()
                ElseIf v.ToString() <> "" Then
                    child.InnerText = Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
                End If
            Next
        End Sub

        ''' <summary>Sets the values of <paramref name="obj"/> from the child elements of <paramref name="el"/>; False when any can't be read.</summary>
        Friend Shared Function ReadObject(ByVal el As Xml.XmlNode, ByVal obj As Object) As Boolean
            Dim ok As Boolean = True
            For Each child As Xml.XmlNode In el.ChildNodes
                Dim p As Reflection.PropertyInfo = obj.GetType().GetProperty(child.Name, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                If p Is Nothing OrElse Not IsValue(p) Then Continue For
                Try
                    Dim t As Type = p.PropertyType, s As String = child.InnerText
                    If Not IsSimple(t) Then
                        ok = ReadObject(child, p.GetValue(obj, Nothing)) And ok
                    ElseIf t.IsEnum Then
                        If t Is GetType(cwUDTDEF.clsBaseComponent.ComponentType) Then
                            If Not s.StartsWith("ct") Then Throw New FormatException(s)
                            s = s.Substring(2)
                        End If
                        p.SetValue(obj, [Enum].Parse(t, s), Nothing)
                    Else
                        p.SetValue(obj, Convert.ChangeType(s, t, Globalization.CultureInfo.InvariantCulture), Nothing)
                    End If
                Catch
                    ok = False
                End Try
            Next
            Return ok
        End Function

        ''' <summary>The root element of the XML file, or Nothing when it can't be read or has another root.</summary>
        Friend Shared Function OpenDocument(ByVal FileName As String, ByVal rootName As String) As Xml.XmlElement
            Dim doc As New Xml.XmlDocument
            Try
                doc.Load(FileName)
            Catch
                Return Nothing
            End Try
            If doc.DocumentElement.Name <> rootName Then Return Nothing
            Return doc.DocumentElement
        End Function

        Friend Shared Sub SaveDocument(ByVal doc As Xml.XmlDocument, ByVal FileName As String)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(FileName)))
            doc.Save(FileName)
        End Sub
#End Region

    End Class

    ''' <summary>A colour feature: a kind of board item, its name in the CAD model and its colours.</summary>
    Public Class clsFeature
        Public Property Name As String = ""
        ''' <summary>The name of the item in the CAD model; empty when it has no model colour.</summary>
        Public Property CADFeatureName As String = ""
        Public Property ComponentType As cwUDTDEF.clsBaseComponent.ComponentType
        ''' <summary>The colour in the preview.</summary>
        Public Property PreviewColour As New clsColour
        ''' <summary>The colour in the CAD model.</summary>
        Public Property ComponentColour As New clsColour

        Public Sub New()
        End Sub

        Friend Sub New(ByVal name As String, ByVal cadName As String, ByVal kind As cwUDTDEF.clsBaseComponent.ComponentType, ByVal r As Integer, ByVal g As Integer, ByVal b As Integer)
            Me.Name = name
            CADFeatureName = cadName
            ComponentType = kind
            PreviewColour = New clsColour With {.Rval = CByte(r), .Gval = CByte(g), .Bval = CByte(b)}
            ComponentColour = New clsColour With {.Rval = CByte(r), .Gval = CByte(g), .Bval = CByte(b)}
        End Sub
    End Class

    ''' <summary>A colour: red, green, blue and transparency (0 is opaque).</summary>
    Public Class clsColour
        Public Property Rval As Byte
        Public Property Gval As Byte
        Public Property Bval As Byte
        Public Property Tval As Byte
    End Class

End Namespace
