' Stands in for the shared Infragistics.Win types (Appearance and its enums) that the
' UltraGrid and UltraExplorerBar stand-ins use. Values are only kept; they draw nothing.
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

    Public Enum HAlign
        [Default]
        Left
        Center
        Right
    End Enum

    Public Class FontData
        Public Property Bold As DefaultableBoolean
        Public Property Italic As DefaultableBoolean
        Public Property SizeInPoints As Single
    End Class

    Public Class Appearance
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackGradientAlignment As GradientAlignment
        Public Property BackGradientStyle As GradientStyle
        Public Property BorderColor As Color
        Public Property ForeColor As Color
        ''' <summary>An Image (shown by the explorer bar's item buttons) or any other value.</summary>
        Public Property Image As Object
        Public Property TextHAlign As HAlign
        Public Property TextHAlignAsString As String
        Public Property TextTrimming As TextTrimming
        Public ReadOnly Property FontData As New FontData
    End Class

End Namespace
