<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class H_ORDER
    Inherits B_HELP1

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'These are Windows Forms Designer procedures.
    'They may be modified using the Windows Forms Designer.  
    'Do not modify them using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.objGCODE = New Calvenex.MultiSelect()
        Me.objBUYER = New Calvenex.MultiSelect()
        Me.objPONO = New Calvenex.TextSelect()
        Me.objPOTCD = New Calvenex.TextSelect()
        Me.objFILENO = New Calvenex.TextSelect()
        Me.objSTYLE = New Calvenex.TextSelect()
        Me.objPERSON = New Calvenex.TextSelect()
        Me.objFCHK = New Calvenex.CheckSelect()
        InputMap3 = New FarPoint.Win.Spread.InputMap()
        InputMap3.Parent = New FarPoint.Win.Spread.InputMap()
        Me.grpCond.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlbottom.SuspendLayout()
        Me.pnlmiddle.SuspendLayout()
        Me.pnlbl.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.objFCHK)
        Me.grpCond.Controls.Add(Me.objPOTCD)
        Me.grpCond.Controls.Add(Me.objPONO)
        Me.grpCond.Controls.Add(Me.objGCODE)
        Me.grpCond.Controls.Add(Me.objBUYER)
        Me.grpCond.Location = New System.Drawing.Point(103, 40)
        Me.grpCond.Size = New System.Drawing.Size(419, 155)
        Me.ttpMain.SetToolTip(Me.grpCond, "검색조건을 선택합니다")
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.objPERSON)
        Me.pnlTop.Controls.Add(Me.objSTYLE)
        Me.pnlTop.Controls.Add(Me.objFILENO)
        Me.pnlTop.Size = New System.Drawing.Size(858, 38)
        Me.pnlTop.Controls.SetChildIndex(Me.btnsearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btncond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objFILENO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTYLE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPERSON, 0)
        '
        'btnsearch
        '
        Me.btnsearch.Location = New System.Drawing.Point(758, 3)
        Me.btnsearch.Size = New System.Drawing.Size(90, 29)
        '
        'btncond
        '
        Me.btncond.Location = New System.Drawing.Point(3, 5)
        '
        'pnlbottom
        '
        Me.pnlbottom.Location = New System.Drawing.Point(1, 546)
        Me.pnlbottom.Size = New System.Drawing.Size(858, 32)
        '
        'btnbL1
        '
        Me.btnbL1.Visible = False
        '
        'pnlmiddle
        '
        Me.pnlmiddle.Controls.Add(Me.vS1)
        Me.pnlmiddle.Location = New System.Drawing.Point(1, 39)
        Me.pnlmiddle.Size = New System.Drawing.Size(858, 507)
        '
        'pnlbl
        '
        Me.pnlbl.Location = New System.Drawing.Point(671, 3)
        '
        'vS1
        '
        Me.vS1.AccessibleDescription = "vS1, Sheet1, Row 0, Column 0, "
        Me.vS1.AllowUserFormulas = True
        Me.vS1.BackColor = System.Drawing.SystemColors.Control
        Me.vS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vS1.EditModeReplace = True
        Me.vS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vS1.Location = New System.Drawing.Point(0, 0)
        Me.vS1.MoveActiveOnFocus = False
        Me.vS1.Name = "vS1"
        Me.vS1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.vS1.ScrollTipPolicy = FarPoint.Win.Spread.ScrollTipPolicy.Both
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS1_Sheet1})
        Me.vS1.Size = New System.Drawing.Size(858, 507)
        Me.vS1.TabIndex = 4
        Me.vS1.TabStripRatio = 0.6R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vS1.TextTipAppearance = TipAppearance1
        Me.vS1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS1_Sheet1.ColumnCount = 11
        Me.vS1_Sheet1.ColumnHeader.RowCount = 2
        Me.vS1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Calvenex_Blue_001", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, True, False, True, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ORDER #"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "접수일"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "납기일"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Vender"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "바이어"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "원사명"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "S/#"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "PO #"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "담당자"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "부서"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 10).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "상태"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "코드"
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.Columns.Default.Resizable = True
        Me.vS1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.vS1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(0).Label = "코드"
        Me.vS1_Sheet1.Columns.Get(0).Locked = True
        Me.vS1_Sheet1.Columns.Get(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.vS1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(0).Width = 95.0!
        TextCellType2.MaxLength = 32000
        Me.vS1_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.vS1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(1).Locked = True
        Me.vS1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(1).Visible = False
        Me.vS1_Sheet1.Columns.Get(1).Width = 44.0!
        Me.vS1_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.vS1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).Locked = True
        Me.vS1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).Visible = False
        Me.vS1_Sheet1.Columns.Get(2).Width = 44.0!
        Me.vS1_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.vS1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(3).Locked = True
        Me.vS1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(3).Width = 141.0!
        Me.vS1_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.vS1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(4).Locked = True
        Me.vS1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(4).Width = 87.0!
        Me.vS1_Sheet1.Columns.Get(5).Width = 160.0!
        Me.vS1_Sheet1.Columns.Get(6).CellType = TextCellType6
        Me.vS1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(6).Locked = True
        Me.vS1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(6).Width = 150.0!
        Me.vS1_Sheet1.Columns.Get(7).CellType = TextCellType7
        Me.vS1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(7).Locked = True
        Me.vS1_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(7).Visible = False
        Me.vS1_Sheet1.Columns.Get(7).Width = 78.0!
        Me.vS1_Sheet1.Columns.Get(8).CellType = TextCellType8
        Me.vS1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(8).Locked = True
        Me.vS1_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(9).CellType = TextCellType9
        Me.vS1_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(9).Locked = True
        Me.vS1_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(9).Width = 70.0!
        Me.vS1_Sheet1.Columns.Get(10).CellType = TextCellType10
        Me.vS1_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(10).Width = 36.0!
        TextCellType11.MaxLength = 32000
        Me.vS1_Sheet1.DefaultStyle.CellType = TextCellType11
        Me.vS1_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1_Sheet1.DefaultStyle.Locked = False
        Me.vS1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.vS1_Sheet1.DefaultStyle.Renderer = TextCellType11
        Me.vS1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.vS1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.vS1_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.vS1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vS1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.RowHeader.Columns.Get(0).Width = 39.0!
        Me.vS1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.vS1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.Rows.Default.Resizable = False
        Me.vS1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vS1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.SheetCornerStyle.Locked = False
        Me.vS1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'objGCODE
        '
        Me.objGCODE.ButtonTitle = "Vender"
        Me.objGCODE.CheckBoxEnabled = True
        Me.objGCODE.CheckBoxTitle = "전체"
        Me.objGCODE.Location = New System.Drawing.Point(2, 16)
        Me.objGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE.Name = "objGCODE"
        Me.objGCODE.SelectTitle = "다중"
        Me.objGCODE.Size = New System.Drawing.Size(415, 25)
        Me.objGCODE.TabIndex = 0
        '
        'objBUYER
        '
        Me.objBUYER.ButtonTitle = "바이어"
        Me.objBUYER.CheckBoxEnabled = True
        Me.objBUYER.CheckBoxTitle = "전체"
        Me.objBUYER.Location = New System.Drawing.Point(2, 43)
        Me.objBUYER.Margin = New System.Windows.Forms.Padding(1)
        Me.objBUYER.Name = "objBUYER"
        Me.objBUYER.SelectTitle = "다중"
        Me.objBUYER.Size = New System.Drawing.Size(415, 25)
        Me.objBUYER.TabIndex = 1
        '
        'objPONO
        '
        Me.objPONO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPONO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPONO.ButtonTitle = "P.O#"
        Me.objPONO.Location = New System.Drawing.Point(2, 70)
        Me.objPONO.Margin = New System.Windows.Forms.Padding(1)
        Me.objPONO.Name = "objPONO"
        Me.objPONO.Size = New System.Drawing.Size(415, 25)
        Me.objPONO.TabIndex = 3
        Me.objPONO.TextBoxConnection = Nothing
        Me.objPONO.TextBoxSource = Nothing
        Me.objPONO.TextBoxSQL = Nothing
        Me.objPONO.TextForeColor = System.Drawing.Color.Empty
        '
        'objPOTCD
        '
        Me.objPOTCD.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPOTCD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPOTCD.ButtonEnabled = True
        Me.objPOTCD.ButtonTitle = "부서"
        Me.objPOTCD.Location = New System.Drawing.Point(2, 97)
        Me.objPOTCD.Margin = New System.Windows.Forms.Padding(1)
        Me.objPOTCD.Name = "objPOTCD"
        Me.objPOTCD.Size = New System.Drawing.Size(415, 25)
        Me.objPOTCD.TabIndex = 4
        Me.objPOTCD.TextBoxConnection = Nothing
        Me.objPOTCD.TextBoxSource = Nothing
        Me.objPOTCD.TextBoxSQL = Nothing
        Me.objPOTCD.TextForeColor = System.Drawing.Color.Empty
        '
        'objFILENO
        '
        Me.objFILENO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objFILENO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objFILENO.ButtonTitle = "ORDER #"
        Me.objFILENO.Location = New System.Drawing.Point(102, 6)
        Me.objFILENO.Margin = New System.Windows.Forms.Padding(1)
        Me.objFILENO.Name = "objFILENO"
        Me.objFILENO.Size = New System.Drawing.Size(187, 25)
        Me.objFILENO.TabIndex = 10
        Me.objFILENO.TextBoxConnection = Nothing
        Me.objFILENO.TextBoxSource = Nothing
        Me.objFILENO.TextBoxSQL = Nothing
        Me.objFILENO.TextForeColor = System.Drawing.Color.Empty
        '
        'objSTYLE
        '
        Me.objSTYLE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTYLE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTYLE.ButtonTitle = "S/#"
        Me.objSTYLE.Location = New System.Drawing.Point(291, 6)
        Me.objSTYLE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTYLE.Name = "objSTYLE"
        Me.objSTYLE.Size = New System.Drawing.Size(214, 25)
        Me.objSTYLE.TabIndex = 11
        Me.objSTYLE.TextBoxConnection = Nothing
        Me.objSTYLE.TextBoxSource = Nothing
        Me.objSTYLE.TextBoxSQL = Nothing
        Me.objSTYLE.TextForeColor = System.Drawing.Color.Empty
        '
        'objPERSON
        '
        Me.objPERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPERSON.ButtonEnabled = True
        Me.objPERSON.ButtonTitle = "담당자"
        Me.objPERSON.Location = New System.Drawing.Point(507, 6)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(153, 25)
        Me.objPERSON.TabIndex = 12
        Me.objPERSON.TextBoxConnection = Nothing
        Me.objPERSON.TextBoxSource = Nothing
        Me.objPERSON.TextBoxSQL = Nothing
        Me.objPERSON.TextForeColor = System.Drawing.Color.Empty
        '
        'objFCHK
        '
        Me.objFCHK.ButtonEnabled = False
        Me.objFCHK.ButtonTitle = "상태"
        Me.objFCHK.Data = "진행;완료"
        Me.objFCHK.Location = New System.Drawing.Point(2, 124)
        Me.objFCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objFCHK.Name = "objFCHK"
        Me.objFCHK.Size = New System.Drawing.Size(415, 24)
        Me.objFCHK.TabIndex = 9
        '
        'H_ORDER
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(860, 579)
        Me.Name = "H_ORDER"
        Me.grpCond.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlbottom.ResumeLayout(False)
        Me.pnlmiddle.ResumeLayout(False)
        Me.pnlbl.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents vS1 As SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objGCODE As MultiSelect
    Friend WithEvents objBUYER As MultiSelect
    Friend WithEvents objPONO As TextSelect
    Friend WithEvents objPOTCD As TextSelect
    Friend WithEvents objFILENO As TextSelect
    Friend WithEvents objSTYLE As TextSelect
    Friend WithEvents objPERSON As TextSelect
    Friend WithEvents objFCHK As CheckSelect
End Class
