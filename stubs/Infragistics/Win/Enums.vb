' Stand-in for the shared enumerations of namespace Infragistics.Win (Infragistics WinForms), with the
' members the forms use.
Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    ''' <summary>
    ''' Only some of the real members; the real enumeration also has Inset, Raised and Etched.
    ''' </summary>
    Public Enum UIElementBorderStyle
        [Default] = 0
        None
        Solid
        Dotted
        Dashed
    End Enum

    Public Enum GradientStyle
        [Default] = 0
        None
        Horizontal
        Vertical
        Elliptical
        ForwardDiagonal
    End Enum

    Public Enum GradientAlignment
        [Default] = 0
        Element
    End Enum

    Public Enum HeaderStyle
        [Default] = 0
        WindowsXPCommand
        XPThemed
    End Enum

    Public Enum TextTrimming
        [Default] = 0
        EllipsisCharacter
    End Enum

    Public Enum HAlign
        [Default] = 0
        Left
        Center
        Right
    End Enum

    Public Enum VAlign
        [Default] = 0
        Top
        Middle
        Bottom
    End Enum

    Public Enum ImageBackgroundStyle
        [Default] = 0
        Stretched
    End Enum

End Namespace
