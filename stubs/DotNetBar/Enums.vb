' Stand-in for DevComponents.DotNetBar: the enumerations that RalraNia's designers set. The style
' values are kept by the controls; only the colour scheme of the ribbon changes what is drawn.

Namespace DevComponents.DotNetBar

    Public Enum eColorSchemePart
        None
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
        ItemText
        ItemBackground
        ItemBackground2
        BarDockedBorder
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
        Far
    End Enum

    Public Enum eButtonColor
        BlueWithBackground
        OrangeWithBackground
        MagentaWithBackground
    End Enum

    Public Enum eDotNetBarStyle
        Office2003
        Office2007
    End Enum

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    Public Enum eBarType
        Toolbar
        StatusBar
    End Enum

    Public Enum eAlertAnimation
        None
        BottomToTop
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

End Namespace

Namespace DevComponents.DotNetBar.Rendering

    ''' <summary>The ribbon's colour schemes; RibbonControl.Office2007ColorTable picks one.</summary>
    Public Enum eOffice2007ColorScheme
        Blue
        Silver
        Black
        VistaGlass
    End Enum

End Namespace
