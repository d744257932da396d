' Stand-in for FarPoint Spread for Windows Forms: the sheet model of FarPoint.Win.Spread (SheetView,
' its cells, rows, columns, headers, styles, spans and shapes), written from the program's own calls.
' Cells(r1, c1, r2, c2), Columns(i, j) and Rows(i, j) are ranges: a setter applies to every cell,
' column or row in them, a getter reads the first.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.DrawingSpace

Namespace FarPoint.Win.Spread

#Region "Style"
    ''' <summary>A set of style settings; a setting not set here is taken from the next level
    ''' (cell, row, column, default).</summary>
    Public Class StyleInfo
        Private m_BackColor, m_ForeColor As Color?
        Private m_Font As Font
        Private m_HAlign As CellHorizontalAlignment?
        Private m_VAlign As CellVerticalAlignment?
        Private m_Locked As Boolean?
        Private m_CellType As BaseCellType
        Private m_Border As FarPoint.Win.IBorder
        Private m_Padding As FarPoint.Win.Inset

        Public Property BackColor() As Color
            Get
                Return m_BackColor.GetValueOrDefault(Color.Empty)
            End Get
            Set(ByVal value As Color)
                m_BackColor = value
            End Set
        End Property
        Public Property ForeColor() As Color
            Get
                Return m_ForeColor.GetValueOrDefault(Color.Empty)
            End Get
            Set(ByVal value As Color)
                m_ForeColor = value
            End Set
        End Property
        Public Property Font() As Font
            Get
                Return m_Font
            End Get
            Set(ByVal value As Font)
                m_Font = value
            End Set
        End Property
        Public Property HorizontalAlignment() As CellHorizontalAlignment
            Get
                Return m_HAlign.GetValueOrDefault(CellHorizontalAlignment.General)
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                m_HAlign = value
            End Set
        End Property
        Public Property VerticalAlignment() As CellVerticalAlignment
            Get
                Return m_VAlign.GetValueOrDefault(CellVerticalAlignment.General)
            End Get
            Set(ByVal value As CellVerticalAlignment)
                m_VAlign = value
            End Set
        End Property
        Public Property Locked() As Boolean
            Get
                Return m_Locked.GetValueOrDefault(False)
            End Get
            Set(ByVal value As Boolean)
                m_Locked = value
            End Set
        End Property
        Public Property CellType() As BaseCellType
            Get
                Return m_CellType
            End Get
            Set(ByVal value As BaseCellType)
                m_CellType = value
            End Set
        End Property
        Public Property Border() As FarPoint.Win.IBorder
            Get
                Return m_Border
            End Get
            Set(ByVal value As FarPoint.Win.IBorder)
                m_Border = value
            End Set
        End Property
        ''' <summary>Space between the cell's edge and its text; Nothing when not set.</summary>
        Friend Property CellPadding() As FarPoint.Win.Inset
            Get
                Return m_Padding
            End Get
            Set(ByVal value As FarPoint.Win.Inset)
                m_Padding = value
            End Set
        End Property
        ''' <summary>Cell type used to draw cells that have none of their own.</summary>
        Public Property Renderer() As BaseCellType
        ''' <summary>Name of the named style this one is based on (kept, not resolved).</summary>
        Public Property Parent() As String
        Public Property NoteIndicatorColor() As Color
        Public Property VisualStyles() As FarPoint.Win.VisualStyles

        ''' <summary>Takes each setting not set here from other.</summary>
        Friend Sub FillFrom(ByVal other As StyleInfo)
            If other Is Nothing Then Return
            If Not m_BackColor.HasValue Then m_BackColor = other.m_BackColor
            If Not m_ForeColor.HasValue Then m_ForeColor = other.m_ForeColor
            If m_Font Is Nothing Then m_Font = other.m_Font
            If Not m_HAlign.HasValue Then m_HAlign = other.m_HAlign
            If Not m_VAlign.HasValue Then m_VAlign = other.m_VAlign
            If Not m_Locked.HasValue Then m_Locked = other.m_Locked
            If m_CellType Is Nothing Then m_CellType = other.m_CellType
            If m_CellType Is Nothing Then m_CellType = other.Renderer
            If m_Border Is Nothing Then m_Border = other.m_Border
            If m_Padding Is Nothing Then m_Padding = other.m_Padding
        End Sub

        Friend Function Clone() As StyleInfo
            Dim s = DirectCast(MemberwiseClone(), StyleInfo)
            If m_Padding IsNot Nothing Then s.m_Padding = m_Padding.Clone()
            Return s
        End Function
    End Class
