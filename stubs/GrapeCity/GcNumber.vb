' GrapeCity InputMan の GcNumber（数値入力、値なし可）の代わり。TextBox の上に作る。
' Value は Decimal?（空欄は Nothing）。表示は DisplayFields の桁区切りに従う。
Imports System.Globalization

Namespace GrapeCity.Win.Editors

    Public Class GcNumber
        Inherits EditBase

        Private _value As Decimal?

        Public Event ValueChanged As EventHandler

        Public Sub New(Optional container As IContainer = Nothing)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property Fields As New NumberFields
        Public ReadOnly Property DisplayFields As New List(Of Global.GrapeCity.Win.Editors.Fields.NumberDisplayField)
        ''' <summary>
        ''' AlternateText is only stored. The real GcNumber shows its texts in place of zero, but
        ''' nothing in this class reads them.
        ''' </summary>
        Public ReadOnly Property AlternateText As New NumberAlternateText
        Public Property AllowDeleteToNull As Boolean
        Public Property MaxValue As Decimal = Decimal.MaxValue
        Public Property MinValue As Decimal = Decimal.MinValue
        Public Property ValueSign As ValueSignControl = ValueSignControl.Both

        Public Property HighlightText As Boolean
            Get
                Return SelectOnEnter
            End Get
            Set(value As Boolean)
                SelectOnEnter = value
            End Set
        End Property

        Public Property Value As Decimal?
            Get
                Return _value
            End Get
            Set(value As Decimal?)
                MyBase.Text = FormatValue(value)
            End Set
        End Property

        ''' <summary>数値として読めない文字列は空欄にする</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = FormatValue(ParseValue(value))
            End Set
        End Property

        Private Shared Function ParseValue(s As String) As Decimal?
            Dim d As Decimal
            If Decimal.TryParse(s, NumberStyles.Number, CultureInfo.InvariantCulture, d) Then Return d
            Return Nothing
        End Function

        Private Function FormatValue(v As Decimal?) As String
            If v Is Nothing Then Return ""
            ' Only whether the first group size is positive matters. Any such value gives
            ' three-digit groups ("#,##0"), so GroupSizes {4} still shows 1,234,567, while
            ' InputMan groups by the sizes given.
            Dim grouped As Boolean = DisplayFields.OfType(Of Global.GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField) _
                .Any(Function(f) f.GroupSizes IsNot Nothing AndAlso f.GroupSizes.Length > 0 AndAlso f.GroupSizes(0) > 0)
            Dim fmt As String = If(grouped, "#,##0", "0")
            If Fields.DecimalPart.MaxDigits > 0 Then fmt &= "." & New String("#"c, Fields.DecimalPart.MaxDigits)
            Return v.Value.ToString(fmt, CultureInfo.InvariantCulture)
        End Function

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Dim v As Decimal? = ParseValue(MyBase.Text)
            Dim changed As Boolean = Not Nullable.Equals(v, _value)
            _value = v
            MyBase.OnTextChanged(e)
            If changed Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim c As Char = e.KeyChar
            If Not (Char.IsControl(c) OrElse (c >= "0"c AndAlso c <= "9"c) OrElse c = ","c OrElse
                    (c = "-"c AndAlso ValueSign <> ValueSignControl.Positive) OrElse (c = "."c AndAlso Fields.DecimalPart.MaxDigits > 0)) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        ''' <summary>フォーカスを離れたら範囲内に収めて表示を整える</summary>
        Protected Overrides Sub OnLeave(e As EventArgs)
            Dim v As Decimal? = _value
            If v IsNot Nothing Then v = Math.Max(MinValue, Math.Min(MaxValue, v.Value))
            MyBase.Text = FormatValue(v)
            MyBase.OnLeave(e)
        End Sub

    End Class

    ''' <summary>GcNumber.Fields（入力時の整数部・小数部・符号）</summary>
    Public Class NumberFields
        Public ReadOnly Property IntegerPart As New NumberPartField
        Public ReadOnly Property DecimalPart As New NumberPartField
        Public ReadOnly Property SignSuffix As New NumberSignField
    End Class

    Public Class NumberPartField
        Public Property MaxDigits As Integer
        Public Property MinDigits As Integer
        Public Property GroupSizes As Integer()
    End Class

    Public Class NumberSignField
        Public Property NegativePattern As String = "-"
    End Class

    ''' <summary>GcNumber.AlternateText（ゼロの代替表示、設定のみ）</summary>
    Public Class NumberAlternateText
        Public ReadOnly Property DisplayZero As New AlternateTextItem
        Public ReadOnly Property Zero As New AlternateTextItem
    End Class

    Public Class AlternateTextItem
        Public Property Text As String
    End Class

End Namespace
