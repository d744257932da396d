' Stand-in for FarPoint Spread for Windows Forms: FarPoint.Win.Spread.Model (cell ranges, the
' span and selection models of a sheet, and the model enums), written from the program's own calls.

Namespace FarPoint.Win.Spread.Model

    Public Enum MergePolicy
        None = 0
        Always = 1
        Restricted = 2
    End Enum

    Public Enum ReferenceStyle
        A1 = 0
        R1C1 = 1
    End Enum

    Public Enum SelectionPolicy
        [Single] = 0
        Range = 1
        MultiRange = 2
    End Enum

    Public Enum SelectionUnit
        Cell = 0
        Row = 1
        Column = 2
    End Enum

    Public Enum SortIndicator
        None = 0
        Ascending = 1
        Descending = 2
        Auto = 3
    End Enum

    Public Enum IncludeHeaders
        None = 0
        RowHeadersCustomOnly = 1
        ColumnHeadersCustomOnly = 2
        BothCustomOnly = 3
    End Enum

    ''' <summary>A block of cells: first row and column and how many of each.</summary>
    Public Class CellRange
        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            Me.Row = row : Me.Column = column : Me.RowCount = rowCount : Me.ColumnCount = columnCount
        End Sub
        Public Property Row() As Integer
        Public Property Column() As Integer
        Public Property RowCount() As Integer
        Public Property ColumnCount() As Integer

        Friend Function Contains(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return r >= Row AndAlso r < Row + RowCount AndAlso c >= Column AndAlso c < Column + ColumnCount
        End Function

        Friend Function Intersects(ByVal r As Integer, ByVal c As Integer, ByVal rc As Integer, ByVal cc As Integer) As Boolean
            Return r < Row + RowCount AndAlso Row < r + rc AndAlso c < Column + ColumnCount AndAlso Column < c + cc
        End Function
    End Class

    Public Interface ISheetSpanModel
        Sub Add(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
    End Interface

    ''' <summary>The selected block: anchor is where it started, lead where it ends.</summary>
    Public Interface ISheetSelectionModel
        ReadOnly Property AnchorRow() As Integer
        ReadOnly Property AnchorColumn() As Integer
        ReadOnly Property LeadRow() As Integer
        ReadOnly Property LeadColumn() As Integer
    End Interface

    ''' <summary>The selection of one sheet. The control (part 2) moves it; it starts at the active cell.</summary>
    Friend Class SheetSelection
        Implements ISheetSelectionModel
        Public Property AnchorRow() As Integer Implements ISheetSelectionModel.AnchorRow
        Public Property AnchorColumn() As Integer Implements ISheetSelectionModel.AnchorColumn
        Public Property LeadRow() As Integer Implements ISheetSelectionModel.LeadRow
        Public Property LeadColumn() As Integer Implements ISheetSelectionModel.LeadColumn
        Friend Sub SetBlock(ByVal anchorRow As Integer, ByVal anchorColumn As Integer, ByVal leadRow As Integer, ByVal leadColumn As Integer)
            Me.AnchorRow = anchorRow : Me.AnchorColumn = anchorColumn : Me.LeadRow = leadRow : Me.LeadColumn = leadColumn
        End Sub
    End Class

    Public Class SheetModels
        Friend Sub New(ByVal span As ISheetSpanModel)
            Me.Span = span
        End Sub
        Public ReadOnly Property Span() As ISheetSpanModel
        Public ReadOnly Property Selection() As ISheetSelectionModel = New SheetSelection
    End Class

End Namespace