#End Region

#Region "Cells"
    ''' <summary>One cell, or the block Cells(r1, c1, r2, c2) of a sheet area.</summary>
    Public Class Cell
        Private ReadOnly m_Store As CellStore
        Private ReadOnly m_R1, m_C1, m_R2, m_C2 As Integer

        Friend Sub New(ByVal store As CellStore, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            m_Store = store : m_R1 = r1 : m_C1 = c1 : m_R2 = r2 : m_C2 = c2
        End Sub

        Private Sub Apply(ByVal action As Action(Of CellData))
            For r = Math.Max(m_R1, 0) To m_R2
                For c = Math.Max(m_C1, 0) To m_C2
                    action(m_Store.CellOf(r, c, True))
                Next
            Next
            m_Store.Sheet.Changed()
        End Sub

        Private Function Data() As CellData
            Return m_Store.CellOf(m_R1, m_C1, False)
        End Function

        Private Function Shown() As StyleInfo
            Return m_Store.StyleAt(m_R1, m_C1)
        End Function

        Public Property Value() As Object
            Get
                Return m_Store.ValueAt(m_R1, m_C1)
            End Get
            Set(ByVal value As Object)
                Apply(Sub(d)
                          d.Value = value : d.Formula = Nothing
                      End Sub)
            End Set
        End Property

        Public Property Text() As String
            Get
                Return m_Store.TextAt(m_R1, m_C1)
            End Get
            Set(ByVal value As String)
                ' The string is stored as the cell's value without parsing, so text such as "12"
                ' stays a string here, unlike Spread, which parses text set this way through the
                ' cell's type into a value.
                Me.Value = value
            End Set
        End Property

        Public Property Tag() As Object
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Tag)
            End Get
            Set(ByVal value As Object)
                Apply(Sub(d) d.Tag = value)
            End Set
        End Property

        ''' <summary>A formula such as COUNTA(D5:Y5); the cell's value is its result.</summary>
        Public Property Formula() As String
            Get
                Dim d = Data()
                Return If(d Is Nothing OrElse d.Formula Is Nothing, "", d.Formula)
            End Get
            Set(ByVal value As String)
                Apply(Sub(d)
                          d.Formula = value : d.Value = Nothing
                      End Sub)
            End Set
        End Property

        Public Property Note() As String
            Get
                Dim d = Data()
                Return If(d Is Nothing OrElse d.Note Is Nothing, "", d.Note)
            End Get
            Set(ByVal value As String)
                Apply(Sub(d) d.Note = value)
            End Set
        End Property

        Public Property ForeColor() As Color
            Get
                Return Shown().ForeColor
            End Get
            Set(ByVal value As Color)
                Apply(Sub(d) d.StyleOf().ForeColor = value)
            End Set
        End Property

        Public Property BackColor() As Color
            Get
                Return Shown().BackColor
            End Get
            Set(ByVal value As Color)
                Apply(Sub(d) d.StyleOf().BackColor = value)
            End Set
        End Property

        Public Property Font() As Font
            Get
                Return Shown().Font
            End Get
            Set(ByVal value As Font)
                Apply(Sub(d) d.StyleOf().Font = value)
            End Set
        End Property

        Public Property HorizontalAlignment() As CellHorizontalAlignment
            Get
                Return Shown().HorizontalAlignment
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                Apply(Sub(d) d.StyleOf().HorizontalAlignment = value)
            End Set
        End Property

        Public Property VerticalAlignment() As CellVerticalAlignment
            Get
                Return Shown().VerticalAlignment
            End Get
            Set(ByVal value As CellVerticalAlignment)
                Apply(Sub(d) d.StyleOf().VerticalAlignment = value)
            End Set
        End Property

        Public Property CellType() As BaseCellType
            Get
                Return Shown().CellType
            End Get
            Set(ByVal value As BaseCellType)
                Apply(Sub(d) d.StyleOf().CellType = value)
            End Set
        End Property

        Public Property Border() As FarPoint.Win.IBorder
            Get
                Return Shown().Border
            End Get
            Set(ByVal value As FarPoint.Win.IBorder)
                Apply(Sub(d) d.StyleOf().Border = value)
            End Set
        End Property

        Public Property Locked() As Boolean
            Get
                Return Shown().Locked
            End Get
            Set(ByVal value As Boolean)
                Apply(Sub(d) d.StyleOf().Locked = value)
            End Set
        End Property

        ''' <summary>A live inset: changing one of its sides sets that padding on every cell of the block.</summary>
        Public ReadOnly Property CellPadding() As FarPoint.Win.Inset
            Get
                Return LivePadding(Shown().CellPadding, Sub(p) Apply(Sub(d) d.StyleOf().CellPadding = p.Clone()))
            End Get
        End Property

        Friend Shared Function LivePadding(ByVal current As FarPoint.Win.Inset, ByVal write As Action(Of FarPoint.Win.Inset)) As FarPoint.Win.Inset
            Dim p As FarPoint.Win.Inset = If(current Is Nothing, New FarPoint.Win.Inset(1, 1, 1, 1), current.Clone())
            p.Changed = write
            Return p
        End Function

        ''' <summary>Columns the cell spans (1 = none); setting it joins the cells to its right.</summary>
        Public Property ColumnSpan() As Integer
            Get
                Dim sp = m_Store.SpanAt(m_R1, m_C1)
                Return If(sp Is Nothing OrElse sp.Row <> m_R1 OrElse sp.Column <> m_C1, 1, sp.ColumnCount)
            End Get
            Set(ByVal value As Integer)
                ForEachCell(Sub(r, c) m_Store.AddSpan(r, c, New Cell(m_Store, r, c, r, c).RowSpan, value))
            End Set
        End Property

        Public Property RowSpan() As Integer
            Get
                Dim sp = m_Store.SpanAt(m_R1, m_C1)
                Return If(sp Is Nothing OrElse sp.Row <> m_R1 OrElse sp.Column <> m_C1, 1, sp.RowCount)
            End Get
            Set(ByVal value As Integer)
                ForEachCell(Sub(r, c) m_Store.AddSpan(r, c, value, New Cell(m_Store, r, c, r, c).ColumnSpan))
            End Set
        End Property

        Private Sub ForEachCell(ByVal action As Action(Of Integer, Integer))
            For r = Math.Max(m_R1, 0) To m_R2
                For c = Math.Max(m_C1, 0) To m_C2
                    action(r, c)
                Next
            Next
            m_Store.Sheet.Changed()
        End Sub
    End Class

    Public Class Cells
        Private ReadOnly m_Store As CellStore
        Friend Sub New(ByVal store As CellStore)
            m_Store = store
        End Sub

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Return New Cell(m_Store, row, column, row, column)
            End Get
        End Property

        ''' <summary>The block from (row, column) to (row2, column2), both ends included.</summary>
        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer, ByVal row2 As Integer, ByVal column2 As Integer) As Cell
            Get
                Return New Cell(m_Store, row, column, row2, column2)
            End Get
        End Property

        Public Function [Get](ByVal row As Integer, ByVal column As Integer) As Cell
            Return Item(row, column)
        End Function
    End Class
#End Region

#Region "Rows and columns"
    ''' <summary>One column, the range Columns(i, j), or the default column (index -1).</summary>
    Public Class Column
        Private ReadOnly m_Store As CellStore
        Private ReadOnly m_C1, m_C2 As Integer

        Friend Sub New(ByVal store As CellStore, ByVal c1 As Integer, ByVal c2 As Integer)
            m_Store = store : m_C1 = c1 : m_C2 = c2
        End Sub

        Private Function Items() As List(Of AxisItem)
            If m_C1 < 0 Then Return New List(Of AxisItem) From {m_Store.DefaultColumn}
            Dim l As New List(Of AxisItem)
            For c = m_C1 To m_C2
                l.Add(m_Store.ColOf(c, True))
            Next
            Return l
        End Function

        Private Sub Apply(ByVal action As Action(Of AxisItem))
            Items().ForEach(action)
            m_Store.Sheet.Changed()
        End Sub

        Private Function First() As AxisItem
            If m_C1 < 0 Then Return m_Store.DefaultColumn
            Return If(m_Store.ColOf(m_C1, False), New AxisItem)
        End Function

        Private Function Shown() As StyleInfo
            Dim s As New StyleInfo
            s.FillFrom(First().Style)
            s.FillFrom(m_Store.DefaultColumn.Style)
            s.FillFrom(m_Store.DefaultStyle)
            Return s
        End Function

        Public ReadOnly Property Index() As Integer
            Get
                Return m_C1
            End Get
        End Property

        ''' <summary>The column's caption: the column header cell in the header's last row.</summary>
        Public Property Label() As String
            Get
                Dim h = m_Store.Sheet.ColumnHeaderStore
                Return Convert.ToString(h.ValueAt(h.RowCount - 1, m_C1))
            End Get
            Set(ByVal value As String)
                Dim h = m_Store.Sheet.ColumnHeaderStore
                For c = Math.Max(m_C1, 0) To m_C2
                    Dim d = h.CellOf(Math.Max(h.RowCount - 1, 0), c, True)
                    If d IsNot Nothing Then d.Value = value
                Next
                m_Store.Sheet.Changed()
            End Set
        End Property

        Public Property Width() As Single
            Get
                Return If(First().Size >= 0, First().Size, m_Store.DefaultColumn.Size)
            End Get
            Set(ByVal value As Single)
                Apply(Sub(a) a.Size = value)
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return First().Visible
            End Get
            Set(ByVal value As Boolean)
                Apply(Sub(a) a.Visible = value)
            End Set
        End Property

        Public Property Resizable() As Boolean
            Get
                Return First().Resizable
            End Get
            Set(ByVal value As Boolean)
                Apply(Sub(a) a.Resizable = value)
            End Set
        End Property

        Public Property MergePolicy() As MergePolicy
            Get
                Return First().Merge
            End Get
            Set(ByVal value As MergePolicy)
                Apply(Sub(a) a.Merge = value)
            End Set
        End Property

        Public Property VisualStyles() As FarPoint.Win.VisualStyles
            Get
                Return First().VisualStyles
            End Get
            Set(ByVal value As FarPoint.Win.VisualStyles)
                Apply(Sub(a) a.VisualStyles = value)
            End Set
        End Property

        Public Property SortIndicator() As SortIndicator
            Get
                Return First().SortIndicator
            End Get
            Set(ByVal value As SortIndicator)
                Apply(Sub(a) a.SortIndicator = value)
            End Set
        End Property

        Public Property AllowAutoSort() As Boolean
            Get
                Return First().AllowAutoSort
            End Get
            Set(ByVal value As Boolean)
                Apply(Sub(a) a.AllowAutoSort = value)
            End Set
        End Property

        Public Property BackColor() As Color
            Get
                Return Shown().BackColor
            End Get
            Set(ByVal value As Color)
                Apply(Sub(a) a.StyleOf().BackColor = value)
            End Set
        End Property

        Public Property ForeColor() As Color
            Get
                Return Shown().ForeColor
            End Get
            Set(ByVal value As Color)
                Apply(Sub(a) a.StyleOf().ForeColor = value)
            End Set
        End Property

        Public Property Font() As Font
            Get
                Return Shown().Font
            End Get
            Set(ByVal value As Font)
                Apply(Sub(a) a.StyleOf().Font = value)
            End Set
        End Property

        Public Property HorizontalAlignment() As CellHorizontalAlignment
            Get
                Return Shown().HorizontalAlignment
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                Apply(Sub(a) a.StyleOf().HorizontalAlignment = value)
            End Set
        End Property

        Public Property VerticalAlignment() As CellVerticalAlignment
            Get
                Return Shown().VerticalAlignment
            End Get
            Set(ByVal value As CellVerticalAlignment)
                Apply(Sub(a) a.StyleOf().VerticalAlignment = value)
            End Set
        End Property

        Public Property CellType() As BaseCellType
            Get
                Return Shown().CellType
            End Get
            Set(ByVal value As BaseCellType)
                Apply(Sub(a) a.StyleOf().CellType = value)
            End Set
        End Property

        Public Property Locked() As Boolean
            Get
                Return Shown().Locked
            End Get
            Set(ByVal value As Boolean)
                Apply(Sub(a) a.StyleOf().Locked = value)
            End Set
        End Property

        ''' <summary>A live inset: changing a side sets that padding on every column of the range.</summary>
        Public ReadOnly Property CellPadding() As FarPoint.Win.Inset
            Get
                Return Cell.LivePadding(Shown().CellPadding, Sub(p) Apply(Sub(a) a.StyleOf().CellPadding = p.Clone()))
            End Get
        End Property
    End Class

    Public Class Columns
        Private ReadOnly m_Store As CellStore
        Friend Sub New(ByVal store As CellStore)
            m_Store = store
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return New Column(m_Store, index, index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer, ByVal index2 As Integer) As Column
            Get
                Return New Column(m_Store, index, index2)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As Column
            Return Item(index)
        End Function

        Public ReadOnly Property [Default]() As Column
            Get
                Return New Column(m_Store, -1, -1)
            End Get
        End Property

        Public Property Count() As Integer
            Get
                Return m_Store.ColumnCount
            End Get
            Set(ByVal value As Integer)
                m_Store.SetColumnCount(value)
                m_Store.Sheet.Changed()
            End Set
        End Property

        ''' <summary>Inserts count columns before index.</summary>
        Public Sub Add(ByVal index As Integer, ByVal count As Integer)
            m_Store.InsertColumns(index, count)
            m_Store.Sheet.Changed()
        End Sub
    End Class

    ''' <summary>One row, or the default row (index -1).</summary>
    Public Class Row
        Private ReadOnly m_Store As CellStore
        Private ReadOnly m_R As Integer

        Friend Sub New(ByVal store As CellStore, ByVal r As Integer)
            m_Store = store : m_R = r
        End Sub

        Private Function Item(ByVal create As Boolean) As AxisItem
            If m_R < 0 Then Return m_Store.DefaultRow
            Return If(m_Store.RowOf(m_R, create), New RowItem)
        End Function

        Private Sub Apply(ByVal action As Action(Of AxisItem))
            action(Item(True))
            m_Store.Sheet.Changed()
        End Sub

        Public ReadOnly Property Index() As Integer
            Get
                Return m_R
            End Get
        End Property

        Public Property Height() As Single
            Get
                Return If(m_R < 0, m_Store.DefaultRow.Size, m_Store.RowSize(m_R))
            End Get
            Set(ByVal value As Single)
                Apply(Sub(a) a.Size = value)
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return Item(False).Visible
            End Get
            Set(ByVal value As Boolean)
                Apply(Sub(a) a.Visible = value)
            End Set
        End Property

        Public Property Resizable() As Boolean
            Get
                Return Item(False).Resizable
            End Get
            Set(ByVal value As Boolean)
                Apply(Sub(a) a.Resizable = value)
            End Set
        End Property

        Public Property VisualStyles() As FarPoint.Win.VisualStyles
            Get
                Return Item(False).VisualStyles
            End Get
            Set(ByVal value As FarPoint.Win.VisualStyles)
                Apply(Sub(a) a.VisualStyles = value)
            End Set
        End Property

        Public Property Font() As Font
            Get
                Return m_Store.StyleAt(m_R, -1).Font
            End Get
            Set(ByVal value As Font)
                Apply(Sub(a) a.StyleOf().Font = value)
            End Set
        End Property

        Public Property Locked() As Boolean
            Get
                Return m_Store.StyleAt(m_R, -1).Locked
            End Get
            Set(ByVal value As Boolean)
                Apply(Sub(a) a.StyleOf().Locked = value)
            End Set
        End Property

        ''' <summary>Inserts a blank row before this one.</summary>
        Public Sub Add()
            m_Store.InsertRows(m_R, 1)
            m_Store.Sheet.Changed()
        End Sub

        Public Sub Remove()
            m_Store.RemoveRows(m_R, 1)
            m_Store.Sheet.Changed()
        End Sub
    End Class

    Public Class Rows
        Private ReadOnly m_Store As CellStore
        Friend Sub New(ByVal store As CellStore)
            m_Store = store
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return New Row(m_Store, index)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As Row
            Return Item(index)
        End Function

        Public ReadOnly Property [Default]() As Row
            Get
                Return New Row(m_Store, -1)
            End Get
        End Property

        Public Property Count() As Integer
            Get
                Return m_Store.RowCount
            End Get
            Set(ByVal value As Integer)
                m_Store.SetRowCount(value)
                m_Store.Sheet.Changed()
            End Set
        End Property
    End Class
#End Region

#Region "Header areas"
    ''' <summary>A header or footer area of a sheet: its own cells, rows, columns and default style.</summary>
    Public MustInherit Class SheetArea
        Friend ReadOnly Store As CellStore
        Friend Sub New(ByVal store As CellStore)
            Me.Store = store
        End Sub

        Public ReadOnly Property Cells() As Cells
            Get
                Return New Cells(Store)
            End Get
        End Property
        Public ReadOnly Property Columns() As Columns
            Get
                Return New Columns(Store)
            End Get
        End Property
        Public ReadOnly Property Rows() As Rows
            Get
                Return New Rows(Store)
            End Get
        End Property
        Public ReadOnly Property DefaultStyle() As StyleInfo
            Get
                Return Store.DefaultStyle
            End Get
        End Property
        Public Property Visible() As Boolean = True
        Public Property HorizontalGridLine() As GridLine
        Public Property VerticalGridLine() As GridLine
    End Class

    Public Class ColumnHeader
        Inherits SheetArea
        Friend Sub New(ByVal store As CellStore)
            MyBase.New(store)
        End Sub
        ''' <summary>What a header cell without a label shows (Blank, Numbers, Letters).</summary>
        Public Property AutoText() As HeaderAutoText = HeaderAutoText.Letters
        Public Property RowCount() As Integer
            Get
                Return Store.RowCount
            End Get
            Set(ByVal value As Integer)
                Store.SetRowCount(value)
                Store.Sheet.Changed()
            End Set
        End Property
    End Class

    Public Class RowHeader
        Inherits SheetArea
        Friend Sub New(ByVal store As CellStore)
            MyBase.New(store)
        End Sub
        Public Property AutoText() As HeaderAutoText = HeaderAutoText.Numbers
        Public Property ColumnCount() As Integer
            Get
                Return Store.ColumnCount
            End Get
            Set(ByVal value As Integer)
                Store.SetColumnCount(value)
                Store.Sheet.Changed()
            End Set
        End Property
    End Class

    Public Class ColumnFooter
        Inherits SheetArea
        Friend Sub New(ByVal store As CellStore)
            MyBase.New(store)
            Visible = False
        End Sub
    End Class

    Public Class FilterBar
        Public ReadOnly Property DefaultStyle() As New StyleInfo
    End Class

    Friend Class SpanModel
        Implements ISheetSpanModel
        Private ReadOnly m_Store As CellStore
        Public Sub New(ByVal store As CellStore)
            m_Store = store
        End Sub
        Public Sub Add(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer) Implements ISheetSpanModel.Add
            m_Store.AddSpan(row, column, rowCount, columnCount)
            m_Store.Sheet.Changed()
        End Sub
    End Class
#End Region

#Region "SheetView"
    Public Class SheetView
        Implements System.ComponentModel.ISupportInitialize

        Friend Data As CellStore
        Friend ColumnHeaderStore As CellStore
        Friend RowHeaderStore As CellStore
        Friend FooterStore As CellStore
        ''' <summary>The shapes over the sheet, in drawing order.</summary>
        Friend ReadOnly Shapes As New List(Of PSShape)
        ''' <summary>The control showing this sheet (set by SheetViewCollection).</summary>
        Friend Owner As FpSpread
        Private m_ActiveRow, m_ActiveColumn As Integer
        Private m_ColumnHeader As ColumnHeader
        Private m_RowHeader As RowHeader
        Private m_ColumnFooter As ColumnFooter
        Private m_Models As SheetModels

        Public Sub New()
            Reset()
        End Sub

        ''' <summary>Back to a new sheet: 3 rows, 3 columns, no data, default styles.</summary>
        Public Sub Reset()
            Data = New CellStore(Me, 3, 3, 20, 60)
            ColumnHeaderStore = New CellStore(Me, 1, 3, 20, 60)
            RowHeaderStore = New CellStore(Me, 3, 1, 20, 35)
            FooterStore = New CellStore(Me, 1, 3, 20, 60)
            Data.RowLinked.Add(RowHeaderStore) : RowHeaderStore.RowLinked.Add(Data)
            For Each s In {ColumnHeaderStore, FooterStore}
                Data.ColLinked.Add(s) : s.ColLinked.Add(Data)
            Next
            ColumnHeaderStore.ColLinked.Add(FooterStore) : FooterStore.ColLinked.Add(ColumnHeaderStore)
            m_ColumnHeader = New ColumnHeader(ColumnHeaderStore)
            m_RowHeader = New RowHeader(RowHeaderStore)
            m_ColumnFooter = New ColumnFooter(FooterStore)
            m_Models = New SheetModels(New SpanModel(Data))
            Shapes.Clear()
            m_ActiveRow = 0 : m_ActiveColumn = 0
            SheetName = "Sheet1"
            PrintInfo = New PrintInfo
            OperationMode = OperationMode.Normal
            FrozenRowCount = 0 : FrozenColumnCount = 0
            Changed()
        End Sub

        ''' <summary>Asks the control showing the sheet to paint it again.</summary>
        Friend Sub Changed()
            If Owner IsNot Nothing AndAlso Owner.ActiveSheet Is Me Then Owner.Invalidate()
        End Sub

        Public Property SheetName() As String
        Public Property Visible() As Boolean = True
        Public Property Protect() As Boolean = True
        Public Property OperationMode() As OperationMode
        Public Property SelectionStyle() As SelectionStyles
        Public Property SelectionPolicy() As SelectionPolicy
        Public Property SelectionUnit() As SelectionUnit
        Public Property SelectionBackColor() As Color = Color.FromArgb(80, SystemColors.Highlight)
        Public Property GrayAreaBackColor() As Color = SystemColors.ControlDark
        Public Property FrozenRowCount() As Integer
        Public Property FrozenColumnCount() As Integer
        Public Property PrintInfo() As PrintInfo
        Public Property ReferenceStyle() As ReferenceStyle
        Public Property ActiveSkin() As SheetSkin
        Public Property DataAutoCellTypes() As Boolean = True
        Public Property DataAutoSizeColumns() As Boolean = True
        Public Property SheetCornerHorizontalGridLine() As GridLine
        Public Property SheetCornerVerticalGridLine() As GridLine
        Public Property ColumnFooterSheetCornerHorizontalGridLine() As GridLine
        Public ReadOnly Property Models() As SheetModels
            Get
                Return m_Models
            End Get
        End Property
        Public ReadOnly Property SheetCornerStyle() As New StyleInfo
        Public ReadOnly Property ColumnFooterSheetCornerStyle() As New StyleInfo
        Public ReadOnly Property FilterBarHeaderStyle() As New StyleInfo
        Public ReadOnly Property FilterBar() As New FilterBar

        ''' <summary>Name of the relation a child sheet was made for; sheets here are not bound to data, so "".</summary>
        Public ReadOnly Property ParentRelationName() As String
            Get
                Return ""
            End Get
        End Property

        Public ReadOnly Property Cells() As Cells
            Get
                Return New Cells(Data)
            End Get
        End Property
        Public ReadOnly Property Columns() As Columns
            Get
                Return New Columns(Data)
            End Get
        End Property
        Public ReadOnly Property Rows() As Rows
            Get
                Return New Rows(Data)
            End Get
        End Property
        Public ReadOnly Property DefaultStyle() As StyleInfo
            Get
                Return Data.DefaultStyle
            End Get
        End Property
        Public ReadOnly Property ColumnHeader() As ColumnHeader
            Get
                Return m_ColumnHeader
            End Get
        End Property
        Public ReadOnly Property RowHeader() As RowHeader
            Get
                Return m_RowHeader
            End Get
        End Property
        Public ReadOnly Property ColumnFooter() As ColumnFooter
            Get
                Return m_ColumnFooter
            End Get
        End Property

        Public Property RowCount() As Integer
            Get
                Return Data.RowCount
            End Get
            Set(ByVal value As Integer)
                Data.SetRowCount(value)
                Changed()
            End Set
        End Property

        Public Property ColumnCount() As Integer
            Get
                Return Data.ColumnCount
            End Get
            Set(ByVal value As Integer)
                Data.SetColumnCount(value)
                Changed()
            End Set
        End Property

        Public ReadOnly Property NonEmptyRowCount() As Integer
            Get
                Return Data.NonEmptyRows()
            End Get
        End Property

        Public ReadOnly Property NonEmptyColumnCount() As Integer
            Get
                Return Data.NonEmptyColumns()
            End Get
        End Property

