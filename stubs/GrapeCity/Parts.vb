' GrapeCity InputMan のサイドボタン、ドロップダウン、リストヘッダ、列挙型、表示・入力フィールド（GrapeCity.Win.Editors.Fields）の代わり（デザイナが設定する値を持つだけ）。
Namespace GrapeCity.Win.Editors

    Public MustInherit Class SideButtonBase
        Public Property Name As String
    End Class

    Public Class DropDownButton
        Inherits SideButtonBase
    End Class

    Public Class DropDown
        Public Property AllowResize As Boolean = True
    End Class

    Public Class ListHeaderPane
        Public Property Height As Integer
        Public Property Visible As Boolean = True
    End Class

    Public Enum LengthUnit
        [Byte]
        Character
    End Enum

    Public Enum EllipsisMode
        None
        EllipsisEnd
    End Enum

    Public Enum HighlightText
        None
        All
    End Enum

    Public Enum ValueSignControl
        Both
        Positive
    End Enum

    Public Enum YMDKind
        YMD
    End Enum

End Namespace

Namespace GrapeCity.Win.Editors.Fields

    Public MustInherit Class NumberDisplayField
    End Class

    Public Class NumberSignDisplayField
        Inherits NumberDisplayField
    End Class

    Public Class NumberIntegerPartDisplayField
        Inherits NumberDisplayField
        Public Property GroupSizes As Integer()
        Public Property MinDigits As Integer
    End Class

    Public MustInherit Class DateDisplayField
        Public Property ShowLeadingZero As Boolean
    End Class

    Public Class DateYearDisplayField
        Inherits DateDisplayField
    End Class

    Public Class DateMonthDisplayField
        Inherits DateDisplayField
    End Class

    Public Class DateDayDisplayField
        Inherits DateDisplayField
    End Class

    Public Class DateLiteralDisplayField
        Inherits DateDisplayField
        Public Property Text As String
    End Class

    Public MustInherit Class DateField
    End Class

    Public Class DateYearField
        Inherits DateField
    End Class

    Public Class DateMonthField
        Inherits DateField
    End Class

    Public Class DateDayField
        Inherits DateField
    End Class

    Public Class DateLiteralField
        Inherits DateField
        Public Property Text As String
    End Class

End Namespace
