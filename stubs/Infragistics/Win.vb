' Stand-in for Infragistics NetAdvantage WinForms (Infragistics.Win): the Appearance object and the
' shared enums that the forms' designers set. Only BackColor and ForeColor are acted on (by UltraGrid
' and UltraExplorerBar) and Image (by UltraExplorerBar); the other settings are kept as given.

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        Solid
        Dotted
    End Enum

    Public Enum GradientStyle
        [Default]
        Vertical
        Horizontal
    End Enum

    Public Enum GradientAlignment
        [Default]
        Element
    End Enum

    Public Enum TextTrimming
        [Default]
        EllipsisCharacter
    End Enum

    Public Enum HeaderStyle
        [Default]
        WindowsXPCommand
    End Enum

    Public Class FontData
        Public Property SizeInPoints As Single
    End Class

    ''' <summary>Look of an element. Setting a colour raises Changed so the owning control repaints.</summary>
    Public Class Appearance
        Friend Event Changed As EventHandler
        Private m_clrBack As Color = Color.Empty
        Private m_clrFore As Color = Color.Empty

        Public Property Image As Image
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property BackGradientAlignment As GradientAlignment
        Public Property TextTrimming As TextTrimming
        Public Property TextHAlignAsString As String
        Public ReadOnly Property FontData As New FontData

        Public Property BackColor As Color
            Get
                Return m_clrBack
            End Get
            Set(value As Color)
                m_clrBack = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return m_clrFore
            End Get
            Set(value As Color)
                m_clrFore = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

End Namespace

Namespace Infragistics.Win.Layout
    Public Enum DefaultableFlowLayoutAlignment
        [Default]
        Near
    End Enum
End Namespace