#Region "Active cell"
        ''' <summary>The active row, kept inside the sheet: -1 when the sheet has no rows.</summary>
        Public Property ActiveRowIndex() As Integer
            Get
                Return Math.Min(m_ActiveRow, Data.RowCount - 1)
            End Get
            Set(ByVal value As Integer)
                SetActiveCell(value, m_ActiveColumn)
            End Set
        End Property

        Public Property ActiveColumnIndex() As Integer
            Get
                Return Math.Min(m_ActiveColumn, Data.ColumnCount - 1)
            End Get
            Set(ByVal value As Integer)
                SetActiveCell(m_ActiveRow, value)
            End Set
        End Property

        Public ReadOnly Property ActiveRow() As Row
            Get
                Return New Row(Data, ActiveRowIndex)
            End Get
        End Property

        Public ReadOnly Property ActiveColumn() As Column
            Get
                Return New Column(Data, ActiveColumnIndex, ActiveColumnIndex)
            End Get
        End Property

        ''' <summary>Moves the active cell; the selection becomes that cell.</summary>
        Public Sub SetActiveCell(ByVal row As Integer, ByVal column As Integer, Optional ByVal clearSelection As Boolean = True)
            ' The clearSelection argument is ignored in this stub, and the selection always
            ' becomes just the new active cell, unlike Spread, where passing False keeps the
            ' existing selection.
            m_ActiveRow = row : m_ActiveColumn = column
            DirectCast(Models.Selection, SheetSelection).SetBlock(row, column, row, column)
            Changed()
        End Sub
