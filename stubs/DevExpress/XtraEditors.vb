' Stands in for DevExpress.XtraEditors; written for this project on Windows Forms.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls

Namespace XtraEditors

    Public Class XtraForm
        Inherits Form
    End Class

    Public Enum ImageLocation
        MiddleCenter
    End Enum

    Public Class LabelControl
        Inherits Label

        Public ReadOnly Property Appearance As New AppearanceObject(Me)
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    ''' <summary>
    ''' A button whose click shows the links of its PopupMenu under it.
    ''' </summary>
    Public Class DropDownButton
        Inherits Button

        Public Property DropDownControl As PopupMenu
        Public Property MenuManager As BarManager

        ''' <summary>
        ''' The menu is built from the PopupMenu's links on the first call and then reused, so links
        ''' added later never appear. DevExpress shows the PopupMenu with the links it holds at the
        ''' time.
        ''' </summary>
        Public Sub ShowDropDown()
            If ContextMenuStrip Is Nothing Then
                ContextMenuStrip = New ContextMenuStrip()
                LinkPersistInfo.AddLinks(DropDownControl.LinksPersistInfo, ContextMenuStrip.Items)
            End If
            ContextMenuStrip.Show(Me, New Point(0, Height))
        End Sub
    End Class

    ''' <summary>
    ''' The editors' settings. The designer brackets them with BeginInit and EndInit.
    ''' </summary>
    Public Class RepositoryItem
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private ReadOnly owner As CheckEdit

        Public Sub New(ByVal owner As CheckEdit)
            Me.owner = owner
            Appearance = New AppearanceObject(owner)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject

        Public Property Caption As String
            Get
                Return owner.Text
            End Get
            Set(ByVal value As String)
                owner.Text = value
            End Set
        End Property
    End Class

    Public Class CheckEdit
        Inherits CheckBox

        Public Sub New()
            Properties = New RepositoryItemCheckEdit(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
        Public Property MenuManager As BarManager
    End Class

    ''' <summary>
    ''' A multi-line text box that raises EditValueChanged whenever its text changes.
    ''' </summary>
    Public Class MemoEdit
        Inherits TextBox

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Multiline = True
            AcceptsReturn = True
            ScrollBars = ScrollBars.Vertical
        End Sub

        Public ReadOnly Property Properties As New RepositoryItem

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItem
        Private ReadOnly owner As ButtonEdit

        Public Sub New(ByVal owner As ButtonEdit)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Buttons As New List(Of EditorButton)
        Public Property ButtonsStyle As BorderStyles

        Public Overrides Sub EndInit()
            owner.AddButtons()
        End Sub
    End Class

    ''' <summary>
    ''' A text box with a button for each EditorButton of its Properties. A click on one raises
    ''' ButtonClick.
    ''' </summary>
    Public Class ButtonEdit
        Inherits UserControl
        Private ReadOnly box As New TextBox With {.Dock = DockStyle.Fill}

        Public Event ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

        Public Sub New()
            Properties = New RepositoryItemButtonEdit(Me)
            Controls.Add(box)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemButtonEdit

        Public Overrides Property Text As String
            Get
                Return box.Text
            End Get
            Set(ByVal value As String)
                box.Text = value
            End Set
        End Property

        Friend Sub AddButtons()
            For Each editorButton In Properties.Buttons
                ' Every button is 65 pixels wide, whatever width the designer passed, because this
                ' stub's EditorButton keeps no width, unlike DevExpress.
                Dim button As New Button With {.Text = editorButton.Caption, .Width = 65, .Enabled = editorButton.Enabled, .Visible = editorButton.Visible,
                    .Dock = If(editorButton.IsLeft, DockStyle.Left, DockStyle.Right),
                    .FlatStyle = If(Properties.ButtonsStyle = BorderStyles.HotFlat, FlatStyle.Flat, FlatStyle.Standard)}
                ' Every button raises ButtonClick with empty arguments, so a handler cannot tell
                ' which button was pressed. DevExpress's arguments name the pressed button.
                AddHandler button.Click, Sub() RaiseEvent ButtonClick(Me, New ButtonPressedEventArgs())
                Controls.Add(button)
            Next
        End Sub
    End Class

End Namespace
