Imports FarPoint.Win.Spread

''' <summary>
''' スプレッド共通処理
''' </summary>
Public Module SpdUtility

    '奇数行・偶数行・選択セルの背景色
    Public ReadOnly Property SpdOddColor As Color = Color.White
    ''' <summary>
    ''' Even rows are light blue and odd rows (SpdOddColor) are white, so the rows alternate.
    ''' SpdSelectRowColor is pale yellow.
    ''' </summary>
    Public ReadOnly Property SpdEvenColor As Color = Color.FromArgb(235, 245, 255)
    Public ReadOnly Property SpdSelectRowColor As Color = Color.FromArgb(255, 255, 192)

    ''' <summary>
    ''' 一覧シートの初期化（行単位で選択する）
    ''' </summary>
    Public Sub ListSheetInit(spd As FpSpread, flg1 As Boolean, flg2 As Boolean)
        ' In RowMode a click selects the whole row rather than a single cell.
        spd.ActiveSheet.OperationMode = OperationMode.RowMode
    End Sub

    ''' <summary>
    ''' 明細シートの初期化（セル単位で選択する）
    ''' </summary>
    Public Sub CellSheetInit(spd As FpSpread, flg1 As Boolean, flg2 As Boolean, flg3 As Boolean)
        spd.ActiveSheet.OperationMode = OperationMode.Normal
    End Sub

    ''' <summary>
    ''' 指定行をアクティブにして表示する
    ''' </summary>
    Public Sub SetAndShowActiveRow(spd As FpSpread, row As Integer)
        ' Column 0 becomes the active column.
        SetAndShowActiveCell(spd, row, 0)
    End Sub

    ''' <summary>
    ''' 指定セルをアクティブにして表示する（行が無ければ何もしない）
    ''' </summary>
    Public Sub SetAndShowActiveCell(spd As FpSpread, row As Integer, col As Integer)
        ' SetActiveCell moves the sheet's active cell. ShowActiveCell then scrolls the grid so
        ' that cell is visible, moving it to the nearest edge.
        spd.ActiveSheet.SetActiveCell(row, col)
        spd.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
    End Sub

End Module
