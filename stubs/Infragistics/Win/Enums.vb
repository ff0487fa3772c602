' Stand-in for the Infragistics.Win enumerations that the designers set.

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    ' The forms set the same label gradient both by name (Vertical) and by value (2).
    Public Enum GradientStyle
        None = 0
        Horizontal = 1
        Vertical = 2
    End Enum

    Public Enum UIElementBorderStyle
        [Default] = 0
        None = 1
        Solid = 2
    End Enum

    Public Enum Alpha
        [Default] = 0
        Opaque = 1
        Transparent = 2
    End Enum

    Public Enum EmbeddableElementDisplayStyle
        [Default] = 0
        OfficeXP = 1
    End Enum

    Public Enum DropDownStyle
        [Default] = 0
        DropDown = 1
        DropDownList = 2
    End Enum

End Namespace
