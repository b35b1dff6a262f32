' Stand-in for the DevComponents.DotNetBar control suite (not served by any registry here): plain Windows Forms.
Namespace Global.DevComponents.DotNetBar

    ''' <summary>A list of items that tells its owner of each item added.</summary>
    Public Class ItemCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Private ReadOnly added As Action(Of T)

        Friend Sub New(Optional ByVal added As Action(Of T) = Nothing)
            Me.added = added
        End Sub

        Public Sub AddRange(ByVal items As T())
            For Each it In items
                Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            If added IsNot Nothing Then added(item)
        End Sub
    End Class

    ''' <summary>
    ''' An item shown by a container (item panel, tab strip, drop-down). View is the button that shows
    ''' it wherever a container places it; its Name is the item's, so a test can find it.
    ''' </summary>
    Public Class BaseItem
        Inherits Component
        Friend ReadOnly View As New Button
        Private shown As Boolean = True

        Public Event Click As EventHandler

        Public Property Name As String
            Get
                Return View.Name
            End Get
            Set(ByVal value As String)
                View.Name = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return View.Text
            End Get
            Set(ByVal value As String)
                View.Text = value
            End Set
        End Property

        ''' <summary>Hidden items are not shown by their container.</summary>
        Public Property Visible As Boolean
            Get
                Return shown
            End Get
            Set(ByVal value As Boolean)
                shown = value
                View.Visible = value
            End Set
        End Property

        Public Property BeginGroup As Boolean
        Public Property GlobalItem As Boolean

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A button item: image and text; Checked items are drawn highlighted.</summary>
    Public Class ButtonItem
        Inherits BaseItem
        Friend Shared ReadOnly Highlight As Color = Color.FromArgb(255, 220, 150)
        Private isChecked As Boolean

        Public Property Checked As Boolean
            Get
                Return isChecked
            End Get
            Set(ByVal value As Boolean)
                isChecked = value
                View.BackColor = If(value, Highlight, Color.Empty)
            End Set
        End Property

        Public Property Image As Image
            Get
                Return View.Image
            End Get
            Set(ByVal value As Image)
                View.Image = value
            End Set
        End Property

        ''' <summary>Clicking an item checks it and unchecks the others of the same group in its panel.</summary>
        Public Property OptionGroup As String
        Public Property ButtonStyle As eButtonStyle
        Public Property ImagePaddingHorizontal As Integer
    End Class

    ''' <summary>A panel showing its items as a vertical list of flat buttons, top to bottom in order.</summary>
    Public Class ItemPanel
        Inherits Panel

        Public ReadOnly Property Items As New ItemCollection(Of BaseItem)(AddressOf Added)
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property LayoutOrientation As eOrientation
        ''' <summary>Stored only; no licence is checked.</summary>
        Public Property LicenseKey As String

        Private Sub Added(ByVal it As BaseItem)
            Dim b = it.View
            b.FlatStyle = FlatStyle.Flat
            b.FlatAppearance.BorderSize = 0
            b.Dock = DockStyle.Top
            b.Height = 30
            b.TextAlign = ContentAlignment.MiddleLeft
            b.ImageAlign = ContentAlignment.MiddleLeft
            b.TextImageRelation = TextImageRelation.ImageBeforeText
            Controls.Add(b)
            b.BringToFront() ' docked last, so below the items added before
            AddHandler b.Click, Sub() Clicked(it)
        End Sub

        Private Sub Clicked(ByVal it As BaseItem)
            Dim group = TryCast(it, ButtonItem)?.OptionGroup
            If group <> "" Then
                For Each other In Items
                    Dim b = TryCast(other, ButtonItem)
                    If b IsNot Nothing AndAlso b.OptionGroup = group Then b.Checked = b Is it
                Next
            End If
            it.RaiseClick()
        End Sub
    End Class

    ''' <summary>
    ''' A button with sub items: Expanded = True drops them down as a menu below the button (the menu is
    ''' also its ContextMenuStrip); choosing an entry raises that item's Click.
    ''' </summary>
    Public Class ButtonX
        Inherits Button

        Public ReadOnly Property SubItems As New ItemCollection(Of BaseItem)
        Public Property CallBasePaintBackground As Boolean

        Public Property Expanded As Boolean
            Get
                Return ContextMenuStrip IsNot Nothing AndAlso ContextMenuStrip.Visible
            End Get
            Set(ByVal value As Boolean)
                If ContextMenuStrip IsNot Nothing Then ContextMenuStrip.Dispose()
                ContextMenuStrip = Nothing
                If Not value Then Return
                ContextMenuStrip = New ContextMenuStrip
                For Each it In SubItems
                    If it.Visible Then ContextMenuStrip.Items.Add(it.Text, Nothing, Sub() it.RaiseClick())
                Next
                ContextMenuStrip.Show(Me, New Point(0, Height))
            End Set
        End Property
    End Class

End Namespace
