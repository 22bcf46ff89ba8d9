' GrapeCity InputMan の GcTextBox（書式・バイト数制限つきテキストボックス）の代わり。TextBox の上に作る。
Namespace GrapeCity.Win.Editors

    Public Class GcTextBox
        Inherits EditBase

        Public Sub New(Optional container As IContainer = Nothing)
            MyBase.New(container)
        End Sub

        ''' <summary>入力できる文字の書式（InputFilter.FilterChar）</summary>
        Public Property Format As String = ""

        Public Property MaxLengthUnit As LengthUnit = LengthUnit.Character

        Public Property HighlightText As Boolean
            Get
                Return SelectOnEnter
            End Get
            Set(value As Boolean)
                SelectOnEnter = value
            End Set
        End Property

        ''' <summary>
        ''' Only typed characters pass through this check; control keys skip the byte limit, and
        ''' MaxLength 0 sets no byte limit.
        ''' </summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim c As Char? = FilterChar(Format, True, e.KeyChar)
            If c Is Nothing Then
                e.Handled = True
            ElseIf MaxLengthUnit = LengthUnit.Byte AndAlso MaxLength > 0 AndAlso Not Char.IsControl(c.Value) AndAlso
                   ByteLength(Text) - ByteLength(SelectedText) + ByteLength(c.Value) > MaxLength Then
                e.Handled = True
            Else
                e.KeyChar = c.Value
            End If
            MyBase.OnKeyPress(e)
        End Sub

    End Class

End Namespace
