' Stands in for DevExpress.Utils; written for this project on Windows Forms.
Namespace Utils

    ''' <summary>
    ''' Colours and fonts of a control: each value set here is put on the control at once.
    ''' </summary>
    Public Class AppearanceObject
        Private ReadOnly owner As Control
        Private _font As Font
        Private _foreColor As Color

        Public Sub New()
        End Sub

        Public Sub New(ByVal owner As Control)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Options As New AppearanceOptions

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value
                If owner IsNot Nothing Then owner.Font = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(ByVal value As Color)
                _foreColor = value
                If owner IsNot Nothing Then owner.ForeColor = value
            End Set
        End Property
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class KeyShortcut
        Public Sub New(ByVal key As Keys)
        End Sub
    End Class

End Namespace