#End Region

#Region "Values"
        ''' <summary>The cell's value (a formula cell gives its result); Nothing when empty.</summary>
        Public Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
            Return Data.ValueAt(row, column)
        End Function

        Public Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
            Cells(row, column).Value = value
        End Sub

        ''' <summary>The text the cell shows, formatted by its cell type.</summary>
        Public Function GetText(ByVal row As Integer, ByVal column As Integer) As String
            Return Data.TextAt(row, column)
        End Function
#End Region

#Region "Blocks, rows, columns, spans"
        ''' <summary>Clears rowCount x columnCount cells from (row, column): data only keeps the formatting.</summary>
        Public Sub ClearRange(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer, ByVal dataOnly As Boolean)
            Data.Clear(row, column, rowCount, columnCount, dataOnly)
            Changed()
        End Sub

        ''' <summary>Copies rowCount x columnCount cells from (fromRow, fromColumn) to (toRow, toColumn);
        ''' without dataOnly the formatting and spans go along.</summary>
        Public Sub CopyRange(ByVal fromRow As Integer, ByVal fromColumn As Integer, ByVal toRow As Integer, ByVal toColumn As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer, ByVal dataOnly As Boolean)
            Data.Copy(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, dataOnly)
            Changed()
        End Sub

        ''' <summary>Inserts count rows before row; data, styles and spans below move down.</summary>
        Public Sub AddRows(ByVal row As Integer, ByVal count As Integer)
            Data.InsertRows(row, count)
            Changed()
        End Sub

        Public Sub AddColumns(ByVal column As Integer, ByVal count As Integer)
            Data.InsertColumns(column, count)
            Changed()
        End Sub

        Public Sub AddSpanCell(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            Data.AddSpan(row, column, rowCount, columnCount)
            Changed()
        End Sub

        Public Sub SetColumnMerge(ByVal column As Integer, ByVal policy As MergePolicy)
            Columns(column).MergePolicy = policy
        End Sub

        Public Sub SetRowMerge(ByVal row As Integer, ByVal policy As MergePolicy)
            Dim r = Data.RowOf(row, True)
            If r IsNot Nothing Then r.Merge = policy
            Changed()
        End Sub

        Public Sub SetColumnWidth(ByVal column As Integer, ByVal width As Integer)
            Columns(column).Width = width
        End Sub

        ''' <summary>Row -1 sets the default height of all rows.</summary>
        Public Sub SetRowHeight(ByVal row As Integer, ByVal height As Integer)
            If row < 0 Then
                Data.DefaultRow.Size = height
                RowHeaderStore.DefaultRow.Size = height
                Changed()
            Else
                Rows(row).Height = height
            End If
        End Sub
#End Region

#Region "Shapes"
        Public Function GetShape(ByVal name As String) As PSShape
            Return Shapes.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Sub AddShape(ByVal shape As PSShape)
            Shapes.Add(shape)
            Changed()
        End Sub

        Public Sub RemoveShape(ByVal name As String)
            Dim s = GetShape(name)
            If s IsNot Nothing Then Shapes.Remove(s)
            Changed()
        End Sub
#End Region

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Changed()
        End Sub
    End Class

    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly m_Owner As FpSpread

        Friend Sub New(ByVal owner As FpSpread)
            m_Owner = owner
        End Sub

        Public Sub AddRange(ByVal sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As SheetView)
            MyBase.InsertItem(index, item)
            item.Owner = m_Owner
            m_Owner.SheetsChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As SheetView)
            Me(index).Owner = Nothing
            MyBase.SetItem(index, item)
            item.Owner = m_Owner
            m_Owner.SheetsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            m_Owner.SheetsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each s In Me
                s.Owner = Nothing
            Next
            MyBase.ClearItems()
            m_Owner.SheetsChanged()
        End Sub
    End Class
#End Region

End Namespace
