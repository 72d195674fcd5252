' Stands in for DevExpress.XtraEditors.Controls; written for this project on Windows Forms.
Imports DevExpress.Utils

Namespace XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph
    End Enum

    Public Enum BorderStyles
        HotFlat
    End Enum

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' A button of a ButtonEdit. Of what the designer gives, the caption, whether it is enabled and
    ''' visible, and its side are shown.
    ''' </summary>
    Public Class EditorButton
        Friend ReadOnly Caption As String
        Friend ReadOnly Enabled As Boolean
        Friend ReadOnly Visible As Boolean
        Friend ReadOnly IsLeft As Boolean

        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageLocation As ImageLocation, ByVal image As Image, ByVal shortcut As KeyShortcut, ByVal appearance As SerializableAppearanceObject, ByVal toolTip As String, ByVal tag As Object, ByVal superTip As Object, ByVal enableImageTransparency As Boolean)
            Me.Caption = caption
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
        End Sub
    End Class

End Namespace
