' Stand-in for the FarPoint.Win.Spread grid: the sheet model (SheetView with its cells, rows, columns and header areas).
Namespace FarPoint.Win.Spread
    ' シートの一領域（データ部・列ヘッダー・行ヘッダーなど）。セルは行ごとに列番号で持つ
    Public Class SheetPart
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly RowList As New List(Of Row)
        Friend ReadOnly ColList As New List(Of Column)

        Friend Sub New(sheet As SheetView, rowCount As Integer, columnCount As Integer)
            Me.Sheet = If(sheet, TryCast(Me, SheetView))
            Cells = New CellCollection(Me)
            Rows = New RowCollection(Me)
            Columns = New ColumnCollection(Me)
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub

        Public ReadOnly Property Cells As CellCollection
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Columns As ColumnCollection
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public Property Visible As Boolean = True

        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                If value < RowList.Count Then RowList.RemoveRange(value, RowList.Count - value)
                While RowList.Count < value
                    RowList.Add(New Row(Me))
                End While
                Sheet.Changed(True)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return ColList.Count
            End Get
            Set(value As Integer)
                If value < ColList.Count Then ColList.RemoveRange(value, ColList.Count - value)
                While ColList.Count < value
                    ColList.Add(New Column(Me, ColList.Count))
                End While
                For Each rw In RowList
                    For Each c In rw.CellMap.Keys.Where(Function(k) k >= value).ToList()
                        rw.CellMap.Remove(c)
                    Next
                Next
                Sheet.Changed(True)
            End Set
        End Property
    End Class

    Public Class SheetView
        Inherits SheetPart
        Implements System.ComponentModel.ISupportInitialize

        Friend Owner As FpSpread
        Private _activeRow As Integer
        Private _activeCol As Integer
        Private ReadOnly _alt As SheetPart

        Public Sub New()
            MyBase.New(Nothing, 0, 0)
            ColumnHeader = New SheetPart(Me, 1, 0)
            RowHeader = New SheetPart(Me, 0, 1)
            ColumnFooter = New SheetPart(Me, 0, 0)
            FilterBar = New SheetPart(Me, 0, 0)
            _alt = New SheetPart(Me, 2, 0)
        End Sub

        Public ReadOnly Property ColumnHeader As SheetPart
        Public ReadOnly Property RowHeader As SheetPart
        Public ReadOnly Property ColumnFooter As SheetPart
        Public ReadOnly Property FilterBar As SheetPart
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo
        Public ReadOnly Property FilterBarHeaderStyle As New StyleInfo
        Public ReadOnly Property SheetCornerStyle As New StyleInfo
        Public Property SheetName As String
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property ActiveSkin As DefaultSkins
        Public Property SelectionStyle As SelectionStyles
        Public Property Protect As Boolean = True
        Public Property FrozenColumnCount As Integer
        Public Property FrozenTrailingColumnCount As Integer
        Public Property GrayAreaBackColor As Color
        Public Property OperationMode As OperationMode

        ' 奇数・偶数行の背景色（AlternatingRows(0), (1)）
        Public ReadOnly Property AlternatingRows As RowCollection
            Get
                Return _alt.Rows
            End Get
        End Property

        ''' <summary>
        ''' Reset only empties the rows, columns and header rows and moves the active cell to 0,0.
        ''' Protect, SheetName, frozen counts, colours and DefaultStyle keep their values, whereas
        ''' Spread's Reset returns the whole sheet to its defaults.
        ''' </summary>
        Public Sub Reset()
            RowCount = 0
            ColumnCount = 0
            ColumnHeader.RowCount = 0
            ColumnHeader.RowCount = 1
            _activeRow = 0
            _activeCol = 0
        End Sub

        ' 行が無いときは -1
        Public Property ActiveRowIndex As Integer
            Get
                Return Math.Min(_activeRow, RowCount - 1)
            End Get
            Set(value As Integer)
                SetActiveCell(value, _activeCol)
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return Math.Min(_activeCol, ColumnCount - 1)
            End Get
            Set(value As Integer)
                SetActiveCell(_activeRow, value)
            End Set
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                If ActiveRowIndex < 0 OrElse ActiveColumnIndex < 0 Then Return Nothing
                Return Cells(ActiveRowIndex, ActiveColumnIndex)
            End Get
        End Property

        Public Sub SetActiveCell(row As Integer, column As Integer)
            _activeRow = row
            _activeCol = column
            If Owner IsNot Nothing Then Owner.ShowActive(Me)
        End Sub

        ' 指定列の値で行を並べ替える（数値どうしは数値順、それ以外は文字列順）
        Public Sub SortRows(column As Integer, ascending As Boolean, showIndicator As Boolean)
            ' The showIndicator argument is ignored, so no sort mark appears in the column header,
            ' unlike Spread, which shows one when it is True.
            Dim cmp = Comparer(Of Row).Create(Function(a, b) CompareValues(a.Peek(column)?.Value, b.Peek(column)?.Value))
            Dim sorted = If(ascending, RowList.OrderBy(Function(x) x, cmp), RowList.OrderByDescending(Function(x) x, cmp)).ToList()
            RowList.Clear()
            RowList.AddRange(sorted)
            Changed(True)
        End Sub

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            If IsNumeric(a) AndAlso IsNumeric(b) Then Return CDbl(a).CompareTo(CDbl(b))
            Return String.CompareOrdinal(a & "", b & "")
        End Function

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Changed(True)
        End Sub

        Friend Sub SetActiveFromView(row As Integer, column As Integer)
            _activeRow = row
            _activeCol = column
        End Sub

        Friend Sub Changed(layout As Boolean)
            If Owner IsNot Nothing Then Owner.OnSheetChanged(Me, layout)
        End Sub

        ' 列見出しの表示文字列：下の見出し行から空白でない最初の値
        Friend Function HeaderText(column As Integer) As String
            For r = ColumnHeader.RowCount - 1 To 0 Step -1
                Dim v = Trim(ColumnHeader.RowList(r).Peek(column)?.Value & "")
                If v <> "" Then Return v
            Next
            Return ""
        End Function

        Friend Function CellTypeAt(row As Integer, column As Integer) As BaseCellType
            Return If(RowList(row).Peek(column)?.CellType, ColList(column).CellType)
        End Function

        Friend Function IsLocked(row As Integer, column As Integer) As Boolean
            If Not Protect Then Return False
            Return If(If(RowList(row).Peek(column)?.LockedValue, ColList(column).LockedValue), DefaultStyle.Locked)
        End Function
    End Class

    Public Class Row
        Friend ReadOnly Part As SheetPart
        Friend ReadOnly CellMap As New Dictionary(Of Integer, Cell)
        Private _height As Single
        Private _backColor As Color

        Friend Sub New(part As SheetPart)
            Me.Part = part
        End Sub

        Public Property Height As Single
            Get
                Return _height
            End Get
            Set(value As Single)
                _height = value
                Part.Sheet.Changed(True)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                Part.Sheet.Changed(False)
            End Set
        End Property

        Public Property Resizable As Boolean = True
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles

        Friend Function GetCell(column As Integer) As Cell
            Dim cl As Cell = Nothing
            If Not CellMap.TryGetValue(column, cl) Then
                cl = New Cell(Me)
                CellMap(column) = cl
            End If
            Return cl
        End Function

        Friend Function Peek(column As Integer) As Cell
            Dim cl As Cell = Nothing
            CellMap.TryGetValue(column, cl)
            Return cl
        End Function
    End Class

    Public Class Column
        Private ReadOnly _part As SheetPart
        Private ReadOnly _index As Integer
        Private _width As Single = 60
        Private _visible As Boolean = True
        Private _cellType As BaseCellType
        Friend LockedValue As Boolean?

        Friend Sub New(part As SheetPart, index As Integer)
            _part = part
            _index = index
        End Sub

        ' 列見出しの最下行のセル値
        Public Property Label As String
            Get
                Dim hdr = _part.Sheet.ColumnHeader
                If hdr.RowCount = 0 Then Return ""
                Return hdr.Cells(hdr.RowCount - 1, _index).Value & ""
            End Get
            Set(value As String)
                Dim hdr = _part.Sheet.ColumnHeader
                hdr.Cells(hdr.RowCount - 1, _index).Value = value
            End Set
        End Property

        Public Property Width As Single
            Get
                Return _width
            End Get
            Set(value As Single)
                _width = value
                _part.Sheet.Changed(True)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                _part.Sheet.Changed(True)
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return _cellType
            End Get
            Set(value As BaseCellType)
                _cellType = value
                _part.Sheet.Changed(True)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return LockedValue.GetValueOrDefault()
            End Get
            Set(value As Boolean)
                LockedValue = value
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property TabStop As Boolean = True
        Public Property BackColor As Color
        Public Property Font As Font
        Public Property Resizable As Boolean = True
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles
        Public ReadOnly Property CellPadding As New Inset
    End Class

    Public Class Cell
        Private ReadOnly _row As Row
        Private _value As Object
        Private _backColor As Color
        Friend Range As Cell()
        Friend LockedValue As Boolean?

        Friend Sub New(row As Row)
            _row = row
        End Sub

        Public ReadOnly Property Row As Row
            Get
                Return _row
            End Get
        End Property

        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                _row.Part.Sheet.Changed(_row.Part IsNot _row.Part.Sheet)
            End Set
        End Property

        ' Cells(r1, c1, r2, c2) のときは範囲の全セルに設定する
        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                If Range IsNot Nothing Then
                    For Each cl In Range
                        cl.BackColor = value
                    Next
                End If
                _row.Part.Sheet.Changed(False)
            End Set
        End Property

        Public Sub ResetBackColor()
            BackColor = Color.Empty
        End Sub

        Public Property Locked As Boolean
            Get
                Return LockedValue.GetValueOrDefault()
            End Get
            Set(value As Boolean)
                LockedValue = value
            End Set
        End Property

        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property CellType As BaseCellType
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property CanFocus As Boolean = True
        Public Property TabStop As Boolean = True
        Public Property RowSpan As Integer = 1
        Public Property ColumnSpan As Integer = 1
        Public Property ParseFormatString As String
    End Class

    Public Class CellCollection
        Private ReadOnly _part As SheetPart

        Friend Sub New(part As SheetPart)
            _part = part
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return _part.RowList(row).GetCell(column)
            End Get
        End Property

        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Dim lst As New List(Of Cell)
                For r = row To row2
                    For c = column To column2
                        lst.Add(Item(r, c))
                    Next
                Next
                ' Only BackColor is passed on to the cells in Range. Value, Locked and the other
                ' settings stay on this detached cell and reach no sheet cell, whereas Spread
                ' applies them to every cell of the range.
                Return New Cell(_part.RowList(row)) With {.Range = lst.ToArray()}
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function
    End Class

    Public Class RowCollection
        Private ReadOnly _part As SheetPart

        Friend Sub New(part As SheetPart)
            _part = part
            ' Default is a separate Row that is not in RowList, so changing it alters no existing
            ' or new row, unlike Spread, where Rows.Default gives the settings for rows that set
            ' none of their own.
            [Default] = New Row(part)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return _part.RowList(index)
            End Get
        End Property

        Public Function [Get](index As Integer) As Row
            Return Item(index)
        End Function

        Public ReadOnly Property [Default] As Row

        Public ReadOnly Property Count As Integer
            Get
                Return _part.RowList.Count
            End Get
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly _part As SheetPart

        Friend Sub New(part As SheetPart)
            _part = part
            ' Default has index -1 and is not in ColList, so its Width, CellType or Locked never
            ' reach CellTypeAt, IsLocked or any column, unlike Spread, where Columns.Default
            ' applies to columns without their own value.
            [Default] = New Column(part, -1)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return _part.ColList(index)
            End Get
        End Property

        Public Function [Get](index As Integer) As Column
            Return Item(index)
        End Function

        Public ReadOnly Property [Default] As Column

        Public ReadOnly Property Count As Integer
            Get
                Return _part.ColList.Count
            End Get
        End Property
    End Class
End Namespace
