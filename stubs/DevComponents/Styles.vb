' Stand-in for DotNetBar (not available here): the enums and designer-only style objects.
Namespace DevComponents.DotNetBar
    ''' <summary>
    ''' These enums carry only a few of the library's members, so a member the library offers but
    ''' not listed here will not compile against this stub.
    ''' </summary>
    Public Enum eCornerType
        Square
    End Enum

    Public Enum eShortcut
        None = 0
        F2 = Keys.F2
        AltDown = Keys.Alt Or Keys.Down
    End Enum

    Public Enum eButtonColor
        OrangeWithBackground
    End Enum

    Public Enum eDotNetBarStyle
        StyleManagerControlled
        VisualStudio2012Light
    End Enum

    Public Enum eColorSchemePart
        None
        BarDockedBackground
        BarDockedBackground2
        ItemBorder
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    Public Enum eWatermarkBehavior
        HideOnFocus
        HideNonEmpty
    End Enum

    ' BackgroundStyle, Border and the calendar's style objects: kept, not drawn.
    Public Class StyleInfo
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderTopWidth As Integer
    End Class

    Public Class ColorInfo
        Public Property Color As Color = Color.Empty
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ' PanelEx.Style: BackColor1.Color and Border are drawn, the rest is kept.
    Public Class PanelStyle
        Public Property Alignment As StringAlignment
        Public Property BackColor1 As New ColorInfo
        Public Property BackColor2 As New ColorInfo
        Public Property BorderColor As New ColorInfo
        Public Property ForeColor As New ColorInfo
        Public Property Border As eBorderType
        Public Property GradientAngle As Integer
    End Class

    ' ButtonDropDown / ButtonFreeText of the input controls.
    Public Class InputButton
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean
        Public Property Shortcut As eShortcut
    End Class
End Namespace

Namespace DevComponents.Editors
    Public Enum eHorizontalAlignment
        Near
        Center
        Far
    End Enum
End Namespace
