' Stand-in for FarPoint Spread for Windows Forms: the FpSpread control (sheets, the active sheet,
' events, input maps, settings), written from the program's own calls.
' Seams for the other parts: painting is in FpSpread.Paint.vb, mouse, keys and editing in
' FpSpread.Input.vb; templates (Open), printing
' (PrintSheet) and Excel (SaveExcel) are partial methods implemented in their own files.
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly m_Sheets As SheetViewCollection
        Private m_ActiveSheetIndex As Integer
        Private ReadOnly m_InputMaps As New Dictionary(Of String, InputMap)

        Public Sub New()
            m_Sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            InitView()
        End Sub

#Region "Events"
        Public Event CellClick As CellClickEventHandler
        Public Event CellDoubleClick As CellClickEventHandler
        Public Event Change As ChangeEventHandler
        Public Event LeaveCell As LeaveCellEventHandler
        Public Event ButtonClicked As EditorNotifyEventHandler
        Public Event ActiveSheetChanged As EventHandler

        Protected Overridable Sub OnCellClick(ByVal e As CellClickEventArgs)
            RaiseEvent CellClick(Me, e)
        End Sub
        Protected Overridable Sub OnCellDoubleClick(ByVal e As CellClickEventArgs)
            RaiseEvent CellDoubleClick(Me, e)
        End Sub
        Protected Overridable Sub OnChange(ByVal e As ChangeEventArgs)
            RaiseEvent Change(Me, e)
        End Sub
        Protected Overridable Sub OnLeaveCell(ByVal e As LeaveCellEventArgs)
            RaiseEvent LeaveCell(Me, e)
        End Sub
        Protected Overridable Sub OnButtonClicked(ByVal e As EditorNotifyEventArgs)
            RaiseEvent ButtonClicked(Me, e)
        End Sub
        Protected Overridable Sub OnActiveSheetChanged(ByVal e As EventArgs)
            RaiseEvent ActiveSheetChanged(Me, e)
        End Sub
#End Region

#Region "Sheets"
        Public ReadOnly Property Sheets() As SheetViewCollection
            Get
                Return m_Sheets
            End Get
        End Property

        ''' <summary>Setting another index shows that sheet and raises ActiveSheetChanged.</summary>
        Public Property ActiveSheetIndex() As Integer
            Get
                Return m_ActiveSheetIndex
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= m_Sheets.Count OrElse value = m_ActiveSheetIndex Then Return
                EndEdit(True)
                m_ActiveSheetIndex = value
                ViewportTopRow = 0 : ViewportLeftColumn = 0
                Invalidate()
                OnActiveSheetChanged(EventArgs.Empty)
            End Set
        End Property

        Public Property ActiveSheet() As SheetView
            Get
                If m_ActiveSheetIndex < 0 OrElse m_ActiveSheetIndex >= m_Sheets.Count Then Return Nothing
                Return m_Sheets(m_ActiveSheetIndex)
            End Get
            Set(ByVal value As SheetView)
                ActiveSheetIndex = m_Sheets.IndexOf(value)
            End Set
        End Property

        ''' <summary>Keeps the active index inside the collection after sheets are added or removed.</summary>
        Friend Sub SheetsChanged()
            EndEdit(False)
            If m_ActiveSheetIndex >= m_Sheets.Count Then m_ActiveSheetIndex = Math.Max(m_Sheets.Count - 1, 0)
            Invalidate()
        End Sub
#End Region

#Region "Input maps"
        Private Shared Function MapKey(ByVal mode As InputMapMode, ByVal operationMode As OperationMode) As String
            Return CInt(mode) & "/" & CInt(operationMode)
        End Function

        Public Sub SetInputMap(ByVal mode As InputMapMode, ByVal operationMode As OperationMode, ByVal map As InputMap)
            m_InputMaps(MapKey(mode, operationMode)) = map
        End Sub

        ''' <summary>The map for the active sheet's operation mode (made empty when none was set).</summary>
        Public Function GetInputMap(ByVal mode As InputMapMode) As InputMap
            Return GetInputMap(mode, If(ActiveSheet Is Nothing, OperationMode.Normal, ActiveSheet.OperationMode))
        End Function

        Friend Function GetInputMap(ByVal mode As InputMapMode, ByVal operationMode As OperationMode) As InputMap
            Dim m As InputMap = Nothing
            If Not m_InputMaps.TryGetValue(MapKey(mode, operationMode), m) Then
                m = New InputMap
                m_InputMaps(MapKey(mode, operationMode)) = m
            End If
            Return m
        End Function
#End Region

#Region "Settings"
        Public Property AllowUserFormulas() As Boolean
        Public Property AllowEditOverflow() As Boolean
        Public Property EditModeReplace() As Boolean
        Public Property MoveActiveOnFocus() As Boolean = True
        Public Property RetainSelectionBlock() As Boolean = True
        Public Property BorderStyle() As BorderStyle = BorderStyle.Fixed3D
        Public Property HorizontalScrollBarPolicy() As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy() As ScrollBarPolicy
        Public Property ScrollBarTrackPolicy() As ScrollBarTrackPolicy
        Public Property ScrollTipPolicy() As ScrollTipPolicy
        Public Property ScrollBarShowMax() As Boolean = True
        Public Property SelectionBlockOptions() As SelectionBlockOptions = SelectionBlockOptions.Cells Or SelectionBlockOptions.Rows Or SelectionBlockOptions.Columns
        Public Property TabStripPolicy() As TabStripPolicy
        Public Property TabStripInsertTab() As Boolean = True
        ''' <summary>Share of the bottom edge given to the sheet tabs (the rest to the scroll bar).</summary>
        Public Property TabStripRatio() As Double = 0.5
        Public Property TextTipAppearance() As TipAppearance
        Public Property VisualStyles() As FarPoint.Win.VisualStyles

        ''' <summary>First column shown in the viewport (kept per sheet view; one viewport here).</summary>
        Friend ViewportLeftColumn As Integer
        Friend ViewportTopRow As Integer

        Public Sub SetViewportLeftColumn(ByVal rowViewportIndex As Integer, ByVal columnViewportIndex As Integer, ByVal column As Integer)
            ViewportLeftColumn = Math.Max(column, 0)
            Invalidate()
        End Sub
#End Region

#Region "Templates, printing, Excel (implemented in their own files)"
        Partial Private Sub OpenTemplate(ByVal fileName As String, ByRef done As Boolean)
        End Sub
        Partial Private Sub PrintSheetCore(ByVal sheetIndex As Integer)
        End Sub
        Partial Private Sub SaveExcelCore(ByVal fileName As String, ByVal headers As IncludeHeaders, ByRef done As Boolean)
        End Sub

        ''' <summary>Loads the sheets of a template file. TODO (part 3): OpenTemplate reads the stand-in's XML format.</summary>
        Public Function Open(ByVal fileName As String) As Boolean
            Dim done As Boolean = False
            OpenTemplate(fileName, done)
            Invalidate()
            Return done
        End Function

        ''' <summary>Prints a sheet with its PrintInfo. TODO (part 3): PrintSheetCore lays out pages and previews them.</summary>
        Public Sub PrintSheet(ByVal sheetIndex As Integer)
            PrintSheetCore(sheetIndex)
        End Sub

        ''' <summary>Writes the active sheet to an .xls file; True when written. TODO (part 3): SaveExcelCore.</summary>
        Public Function SaveExcel(ByVal fileName As String, ByVal headers As IncludeHeaders) As Boolean
            Dim done As Boolean = False
            SaveExcelCore(fileName, headers, done)
            Return done
        End Function
#End Region

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

End Namespace
