' GrapeCity InputMan の GcComboBox（複数列のリストを持つコンボボックス）の代わり。ComboBox の上に作る。
' 項目は ListItem（列の値の並び）。TextSubItemIndex の列を表示し、SelectedValue は 0 列目の値。
Namespace GrapeCity.Win.Editors

    Public Class GcComboBox
        Inherits ComboBox
        Implements ISupportInitialize

        Private _readOnly As Boolean

        Public Sub New(Optional container As IContainer = Nothing)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Shadows ReadOnly Property DropDown As New DropDown
        Public ReadOnly Property ListHeaderPane As New ListHeaderPane
        Public ReadOnly Property SideButtons As New List(Of SideButtonBase)
        Public Property ContentAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property Ellipsis As EllipsisMode
        Public Property EllipsisString As String
        Public Property HighlightText As Boolean
        ''' <summary>
        ''' MaxLengthUnit is only stored, so ComboBox's MaxLength still counts characters when Byte
        ''' is chosen. The InputMan control counts bytes in that case.
        ''' </summary>
        Public Property MaxLengthUnit As LengthUnit = LengthUnit.Character
        Public Property AutoConvert As Boolean = True
        Public Property ShowRecommendedValue As Boolean
        Public Property UseCompatibleDrawing As Boolean
        Public Property TextSubItemIndex As Integer

        ''' <summary>入力できる文字の書式（InputFilter.FilterChar）</summary>
        Public Shadows Property Format As String = ""

        ''' <summary>読み取り専用（選択も入力もさせない）</summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                ' Here ReadOnly also sets Enabled to False, so the control greys out and Enabled
                ' reads False. A real InputMan control stays enabled while read-only.
                Enabled = Not value
            End Set
        End Property

        ''' <summary>選択項目の 0 列目の値。設定するとその値の項目を選ぶ（なければ未選択）</summary>
        Public Shadows Property SelectedValue As Object
            Get
                Dim item As ListItem = TryCast(SelectedItem, ListItem)
                If item Is Nothing Then Return Nothing
                Return item.SubItems(0)
            End Get
            Set(value As Object)
                For i As Integer = 0 To Items.Count - 1
                    Dim item As ListItem = TryCast(Items(i), ListItem)
                    If item IsNot Nothing AndAlso Object.Equals(item.SubItems(0), value) Then
                        SelectedIndex = i
                        Exit Property
                    End If
                Next
                SelectedIndex = -1
            End Set
        End Property

        ''' <summary>項目と入力をすべて消す</summary>
        Public Sub Clear()
            Items.Clear()
            SelectedIndex = -1
            Text = ""
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim c As Char? = FilterChar(Format, AutoConvert, e.KeyChar)
            If c Is Nothing Then e.Handled = True Else e.KeyChar = c.Value
            MyBase.OnKeyPress(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    ''' <summary>
    ''' GcComboBox の項目（列の値の並び）。表示は持ち主の TextSubItemIndex の列。
    ''' </summary>
    Public Class ListItem
        Private ReadOnly _owner As GcComboBox

        Public Sub New(owner As GcComboBox, ParamArray subItems As Object())
            _owner = owner
            Me.SubItems = subItems
        End Sub

        Public ReadOnly Property SubItems As Object()

        Public Overrides Function ToString() As String
            Dim i As Integer = _owner.TextSubItemIndex
            If i < 0 OrElse i >= SubItems.Length Then i = 0
            Return SubItems(i) & ""
        End Function
    End Class

End Namespace
