' Stand-in for the FarPoint.Win.Spread grid: the cell types (FarPoint.Win.Spread.CellType).
Namespace FarPoint.Win.Spread.CellType
    ' 全セル型の基底。表示文字列は FormatValue で決まる（GcNumberCellType などの派生型が上書きできる）
    Public MustInherit Class BaseCellType
        Public Overridable Function FormatValue(value As Object) As String
            Return value & ""
        End Function
    End Class

    Public Class GeneralCellType
        Inherits BaseCellType
    End Class

    ''' <summary>
    ''' In this stub, ReadOnly, Static, WordWrap, Multiline and MaxLength only hold their values,
    ''' whereas Spread's text cell uses them to limit editing and wrap text.
    ''' </summary>
    Public Class TextCellType
        Inherits BaseCellType
        Public Property [ReadOnly] As Boolean
        Public Property [Static] As Boolean
        Public Property WordWrap As Boolean
        Public Property Multiline As Boolean
        Public Property MaxLength As Integer
    End Class

    Public Class FilterBarCellType
        Inherits BaseCellType
        Public Property FormatString As String
    End Class

    ' ボタンとして描画し、クリックで FpSpread.ButtonClicked を起こす
    Public Class ButtonCellType
        Inherits BaseCellType
        Public Property Text As String
        Public Property ButtonColor2 As Color
    End Class

    ' チェックボックスとして描画し、クリックで値を Boolean の True/False に切り替える
    Public Class CheckBoxCellType
        Inherits BaseCellType
    End Class

    Public Class ColumnHeaderRenderer
        Public Property Name As String
        Public Property PictureZoomEffect As Boolean
        Public Property TextRotationAngle As Double
        Public Property ZoomFactor As Single
    End Class

    Public Class RowHeaderRenderer
        Public Property Name As String
        Public Property PictureZoomEffect As Boolean
        Public Property TextRotationAngle As Double
        Public Property ZoomFactor As Single
    End Class
End Namespace
