' GrapeCity InputMan の GcShortcut（コントロールにショートカットキーの動作を割り当てる部品）の代わり。
' 動作は "ShortcutClear"（選択・入力を消す）のみ行い、他の動作名は何もしない。
Namespace GrapeCity.Win.Editors

    Public Class GcShortcut
        Inherits Component

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub SetShortcuts(control As Control, shortcuts As ShortcutCollection)
            AddHandler control.KeyDown,
                Sub(sender As Object, e As KeyEventArgs)
                    Dim i As Integer = Array.IndexOf(shortcuts.Keys, e.KeyData)
                    If i < 0 OrElse shortcuts.Actions(i) <> "ShortcutClear" Then Exit Sub
                    Dim target As Control = TryCast(shortcuts.Targets(i), Control)
                    If TypeOf target Is ComboBox Then CType(target, ComboBox).SelectedIndex = -1
                    If target IsNot Nothing Then target.Text = ""
                    e.Handled = True
                End Sub
        End Sub

    End Class

    Public Class ShortcutCollection
        Public Sub New(keys As Keys(), targets As Object(), actions As String())
            Me.Keys = keys
            Me.Targets = targets
            Me.Actions = actions
        End Sub

        Public ReadOnly Property Keys As Keys()
        Public ReadOnly Property Targets As Object()
        Public ReadOnly Property Actions As String()
    End Class

End Namespace
