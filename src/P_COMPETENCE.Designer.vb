<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_COMPETENCE
    Inherits Calvenex.B_PFP1

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim InputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim ImageCellType1 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim ButtonCellType3 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ButtonCellType4 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.objPERSON = New Calvenex.TextSelect()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.vs2 = New Calvenex.SpreadP1()
        Me.vs2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.DateSelect1 = New Calvenex.DateSelect()
        Me.objBUSEO = New System.Windows.Forms.ComboBox()
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap
        Me.pnlTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.vs2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vs2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.DateSelect1)
        Me.pnlTop.Controls.Add(Me.objBUSEO)
        Me.pnlTop.Controls.Add(Me.objPERSON)
        Me.pnlTop.Size = New System.Drawing.Size(862, 68)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPERSON, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objBUSEO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.DateSelect1, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(771, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 62)
        Me.btnSearch.TabIndex = 3
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(91, 62)
        '
        'grpCond
        '
        Me.grpCond.Location = New System.Drawing.Point(98, 90)
        Me.grpCond.Size = New System.Drawing.Size(9, 9)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.vs2)
        Me.pnlMain.Controls.Add(Me.ProgressBar1)
        Me.pnlMain.Location = New System.Drawing.Point(0, 96)
        Me.pnlMain.Size = New System.Drawing.Size(862, 470)
        '
        'objPERSON
        '
        Me.objPERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPERSON.ButtonEnabled = True
        Me.objPERSON.ButtonTitle = "담당자"
        Me.objPERSON.Location = New System.Drawing.Point(98, 35)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(224, 25)
        Me.objPERSON.TabIndex = 2
        Me.objPERSON.TextBoxConnection = Nothing
        Me.objPERSON.TextBoxSource = Nothing
        Me.objPERSON.TextBoxSQL = Nothing
        Me.objPERSON.TextForeColor = System.Drawing.Color.Empty
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ProgressBar1.Location = New System.Drawing.Point(156, 223)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(697, 31)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 10
        '
        'vs2
        '
        Me.vs2.AccessibleDescription = "vs2, Sheet1, Row 0, Column 0, "
        Me.vs2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.vs2.Location = New System.Drawing.Point(843, -53)
        Me.vs2.Name = "vs2"
        Me.vs2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vs2_Sheet1})
        Me.vs2.Size = New System.Drawing.Size(10, 10)
        Me.vs2.TabIndex = 11
        Me.vs2.Visible = False
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.vs2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        '
        'vs2_Sheet1
        '
        Me.vs2_Sheet1.Reset()
        Me.vs2_Sheet1.SheetName = "Sheet1"
        Me.vs2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vs2_Sheet1.Columns.Get(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vs2_Sheet1.Columns.Get(2).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.vs2_Sheet1.Columns.Get(3).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.vs2_Sheet1.Columns.Get(4).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.vs2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vs2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'vS1
        '
        Me.vS1.AccessibleDescription = "vS1, Sheet1, Row 0, Column 0, "
        Me.vS1.BackColor = System.Drawing.SystemColors.Control
        Me.vS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vS1.EditModeReplace = True
        Me.vS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vS1.Location = New System.Drawing.Point(0, 0)
        Me.vS1.Name = "vS1"
        Me.vS1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.vS1.ScrollTipPolicy = FarPoint.Win.Spread.ScrollTipPolicy.Both
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS1_Sheet1})
        Me.vS1.Size = New System.Drawing.Size(862, 470)
        Me.vS1.TabIndex = 12
        Me.vS1.TabStripRatio = 0.6R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vS1.TextTipAppearance = TipAppearance1
        Me.vS1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS1_Sheet1.ColumnCount = 16
        Me.vS1_Sheet1.RowCount = 100
        Me.vS1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Calvenex_Blue_001", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, True, False, True, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vS1_Sheet1.Cells.Get(0, 0).Locked = False
        Me.vS1_Sheet1.Cells.Get(0, 0).Value = ""
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "권한"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "담당코드"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "담당자"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "부서"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "팀"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "과"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "직위"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "ID"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "비밀번호"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 10).ColumnSpan = 3
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "결재 이미지"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 13).Locked = False
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "메뉴그룹"
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.vS1_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.Columns.Default.Resizable = True
        Me.vS1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        ComboBoxCellType1.ItemData = New String() {"", "손익", "생산"}
        ComboBoxCellType1.Items = New String() {"", "손익", "생산"}
        Me.vS1_Sheet1.Columns.Get(0).CellType = ComboBoxCellType1
        Me.vS1_Sheet1.Columns.Get(0).Label = "권한"
        Me.vS1_Sheet1.Columns.Get(0).Width = 68.0!
        Me.vS1_Sheet1.Columns.Get(1).Width = 74.0!
        Me.vS1_Sheet1.Columns.Get(2).AllowAutoSort = True
        Me.vS1_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.Snow
        Me.vS1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).Label = "담당코드"
        Me.vS1_Sheet1.Columns.Get(2).Locked = True
        Me.vS1_Sheet1.Columns.Get(2).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).Width = 72.0!
        Me.vS1_Sheet1.Columns.Get(3).AllowAutoSort = True
        Me.vS1_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.Snow
        TextCellType1.MaxLength = 32000
        Me.vS1_Sheet1.Columns.Get(3).CellType = TextCellType1
        Me.vS1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(3).Label = "담당자"
        Me.vS1_Sheet1.Columns.Get(3).Locked = True
        Me.vS1_Sheet1.Columns.Get(3).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(3).Width = 126.0!
        Me.vS1_Sheet1.Columns.Get(4).AllowAutoSort = True
        Me.vS1_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.Linen
        Me.vS1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(4).Label = "부서"
        Me.vS1_Sheet1.Columns.Get(4).Locked = True
        Me.vS1_Sheet1.Columns.Get(4).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(4).Width = 100.0!
        Me.vS1_Sheet1.Columns.Get(5).AllowAutoSort = True
        Me.vS1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(5).Label = "팀"
        Me.vS1_Sheet1.Columns.Get(5).Locked = True
        Me.vS1_Sheet1.Columns.Get(5).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(5).Visible = False
        Me.vS1_Sheet1.Columns.Get(5).Width = 80.0!
        Me.vS1_Sheet1.Columns.Get(6).AllowAutoSort = True
        Me.vS1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(6).Label = "과"
        Me.vS1_Sheet1.Columns.Get(6).Locked = True
        Me.vS1_Sheet1.Columns.Get(6).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(6).Visible = False
        Me.vS1_Sheet1.Columns.Get(6).Width = 80.0!
        Me.vS1_Sheet1.Columns.Get(7).AllowAutoSort = True
        Me.vS1_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.Linen
        Me.vS1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(7).Label = "직위"
        Me.vS1_Sheet1.Columns.Get(7).Locked = True
        Me.vS1_Sheet1.Columns.Get(7).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(7).Width = 80.0!
        Me.vS1_Sheet1.Columns.Get(8).AllowAutoSort = True
        Me.vS1_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.Snow
        TextCellType2.MaxLength = 20
        Me.vS1_Sheet1.Columns.Get(8).CellType = TextCellType2
        Me.vS1_Sheet1.Columns.Get(8).Label = "ID"
        Me.vS1_Sheet1.Columns.Get(8).Locked = True
        Me.vS1_Sheet1.Columns.Get(8).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(8).Width = 80.0!
        Me.vS1_Sheet1.Columns.Get(9).AllowAutoSort = True
        Me.vS1_Sheet1.Columns.Get(9).BackColor = System.Drawing.Color.Snow
        TextCellType3.MaxLength = 20
        Me.vS1_Sheet1.Columns.Get(9).CellType = TextCellType3
        Me.vS1_Sheet1.Columns.Get(9).Label = "비밀번호"
        Me.vS1_Sheet1.Columns.Get(9).Locked = True
        Me.vS1_Sheet1.Columns.Get(9).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(9).Width = 80.0!
        Me.vS1_Sheet1.Columns.Get(10).AllowAutoSort = True
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "등록"
        ButtonCellType1.TextDown = "등록"
        Me.vS1_Sheet1.Columns.Get(10).CellType = ButtonCellType1
        Me.vS1_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(10).Label = "결재 이미지"
        Me.vS1_Sheet1.Columns.Get(10).Locked = False
        Me.vS1_Sheet1.Columns.Get(10).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(10).Visible = False
        Me.vS1_Sheet1.Columns.Get(10).Width = 30.0!
        Me.vS1_Sheet1.Columns.Get(11).AllowAutoSort = True
        ImageCellType1.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType1.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType1.TransparencyTolerance = 0
        Me.vS1_Sheet1.Columns.Get(11).CellType = ImageCellType1
        Me.vS1_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(11).Locked = True
        Me.vS1_Sheet1.Columns.Get(11).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(11).Visible = False
        Me.vS1_Sheet1.Columns.Get(12).AllowAutoSort = True
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "삭제"
        ButtonCellType2.TextDown = "삭제"
        Me.vS1_Sheet1.Columns.Get(12).CellType = ButtonCellType2
        Me.vS1_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(12).Locked = False
        Me.vS1_Sheet1.Columns.Get(12).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(12).Visible = False
        Me.vS1_Sheet1.Columns.Get(12).Width = 30.0!
        Me.vS1_Sheet1.Columns.Get(13).AllowAutoSort = True
        ButtonCellType3.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType3.Text = "선택"
        Me.vS1_Sheet1.Columns.Get(13).CellType = ButtonCellType3
        Me.vS1_Sheet1.Columns.Get(13).Label = "메뉴그룹"
        Me.vS1_Sheet1.Columns.Get(13).Locked = False
        Me.vS1_Sheet1.Columns.Get(13).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(13).Visible = False
        Me.vS1_Sheet1.Columns.Get(13).Width = 31.0!
        Me.vS1_Sheet1.Columns.Get(14).AllowAutoSort = True
        Me.vS1_Sheet1.Columns.Get(14).CellType = TextCellType4
        Me.vS1_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(14).Locked = True
        Me.vS1_Sheet1.Columns.Get(14).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(14).Visible = False
        Me.vS1_Sheet1.Columns.Get(14).Width = 95.0!
        Me.vS1_Sheet1.Columns.Get(15).AllowAutoSort = True
        ButtonCellType4.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType4.Text = "삭제"
        Me.vS1_Sheet1.Columns.Get(15).CellType = ButtonCellType4
        Me.vS1_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(15).Locked = False
        Me.vS1_Sheet1.Columns.Get(15).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(15).Visible = False
        Me.vS1_Sheet1.Columns.Get(15).Width = 30.0!
        TextCellType5.MaxLength = 32000
        Me.vS1_Sheet1.DefaultStyle.CellType = TextCellType5
        Me.vS1_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1_Sheet1.DefaultStyle.Locked = False
        Me.vS1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.vS1_Sheet1.DefaultStyle.Renderer = TextCellType5
        Me.vS1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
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
        Me.vS1_Sheet1.Rows.Default.Height = 45.0!
        Me.vS1_Sheet1.Rows.Default.Resizable = False
        Me.vS1_Sheet1.Rows.Get(6).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(7).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(8).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(9).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(10).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(11).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(12).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(13).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(14).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(15).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(16).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(17).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(18).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(19).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(20).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(21).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(22).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(23).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(24).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(25).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(26).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(27).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(28).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(29).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(30).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(31).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(32).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(33).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(34).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(35).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(36).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(37).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(38).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(39).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(40).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(41).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(42).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(43).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(44).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(45).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(46).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(47).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(48).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(49).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(50).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(51).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(52).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(53).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(54).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(55).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(56).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(57).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(58).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(59).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(60).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(61).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(62).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(63).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(64).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(65).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(66).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(67).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(68).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(69).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(70).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(71).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(72).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(73).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(74).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(75).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(76).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(77).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(78).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(79).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(80).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(81).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(82).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(83).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(84).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(85).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(86).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(87).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(88).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(89).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(90).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(91).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(92).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(93).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(94).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(95).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(96).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(97).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(98).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vS1_Sheet1.Rows.Get(99).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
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
        'DateSelect1
        '
        Me.DateSelect1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.DateSelect1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DateSelect1.ButtonEnabled = False
        Me.DateSelect1.ButtonTitle = "부서"
        Me.DateSelect1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DateSelect1.Location = New System.Drawing.Point(98, 4)
        Me.DateSelect1.Margin = New System.Windows.Forms.Padding(1)
        Me.DateSelect1.Name = "DateSelect1"
        Me.DateSelect1.SDATE = New Date(2006, 9, 19, 0, 0, 0, 0)
        Me.DateSelect1.Size = New System.Drawing.Size(80, 25)
        Me.DateSelect1.TabIndex = 35
        '
        'objBUSEO
        '
        Me.objBUSEO.FormattingEnabled = True
        Me.objBUSEO.Location = New System.Drawing.Point(179, 6)
        Me.objBUSEO.Name = "objBUSEO"
        Me.objBUSEO.Size = New System.Drawing.Size(143, 20)
        Me.objBUSEO.TabIndex = 1
        '
        'P_COMPETENCE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(862, 566)
        Me.Name = "P_COMPETENCE"
        Me.Text = "[권한설정]"
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.grpCond, 0)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.vs2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vs2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents objPERSON As Calvenex.TextSelect
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vs2 As Calvenex.SpreadP1
    Friend WithEvents vs2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents DateSelect1 As Calvenex.DateSelect
    Friend WithEvents objBUSEO As System.Windows.Forms.ComboBox
End Class
