Imports System.IO
Imports System.Xml

''' <summary>
''' 各画面の基底フォーム
''' </summary>
Public Class BaseForm
    Inherits Form

    Public Sub New()
        ' Lets the form see key events before the focused control does.
        Me.KeyPreview = True
    End Sub

#Region "入力項目"

    ''' <summary>
    ''' 入力項目をクリアする（exclude のコントロールは除く）
    ''' </summary>
    Public Sub ItemClear(controls As Control.ControlCollection, Optional exclude() As Control = Nothing)
        For Each c As Control In controls
            ' Excluded controls are matched by reference, and an excluded container's children are
            ' skipped with it.
            If exclude IsNot Nothing AndAlso Array.IndexOf(exclude, c) >= 0 Then Continue For

            If TypeOf c Is TextBoxBase Then
                c.Text = ""
            ElseIf TypeOf c Is ComboBox Then
                ' The index is cleared first, then Text, because an editable combo keeps typed
                ' text after the selection is removed.
                CType(c, ComboBox).SelectedIndex = -1
                c.Text = ""
            ElseIf TypeOf c Is CheckBox Then
                ' Radio buttons are not cleared, though ItemValue does read them.
                CType(c, CheckBox).Checked = False
            ElseIf IsContainer(c) Then
                ' Recurses only into the container types IsContainer lists; other child controls
                ' are left unchanged.
                ItemClear(c.Controls, exclude)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 画面上の値をコントロールのTagに設定する
    ''' </summary>
    Public Sub ItemValueSave(frm As Control)
        For Each c As Control In frm.Controls
            Dim v As String = ItemValue(c)
            If v IsNot Nothing Then
                ' Overwrites any existing Tag with the current value as a string.
                c.Tag = v
            ElseIf IsContainer(c) Then
                ItemValueSave(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' ItemValueSave 後に値が変更されたか（未保存の項目は比較しない）
    ''' </summary>
    Public Function ItemValueHasChanged(frm As Control) As Boolean
        For Each c As Control In frm.Controls
            Dim v As String = ItemValue(c)
            If v IsNot Nothing Then
                ' A control whose Tag was never set counts as unchanged; the first difference
                ' found returns True at once.
                If c.Tag IsNot Nothing AndAlso Not v.Equals(c.Tag) Then Return True
            ElseIf IsContainer(c) AndAlso ItemValueHasChanged(c) Then
                Return True
            End If
        Next
        Return False
    End Function

    '入力項目の値（入力項目でなければ Nothing）
    Private Function ItemValue(c As Control) As String
        If TypeOf c Is TextBoxBase OrElse TypeOf c Is ComboBox Then Return c.Text
        ' Check states are stored as "True" or "False", so a Tag saved from Text compares as a
        ' string.
        If TypeOf c Is CheckBox Then Return CType(c, CheckBox).Checked.ToString
        If TypeOf c Is RadioButton Then Return CType(c, RadioButton).Checked.ToString
        Return Nothing
    End Function

    Private Function IsContainer(c As Control) As Boolean
        ' TabPage and SplitterPanel derive from Panel, so recursing through TabControl and
        ' SplitContainer reaches their pages and panels.
        Return TypeOf c Is GroupBox OrElse TypeOf c Is Panel OrElse TypeOf c Is SplitContainer OrElse TypeOf c Is TabControl
    End Function

#End Region

#Region "画面位置・サイズ"

    '設定ファイル（実行ファイルと同じフォルダ）
    Private Function FormSettingFile(programId As String) As String
        Dim name As String = "FormSettings.xml"
        ' An empty program ID uses the shared FormSettings.xml; otherwise each program gets its
        ' own file.
        If programId <> "" Then name = "FormSettings_" & programId & ".xml"
        Return Path.Combine(My.Application.Info.DirectoryPath, name)
    End Function

    ''' <summary>
    ''' 保存した画面のサイズと位置を復元する
    ''' </summary>
    Public Sub FormSettingLoad(programId As String)
        Dim fileName As String = FormSettingFile(programId)
        ' With no file, the form keeps its designer start position.
        If Not File.Exists(fileName) Then Exit Sub

        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(fileName)
        ' Each form is found by its Name, so forms with the same Name share one entry.
        Dim node As XmlElement = xmlDoc.DocumentElement.SelectSingleNode("form[@name='" & Me.Name & "']")
        If node Is Nothing Then Exit Sub

        ' Manual start position is needed, or the form would move to its default place when shown
        ' and ignore these bounds.
        Me.StartPosition = FormStartPosition.Manual
        ' Val turns a missing or non-numeric attribute into 0.
        Me.SetBounds(CInt(Val(node.GetAttribute("left"))), CInt(Val(node.GetAttribute("top"))),
                     CInt(Val(node.GetAttribute("width"))), CInt(Val(node.GetAttribute("height"))))
    End Sub

    ''' <summary>
    ''' 画面のサイズと位置を保存する
    ''' </summary>
    Public Sub FormSettingSave(controls As Control.ControlCollection, programId As String)
        Dim fileName As String = FormSettingFile(programId)
        Dim xmlDoc As New XmlDocument

        If File.Exists(fileName) Then
            xmlDoc.Load(fileName)
        Else
            ' A new file starts with an empty "settings" root.
            xmlDoc.AppendChild(xmlDoc.CreateElement("settings"))
        End If

        ' An existing entry for this form is reused, so each form keeps one element and other
        ' forms' entries stay.
        Dim node As XmlElement = xmlDoc.DocumentElement.SelectSingleNode("form[@name='" & Me.Name & "']")
        If node Is Nothing Then
            node = xmlDoc.CreateElement("form")
            xmlDoc.DocumentElement.AppendChild(node)
        End If
        node.SetAttribute("name", Me.Name)
        node.SetAttribute("width", Me.Width.ToString)
        node.SetAttribute("height", Me.Height.ToString)
        node.SetAttribute("left", Me.Left.ToString)
        node.SetAttribute("top", Me.Top.ToString)

        ' The whole document is written back, replacing the file.
        xmlDoc.Save(fileName)
    End Sub

#End Region

End Class
