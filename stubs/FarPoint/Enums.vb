' Stand-in for the FarPoint.Win.Spread grid: its enums, event arguments and the settings classes that only the designers set.
Namespace FarPoint.Win
    Public Enum VisualStyles
        Auto = 0
        [On] = 1
        Off = 2
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum
End Namespace

Namespace FarPoint.Win.Spread
    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    ''' <summary>
    ''' Only General and Center exist here, unlike the FarPoint enum, which also has Top and Bottom.
    ''' </summary>
    Public Enum CellVerticalAlignment
        General
        Center
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded = 0
        Never = 1
    End Enum

    Public Enum SplitBoxPolicy
        Always = 1
        Never = 2
    End Enum

    ''' <summary>
    ''' Only Normal and RowMode exist here. The FarPoint enum also has modes such as ReadOnly,
    ''' SingleSelect and ExtendedSelect.
    ''' </summary>
    Public Enum OperationMode
        Normal
        RowMode
    End Enum

    Public Enum SelectionStyles
        SelectionColors
    End Enum

    Public Enum DefaultSkins
        [Default]
    End Enum

    Public Enum DefaultSpreadSkins
        Classic
    End Enum

    ''' <summary>
    ''' Only Nearest is defined here, unlike the FarPoint enum, which also has Top, Center and
    ''' Bottom. The same holds for HorizontalPosition, which lacks Left, Center and Right.
    ''' </summary>
    Public Enum VerticalPosition
        Nearest
    End Enum

    Public Enum HorizontalPosition
        Nearest
    End Enum

    Public Class DefaultFocusIndicatorRenderer
    End Class

    Public Class DefaultScrollBarRenderer
    End Class

    Public Class FpScrollBarButtonCollection
        Public Sub New(buttons As String)
            Me.Buttons = buttons
        End Sub
        Public ReadOnly Property Buttons As String
    End Class

    Public Class FpScrollBar
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String
        Public Property Renderer As Object
    End Class

    Public Class StyleInfo
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property Locked As Boolean
        Public Property Parent As String
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles
    End Class

    Public Class NamedStyle
        Inherits StyleInfo
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Name As String
        Public Property CellType As BaseCellType
        Public Property Renderer As Object
    End Class

    Public Class Inset
        Public Property Left As Integer
    End Class

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, column As Integer, button As MouseButtons)
            Me.Row = row
            Me.Column = column
            Me.Button = button
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Button As MouseButtons
        ' 列ヘッダーのクリックは Row = -1
        Public ReadOnly Property ColumnHeader As Boolean
            Get
                Return Row < 0
            End Get
        End Property
        Public Property Cancel As Boolean
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

    Public Class LeaveCellEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, column As Integer, newRow As Integer, newColumn As Integer)
            Me.Row = row
            Me.Column = column
            Me.NewRow = newRow
            Me.NewColumn = newColumn
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer
        Public Property Cancel As Boolean
    End Class

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
    End Class
End Namespace
