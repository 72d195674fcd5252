' Stands in for DevExpress.XtraBars; written for this project on Windows Forms.
Namespace XtraBars

    Public Enum BarDockStyle
        Top
        Bottom
    End Enum

    Public Enum BarCanDockStyle
        Bottom
    End Enum

    ''' <summary>
    ''' These arguments carry no data here, unlike DevExpress, whose click arguments name the
    ''' clicked item and its link.
    ''' </summary>
    Public Class ItemClickEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' An item of a menu, status bar or popup menu. Each place that shows it holds a link of its
    ''' own, and every link follows the caption.
    ''' </summary>
    Public MustInherit Class BarItem
        Protected ReadOnly links As New List(Of ToolStripItem)
        Private _caption As String

        Public Event ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        Public Property Id As Integer
        Public Property Name As String

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                For Each link In links
                    link.Text = value
                Next
            End Set
        End Property

        Friend Function CreateLink() As ToolStripItem
            Dim link As ToolStripItem = NewLink()
            link.Text = _caption
            AddHandler link.Click, Sub() RaiseEvent ItemClick(Me, New ItemClickEventArgs())
            links.Add(link)
            Return link
        End Function

        Protected Overridable Function NewLink() As ToolStripItem
            Return New ToolStripMenuItem()
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)

        Protected Overrides Function NewLink() As ToolStripItem
            Dim menu As New ToolStripMenuItem()
            LinkPersistInfo.AddLinks(LinksPersistInfo, menu.DropDownItems)
            Return menu
        End Function
    End Class

    Public Class BarStaticItem
        Inherits BarItem

        Public Property TextAlignment As StringAlignment

        Protected Overrides Function NewLink() As ToolStripItem
            Dim sides() As ContentAlignment = {ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight}
            Return New ToolStripStatusLabel() With {.TextAlign = sides(TextAlignment)}
        End Function

        ''' <summary>
        ''' Paints the new caption at once.
        ''' </summary>
        Public Sub Refresh()
            For Each link In links
                If link.Owner IsNot Nothing Then link.Owner.Refresh()
            Next
        End Sub
    End Class

    ''' <summary>
    ''' An item in a bar, submenu or popup menu; with beginGroup a separator stands before it.
    ''' </summary>
    Public Class LinkPersistInfo
        Private ReadOnly item As BarItem
        Private ReadOnly beginGroup As Boolean

        Public Sub New(ByVal item As BarItem)
            Me.New(item, False)
        End Sub

        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.item = item
            Me.beginGroup = beginGroup
        End Sub

        Friend Shared Sub AddLinks(ByVal links As List(Of LinkPersistInfo), ByVal target As ToolStripItemCollection)
            For Each info In links
                If info.beginGroup Then target.Add(New ToolStripSeparator())
                target.Add(info.item.CreateLink())
            Next
        End Sub
    End Class

    ''' <summary>
    ''' These options are stored but nothing in this stub reads them, while DevExpress lays the bar
    ''' out by them.
    ''' </summary>
    Public Class BarOptions
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
        Public Property AllowQuickCustomization As Boolean
        Public Property DrawDragBorder As Boolean
    End Class

    Public Class Bar
        Public Property BarName As String
        Public Property Text As String
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public Property CanDockStyle As BarCanDockStyle
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
    End Class

    Public Class BarDockControl
        Inherits Panel
    End Class

    ''' <summary>
    ''' Shows the main menu bar in the dock control at the top of the form and the status bar in the
    ''' one at the bottom, once the designer has set them (EndInit).
    ''' </summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Form As Control
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' This throws unless MainMenu and StatusBar are both set and dock controls exist at the
        ''' top and bottom. Bars listed only in Bars are never shown, whereas DevExpress works
        ''' without either bar and shows every bar.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Show(MainMenu, New MenuStrip())
            Show(StatusBar, New StatusStrip())
        End Sub

        Private Sub Show(ByVal bar As Bar, ByVal strip As ToolStrip)
            Dim side As DockStyle = If(bar.DockStyle = BarDockStyle.Top, DockStyle.Top, DockStyle.Bottom)
            LinkPersistInfo.AddLinks(bar.LinksPersistInfo, strip.Items)
            strip.Dock = DockStyle.Fill
            DockControls.First(Function(d) d.Dock = side).Controls.Add(strip)
        End Sub
    End Class

    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Manager As BarManager
        Public Property Name As String
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
