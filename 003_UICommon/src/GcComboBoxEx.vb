''' <summary>
''' コード・名称の 2 列のコンボボックス（GcComboBox）
''' </summary>
Public Class GcComboBoxEx
    Inherits GrapeCity.Win.Editors.GcComboBox

    ''' <summary>
    ''' Passes the optional designer container to the GcComboBox base constructor.
    ''' </summary>
    Public Sub New(Optional container As System.ComponentModel.IContainer = Nothing)
        MyBase.New(container)
    End Sub

    ''' <summary>選択項目のコード（未選択は ""）。設定するとそのコードの項目を選ぶ</summary>
    Public Property SelectedCode As String
        Get
            ' A null SelectedValue becomes "".
            Return SelectedValue & ""
        End Get
        Set(value As String)
            ' Selects the item whose value matches the given code.
            SelectedValue = value
        End Set
    End Property

    ''' <summary>リストをコード・名称の 2 列にし、名称を表示する</summary>
    Public Sub InitListColumn()
        ' Shows the second sub-item, the name, as the text, while the code stays the value.
        TextSubItemIndex = 1
    End Sub

    ''' <summary>項目を追加する</summary>
    Public Sub Add(code As String, name As String)
        ' Each item holds the code and then the name, matching TextSubItemIndex 1.
        Items.Add(New GrapeCity.Win.Editors.ListItem(Me, code, name))
    End Sub

End Class
