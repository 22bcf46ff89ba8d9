' GrapeCity InputMan の入力コントロール（GcTextBox / GcNumber / GcDate）に共通する部分の代わり。
' Windows Forms の TextBox の上に作る。
Namespace GrapeCity.Win.Editors

    ''' <summary>
    ''' 入力コントロールの共通部分（表示位置、フォーカス時の全選択、ISupportInitialize）
    ''' </summary>
    Public MustInherit Class EditBase
        Inherits TextBox
        Implements ISupportInitialize

        Private _contentAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Protected SelectOnEnter As Boolean

        Protected Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ContentAlignment As ContentAlignment
            Get
                Return _contentAlignment
            End Get
            Set(value As ContentAlignment)
                ' Only the horizontal part reaches TextAlign. Top, Middle and Bottom give the same
                ' result here, whereas the InputMan controls also place the text vertically.
                _contentAlignment = value
                '中央寄せ（Top/Middle/BottomCenter = 546）、右寄せ（Top/Middle/BottomRight = 1092）
                If (value And 546) <> 0 Then
                    TextAlign = HorizontalAlignment.Center
                ElseIf (value And 1092) <> 0 Then
                    TextAlign = HorizontalAlignment.Right
                Else
                    TextAlign = HorizontalAlignment.Left
                End If
            End Set
        End Property

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            If SelectOnEnter Then SelectAll()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    ''' <summary>
    ''' 入力文字の制限（Format の書式文字、バイト数）
    ''' </summary>
    Friend Module InputFilter

        ''' <summary>
        ''' Format で許される文字を返す（許されなければ Nothing）。
        ''' "^..." は続く文字を除外、それ以外は A=英大文字 a=英小文字 9=数字 @=記号。
        ''' </summary>
        Friend Function FilterChar(format As String, autoConvert As Boolean, c As Char) As Char?
            If format = "" OrElse Char.IsControl(c) Then Return c
            If format.StartsWith("^") Then
                If format.IndexOf(c, 1) > 0 Then Return Nothing
                Return c
            End If
            If autoConvert AndAlso c >= "a"c AndAlso c <= "z"c AndAlso format.Contains("A") AndAlso Not format.Contains("a") Then c = Char.ToUpper(c)
            If (format.Contains("A") AndAlso c >= "A"c AndAlso c <= "Z"c) OrElse
               (format.Contains("a") AndAlso c >= "a"c AndAlso c <= "z"c) OrElse
               (format.Contains("9") AndAlso c >= "0"c AndAlso c <= "9"c) OrElse
               (format.Contains("@") AndAlso c > " "c AndAlso c < ChrW(127) AndAlso Not Char.IsLetterOrDigit(c)) Then
                Return c
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' バイト数（半角 1、全角 2）
        ''' </summary>
        Friend Function ByteLength(s As String) As Integer
            Dim n As Integer = 0
            For Each c As Char In s
                n += If(AscW(c) < &H80 OrElse (AscW(c) >= &HFF61 AndAlso AscW(c) <= &HFF9F), 1, 2)
            Next
            Return n
        End Function

    End Module

End Namespace
