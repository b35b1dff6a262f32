' Stand-in for the DevComponents.DotNetBar control suite (not served by any registry here): plain Windows Forms.
Namespace Global.DevComponents.DotNetBar

    ''' <summary>
    ''' A tab control: a strip of tab buttons on top and, below it, the attached panel of the selected
    ''' tab (the other panels are hidden).
    ''' </summary>
    Public Class TabControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly strip As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        Private selected As Integer
        Private stripShown As Boolean = True

        Public ReadOnly Property Tabs As New ItemCollection(Of TabItem)(AddressOf Added)
        Public Property CanReorderTabs As Boolean
        Public Property SelectedTabFont As Font
        Public Property Style As eTabStripStyle
        Public Property TabAlignment As eTabStripAlignment
        Public Property TabLayoutType As eTabLayoutType

        Public Sub New()
            Controls.Add(strip)
        End Sub

        Public Property SelectedTabIndex As Integer
            Get
                Return selected
            End Get
            Set(ByVal value As Integer)
                selected = value
                ShowSelected()
            End Set
        End Property

        ''' <summary>False hides the tab strip; the selected panel stays.</summary>
        Public Property TabsVisible As Boolean
            Get
                Return stripShown
            End Get
            Set(ByVal value As Boolean)
                stripShown = value
                strip.Visible = value
            End Set
        End Property

        Private Sub Added(ByVal tab As TabItem)
            tab.View.AutoSize = True
            strip.Controls.Add(tab.View)
            AddHandler tab.View.Click, Sub() SelectedTabIndex = Tabs.IndexOf(tab)
            ShowSelected()
        End Sub

        Private Sub ShowSelected()
            For i = 0 To Tabs.Count - 1
                Tabs(i).View.BackColor = If(i = selected, ButtonItem.Highlight, Color.Empty)
                If Tabs(i).AttachedControl IsNot Nothing Then Tabs(i).AttachedControl.Visible = (i = selected)
            Next
        End Sub

        ''' <summary>Keeps the strip last in Controls, so it is docked first and the panels fill the rest.</summary>
        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control IsNot strip Then strip.SendToBack()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSelected()
        End Sub
    End Class

    ''' <summary>A tab of a TabControl; AttachedControl is the panel shown while it is selected.</summary>
    Public Class TabItem
        Inherits BaseItem

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AttachedControl As Control
    End Class

    ''' <summary>The page panel of a tab.</summary>
    Public Class TabControlPanel
        Inherits Panel

        Public ReadOnly Property Style As New ElementStyle
        Public Property TabItem As TabItem
    End Class

End Namespace
