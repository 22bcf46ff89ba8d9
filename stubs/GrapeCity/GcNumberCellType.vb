' GrapeCity InputMan for Spread の GcNumberCellType（数値セル型）の代わり。FarPoint の BaseCellType から派生し、
' 数値を桁区切りで表示する。
Imports System.Globalization
Imports FarPoint.Win.Spread.CellType
Imports GrapeCity.Win.Editors

Namespace GrapeCity.Win.Spread.InputMan.CellType

    Public Class GcNumberCellType
        Inherits BaseCellType

        Public Property ClearCollection As Boolean
        Public Property [ReadOnly] As Boolean
        Public ReadOnly Property Fields As New NumberFields
        Public ReadOnly Property ShortcutKeys As New List(Of ShortcutDictionaryEntry)

        Public Overrides Function FormatValue(value As Object) As String
            Dim d As Decimal
            If value Is Nothing OrElse Not Decimal.TryParse(value & "", NumberStyles.Number Or NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return value & ""
            ' Fields is ignored and decimals are rounded away, so 1234.6 shows as "1,235". The
            ' real cell type formats by its field settings.
            Return d.ToString("#,##0", CultureInfo.InvariantCulture)
        End Function

    End Class

    Public Class ShortcutDictionaryEntry
        Public Sub New(key As Keys, action As String)
            Me.Key = key
            Me.Action = action
        End Sub

        Public ReadOnly Property Key As Keys
        Public ReadOnly Property Action As String
    End Class

End Namespace
