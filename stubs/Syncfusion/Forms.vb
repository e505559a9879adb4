' Stand-in for Syncfusion.Windows.Forms (Syncfusion Essential WinForms, shared part): the advanced button, the
' Office 2007 form and the theme enums that the report tool's forms set. Looks are plain Windows Forms.
Namespace Syncfusion.Windows.Forms

    Public Enum Office2007Theme
        Blue
        Silver
        Black
    End Enum

    Public Enum Office2007ColorScheme
        Silver
    End Enum

    ' The designer files also write these as numbers: CType(3, ...) for Office2007, CType(6, ...) for Metro.
    Public Enum ButtonAppearance
        Office2003 = 2
        Office2007 = 3
        Metro = 6
    End Enum

    Public Enum VisualStyle
        Metro = 4
    End Enum

    Public Class ButtonAdv
        Inherits Button
        Public Property Appearance As ButtonAppearance = ButtonAppearance.Office2007
        Public Property Office2007ColorScheme As Office2007Theme
        Public Property UseVisualStyle As Boolean
    End Class

    Public Class Office2007Form
        Inherits Form
        Public Property ColorScheme As Office2007Theme
    End Class

End Namespace
