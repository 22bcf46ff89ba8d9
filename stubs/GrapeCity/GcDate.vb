' GrapeCity InputMan の GcDate（日付入力、値なし可）の代わり。TextBox の上に作り、yyyy/MM/dd で表示する。
' Value は Date?（空欄は Nothing）。
Imports System.Globalization

Namespace GrapeCity.Win.Editors

    Public Class GcDate
        Inherits EditBase

        Private Shared ReadOnly InputFormats As String() = {"yyyy/MM/dd", "yyyy/M/d", "yyyyMMdd"}

        Public Sub New(Optional container As IContainer = Nothing)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property Fields As New List(Of Global.GrapeCity.Win.Editors.Fields.DateField)
        Public ReadOnly Property DisplayFields As New List(Of Global.GrapeCity.Win.Editors.Fields.DateDisplayField)
        Public ReadOnly Property SideButtons As New List(Of SideButtonBase)

        Public Property HighlightText As HighlightText
            Get
                Return If(SelectOnEnter, HighlightText.All, HighlightText.None)
            End Get
            Set(value As HighlightText)
                SelectOnEnter = (value <> HighlightText.None)
            End Set
        End Property

        Public Property Value As Date?
            Get
                Dim d As Date
                If Date.TryParseExact(Text.Trim, InputFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
                Return Nothing
            End Get
            Set(value As Date?)
                ' Fields and DisplayFields are ignored, so the text is always yyyy/MM/dd, whereas
                ' the real GcDate builds its input and display from those field lists.
                Text = If(value Is Nothing, "", value.Value.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture))
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim c As Char = e.KeyChar
            If Not (Char.IsControl(c) OrElse (c >= "0"c AndAlso c <= "9"c) OrElse c = "/"c) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        ''' <summary>フォーカスを離れたら yyyy/MM/dd に整える（日付でなければ空欄）</summary>
        Protected Overrides Sub OnLeave(e As EventArgs)
            Value = Value
            MyBase.OnLeave(e)
        End Sub

    End Class

End Namespace
