' Stand-in for the FarPoint.Win.Spread grid: FpSpread, which shows its active SheetView through a DataGridView.
Namespace FarPoint.Win.Spread
    Public Class FpSpread
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private WithEvents _grid As New Grid(Me)
        Private _init As Integer
        Private _sync As Boolean

        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event ButtonClicked As EventHandler(Of EditorNotifyEventArgs)
        Public Event LeaveCell As EventHandler(Of LeaveCellEventArgs)
        Public Event SelectionChanged As EventHandler(Of SelectionChangedEventArgs)

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            With _grid
                .Dock = DockStyle.Fill
                .VirtualMode = True
                ' Cells cannot be edited by typing in this stub, unlike FarPoint, where an
                ' unlocked cell can enter edit mode.
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .MultiSelect = False
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            End With
            Controls.Add(_grid)
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection

        Public ReadOnly Property ActiveSheet As SheetView
            Get
                ' In this stub this is always the first sheet, or Nothing when there are no
                ' sheets. In FarPoint, ActiveSheet follows ActiveSheetIndex.
                Return If(Sheets.Count > 0, Sheets(0), Nothing)
            End Get
        End Property

        Public Property BorderStyle As System.Windows.Forms.BorderStyle
            Get
                Return _grid.BorderStyle
            End Get
            Set(value As System.Windows.Forms.BorderStyle)
                _grid.BorderStyle = value
            End Set
        End Property

        ' 以下はデザイナーが設定するだけの値
        Public ReadOnly Property NamedStyles As New List(Of NamedStyle)
        Public ReadOnly Property HorizontalScrollBar As New FpScrollBar
        Public ReadOnly Property VerticalScrollBar As New FpScrollBar
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
        Public Property RowSplitBoxPolicy As SplitBoxPolicy
        Public Property FocusRenderer As Object
        Public Property Skin As DefaultSpreadSkins
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles
        Public Property EditModeReplace As Boolean
        Public Property RetainSelectionBlock As Boolean

        ''' <summary>
        ''' This does nothing here, unlike FarPoint, which scrolls the viewport so the given column
        ''' is at its left edge.
        ''' </summary>
        Public Sub SetViewportLeftColumn(rowViewportIndex As Integer, columnViewportIndex As Integer, column As Integer)
        End Sub

        ''' <summary>
        ''' This does nothing here, unlike FarPoint, which makes the given viewport the active one.
        ''' </summary>
        Public Sub SetActiveViewport(rowViewportIndex As Integer, columnViewportIndex As Integer, row As Integer)
        End Sub

        ' アクティブセルを表示範囲に入れる
        Public Sub ShowActiveCell(vertical As VerticalPosition, horizontal As HorizontalPosition)
            ' Both position arguments are ignored here. The cell only becomes the DataGridView's
            ' current cell, which that grid scrolls into view in its own way. FarPoint places the
            ' cell as the arguments specify.
            If ActiveSheet IsNot Nothing Then ShowActive(ActiveSheet)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            _init += 1
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            _init -= 1
            SyncView()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            _grid.Focus()
        End Sub

        Friend Sub OnSheetChanged(sheet As SheetView, layout As Boolean)
            If sheet IsNot ActiveSheet Then Return
            If layout Then SyncView() Else _grid.Invalidate()
        End Sub

        ' シートの行数・列・見出し・アクティブセルを DataGridView に反映する
        Friend Sub SyncView()
            Dim sh = ActiveSheet
            If _init > 0 Then Return
            _sync = True
            Try
                If sh Is Nothing OrElse sh.ColumnCount = 0 Then _grid.RowCount = 0
                If sh Is Nothing Then
                    _grid.Columns.Clear()
                    Return
                End If
                _grid.SelectionMode = If(sh.OperationMode = OperationMode.RowMode, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
                While _grid.ColumnCount > sh.ColumnCount
                    _grid.Columns.RemoveAt(_grid.ColumnCount - 1)
                End While
                While _grid.ColumnCount < sh.ColumnCount
                    _grid.Columns.Add(New DataGridViewTextBoxColumn With {.SortMode = DataGridViewColumnSortMode.NotSortable, .MinimumWidth = 2})
                End While
                For c = 0 To sh.ColumnCount - 1
                    Dim col = sh.Columns(c), gc = _grid.Columns(c)
                    Dim tc = TryCast(col.CellType, TextCellType)
                    gc.HeaderText = sh.HeaderText(c)
                    ' 非表示列は最小幅にする（Mono は非表示列の幅も横スクロール位置に数え、後ろの列まで届かなくなる）
                    gc.Visible = col.Visible AndAlso col.Width > 0
                    gc.Width = If(gc.Visible, Math.Max(2, CInt(col.Width)), gc.MinimumWidth)
                    gc.Frozen = c < sh.FrozenColumnCount
                    gc.DefaultCellStyle.WrapMode = If(tc IsNot Nothing AndAlso (tc.WordWrap OrElse tc.Multiline), DataGridViewTriState.True, DataGridViewTriState.NotSet)
                Next
                _grid.RowHeadersVisible = sh.RowHeader.Visible
                If sh.RowHeader.ColumnCount > 0 Then _grid.RowHeadersWidth = Math.Max(4, CInt(sh.RowHeader.Columns(0).Width))
                _grid.ColumnHeadersVisible = sh.ColumnHeader.Visible
                If sh.Rows.Default.Height > 0 Then _grid.RowTemplate.Height = CInt(sh.Rows.Default.Height)
                If Not sh.GrayAreaBackColor.IsEmpty Then _grid.BackgroundColor = sh.GrayAreaBackColor
                If sh.ColumnCount > 0 Then _grid.RowCount = sh.RowCount
                For r = 0 To sh.RowCount - 1
                    If sh.RowList(r).Height > 0 Then _grid.Rows(r).Height = CInt(sh.RowList(r).Height)
                Next
                ShowActive(sh)
            Finally
                _sync = False
            End Try
            _grid.Invalidate()
        End Sub

        ' シートのアクティブセルを DataGridView のカレントセルにする（非表示列なら先頭の表示列）
        Friend Sub ShowActive(sh As SheetView)
            If sh IsNot ActiveSheet OrElse _init > 0 Then Return
            Dim r = sh.ActiveRowIndex, c = sh.ActiveColumnIndex
            If r >= _grid.RowCount OrElse c >= _grid.ColumnCount Then Return
            If c < 0 OrElse Not _grid.Columns(c).Visible Then
                Dim fc = _grid.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
                c = If(fc Is Nothing, -1, fc.Index)
            End If
            Dim old = _sync
            _sync = True
            Try
                _grid.CurrentCell = If(r < 0 OrElse c < 0, Nothing, _grid(c, r))
            Catch ex As InvalidOperationException
            Finally
                _sync = old
            End Try
        End Sub

        Private Shared Function IsChecked(value As Object) As Boolean
            Return (value & "") = "True"
        End Function

        Private Shared Function FirstColor(ParamArray colors As Color()) As Color
            Return colors.FirstOrDefault(Function(x) Not x.IsEmpty)
        End Function

        Private Sub Grid_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles _grid.CellValueNeeded
            Dim sh = ActiveSheet
            If sh Is Nothing OrElse e.RowIndex >= sh.RowCount OrElse e.ColumnIndex >= sh.ColumnCount Then Return
            e.Value = sh.RowList(e.RowIndex).Peek(e.ColumnIndex)?.Value
        End Sub

        Private Sub Grid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles _grid.CellFormatting
            Dim sh = ActiveSheet
            If sh Is Nothing OrElse e.RowIndex < 0 OrElse e.RowIndex >= sh.RowCount OrElse e.ColumnIndex >= sh.ColumnCount Then Return
            Dim rw = sh.RowList(e.RowIndex), cl = rw.Peek(e.ColumnIndex), col = sh.Columns(e.ColumnIndex)
            Dim ct = sh.CellTypeAt(e.RowIndex, e.ColumnIndex)
            Dim v = cl?.Value
            e.Value = If(ct Is Nothing, v & "", ct.FormatValue(v))
            e.FormattingApplied = True
            Dim back = FirstColor(If(cl Is Nothing, Color.Empty, cl.BackColor), rw.BackColor, col.BackColor, sh.AlternatingRows(e.RowIndex Mod 2).BackColor, sh.DefaultStyle.BackColor)
            If Not back.IsEmpty Then e.CellStyle.BackColor = back
            Dim fore = FirstColor(If(cl Is Nothing, Color.Empty, cl.ForeColor), sh.DefaultStyle.ForeColor)
            If Not fore.IsEmpty Then e.CellStyle.ForeColor = fore
            Dim fnt = If(If(cl?.Font, col.Font), sh.DefaultStyle.Font)
            If fnt IsNot Nothing Then e.CellStyle.Font = fnt
            Dim ha = If(cl IsNot Nothing AndAlso cl.HorizontalAlignment <> CellHorizontalAlignment.General, cl.HorizontalAlignment, col.HorizontalAlignment)
            If ha = CellHorizontalAlignment.General Then ha = sh.DefaultStyle.HorizontalAlignment
            Select Case ha
                Case CellHorizontalAlignment.Center
                    e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case CellHorizontalAlignment.Right
                    e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case CellHorizontalAlignment.Left
                    e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case Else
                    e.CellStyle.Alignment = If(TypeOf v Is String OrElse Not IsNumeric(v), DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleRight)
            End Select
        End Sub

        ' セルを描く：ボタン型・チェックボックス型はその形で、ほかは文字で
        Private Sub Grid_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles _grid.CellPainting
            Dim sh = ActiveSheet
            If sh Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= sh.RowCount OrElse e.ColumnIndex >= sh.ColumnCount Then Return
            Dim ct = sh.CellTypeAt(e.RowIndex, e.ColumnIndex)
            If TypeOf ct Is ButtonCellType Then
                e.PaintBackground(e.ClipBounds, False)
                Dim rc = Rectangle.Inflate(e.CellBounds, -2, -2)
                ControlPaint.DrawButton(e.Graphics, rc, ButtonState.Normal)
                TextRenderer.DrawText(e.Graphics, CType(ct, ButtonCellType).Text, e.CellStyle.Font, rc, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                e.Handled = True
            ElseIf TypeOf ct Is CheckBoxCellType Then
                e.PaintBackground(e.ClipBounds, True)
                Dim b = e.CellBounds
                Dim rc As New Rectangle(b.X + (b.Width - 13) \ 2, b.Y + (b.Height - 13) \ 2, 13, 13)
                ControlPaint.DrawCheckBox(e.Graphics, rc, If(IsChecked(sh.RowList(e.RowIndex).Peek(e.ColumnIndex)?.Value), ButtonState.Checked, ButtonState.Normal))
                e.Handled = True
            Else
                ' 文字も描く（Mono は行の高さに収まりきらない行を描かない）。折り返すのは WrapMode の列だけ
                e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
                Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix Or
                    If(e.CellStyle.WrapMode = DataGridViewTriState.True, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
                Select Case e.CellStyle.Alignment
                    Case DataGridViewContentAlignment.MiddleCenter
                        flags = flags Or TextFormatFlags.HorizontalCenter
                    Case DataGridViewContentAlignment.MiddleRight
                        flags = flags Or TextFormatFlags.Right
                End Select
                Dim selected = (e.State And DataGridViewElementStates.Selected) <> 0
                TextRenderer.DrawText(e.Graphics, e.FormattedValue & "", e.CellStyle.Font, Rectangle.Inflate(e.CellBounds, -2, -1), If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), flags)
                e.Handled = True
            End If
        End Sub

        ' 利用者がカレントセルを動かしたとき：LeaveCell（Cancel で戻す）、シートへ反映、SelectionChanged
        Private Sub Grid_CurrentCellChanged(sender As Object, e As EventArgs) Handles _grid.CurrentCellChanged
            Dim sh = ActiveSheet, cc = _grid.CurrentCell
            If _sync OrElse _init > 0 OrElse sh Is Nothing OrElse cc Is Nothing Then Return
            Dim r = sh.ActiveRowIndex, c = sh.ActiveColumnIndex
            If r = cc.RowIndex AndAlso c = cc.ColumnIndex Then Return
            If r >= 0 AndAlso c >= 0 Then
                Dim le As New LeaveCellEventArgs(r, c, cc.RowIndex, cc.ColumnIndex)
                RaiseEvent LeaveCell(Me, le)
                If le.Cancel Then
                    If IsHandleCreated Then BeginInvoke(New Action(Sub() ShowActive(sh)))
                    Return
                End If
            End If
            sh.SetActiveFromView(cc.RowIndex, cc.ColumnIndex)
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs)
        End Sub

        ' 列ヘッダーのクリックは ColumnHeaderMouse*（Mono は CellMouse* を列ヘッダーでは起こさない）から届ける
        Private Sub Grid_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _grid.CellMouseClick
            If e.RowIndex >= 0 Then OnGridClick(e, False)
        End Sub

        Private Sub Grid_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _grid.CellMouseDoubleClick
            If e.RowIndex >= 0 Then OnGridClick(e, True)
        End Sub

        Private Sub Grid_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _grid.ColumnHeaderMouseClick
            OnGridClick(New DataGridViewCellMouseEventArgs(e.ColumnIndex, -1, e.X, e.Y, New MouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta)), False)
        End Sub

        Private Sub Grid_ColumnHeaderMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _grid.ColumnHeaderMouseDoubleClick
            OnGridClick(New DataGridViewCellMouseEventArgs(e.ColumnIndex, -1, e.X, e.Y, New MouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta)), True)
        End Sub

        ' CellClick / CellDoubleClick の後、クリックがロックされていないボタン型セルなら ButtonClicked、チェックボックス型セルなら値を切り替える
        Private Sub OnGridClick(e As DataGridViewCellMouseEventArgs, dbl As Boolean)
            Dim a As New CellClickEventArgs(e.RowIndex, e.ColumnIndex, e.Button)
            If dbl Then
                RaiseEvent CellDoubleClick(Me, a)
                Return
            End If
            RaiseEvent CellClick(Me, a)
            Dim sh = ActiveSheet
            If a.Cancel OrElse sh Is Nothing OrElse e.Button <> MouseButtons.Left OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= sh.RowCount OrElse e.ColumnIndex >= sh.ColumnCount Then Return
            If sh.IsLocked(e.RowIndex, e.ColumnIndex) Then Return
            Dim ct = sh.CellTypeAt(e.RowIndex, e.ColumnIndex)
            If TypeOf ct Is ButtonCellType Then
                RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(e.RowIndex, e.ColumnIndex))
            ElseIf TypeOf ct Is CheckBoxCellType Then
                Dim cl = sh.Cells(e.RowIndex, e.ColumnIndex)
                cl.Value = Not IsChecked(cl.Value)
            End If
        End Sub

        ' Enter も KeyDown に届け、FpSpread の KeyDown で Handled にされたキーは処理しない
        Private Class Grid
            Inherits DataGridView
            Private ReadOnly _owner As FpSpread
            ' Mono の DataGridView が表示を始める列（横スクロール位置を含む列）
            Private Shared ReadOnly FirstColumn As Reflection.FieldInfo = GetType(DataGridView).GetField("first_col_index", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

            Public Sub New(owner As FpSpread)
                _owner = owner
                AddHandler HorizontalScrollBar.Scroll, AddressOf HorizontalScrolled
            End Sub

            ' Mono はスクロール位置を含む列から表示するため、幅の広い列があると最後の列まで届かない：
            ' 位置以降に始まる最初の表示列（無ければ最後の表示列）から表示し直す
            Private Sub HorizontalScrolled(sender As Object, e As ScrollEventArgs)
                If FirstColumn Is Nothing Then Return
                Dim left = 0, first = -1
                For Each col In Columns.Cast(Of DataGridViewColumn)().Where(Function(x) x.Visible)
                    first = col.Index
                    If left >= e.NewValue Then Exit For
                    left += col.Width
                Next
                If first < 0 Then Return
                FirstColumn.SetValue(Me, first)
                Invalidate()
            End Sub

            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Return (keyData And Keys.KeyCode) = Keys.Enter OrElse MyBase.IsInputKey(keyData)
            End Function

            Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
                _owner.OnKeyDown(e)
                If Not e.Handled Then MyBase.OnKeyDown(e)
            End Sub
        End Class
    End Class

    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly _owner As FpSpread

        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.SyncView()
        End Sub
    End Class
End Namespace
