<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class I_BUYER
    Inherits Calvenex.B_ISUD0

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
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlMain3 = New Calvenex.PanelP1()
        Me.objOrdChk = New Calvenex.RadioSelect()
        Me.objREMK = New Calvenex.TextSelect()
        Me.objXCHK = New Calvenex.RadioSelect()
        Me.pnlMain2 = New Calvenex.PanelP1()
        Me.objBNAME = New Calvenex.TextSelect()
        Me.pnlMain1 = New Calvenex.PanelP1()
        Me.objBUYER = New Calvenex.MaskSelect()
        Me.pnlMain4 = New Calvenex.PanelP1()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelP11 = New Calvenex.PanelP1()
        Me.lblDesc = New Calvenex.LabelP1()
        InputMap3 = New FarPoint.Win.Spread.InputMap()
        InputMap3.Parent = New FarPoint.Win.Spread.InputMap()
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.pnlMain3.SuspendLayout()
        Me.pnlMain2.SuspendLayout()
        Me.pnlMain1.SuspendLayout()
        Me.pnlMain4.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelP11.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.pnlMain4)
        Me.pnlMiddle.Controls.Add(Me.pnlMain3)
        Me.pnlMiddle.Controls.Add(Me.pnlMain2)
        Me.pnlMiddle.Controls.Add(Me.pnlMain1)
        Me.pnlMiddle.Size = New System.Drawing.Size(537, 479)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(0, 479)
        Me.pnlBottom.Size = New System.Drawing.Size(537, 32)
        '
        'btnBL1
        '
        Me.btnBL1.Visible = False
        '
        'pnlBL
        '
        Me.pnlBL.Location = New System.Drawing.Point(350, 3)
        '
        'pnlMain3
        '
        Me.pnlMain3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain3.Controls.Add(Me.objOrdChk)
        Me.pnlMain3.Controls.Add(Me.objREMK)
        Me.pnlMain3.Controls.Add(Me.objXCHK)
        Me.pnlMain3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain3.Location = New System.Drawing.Point(3, 64)
        Me.pnlMain3.Name = "pnlMain3"
        Me.pnlMain3.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain3.Size = New System.Drawing.Size(531, 57)
        Me.pnlMain3.TabIndex = 2
        '
        'objOrdChk
        '
        Me.objOrdChk.ButtonTitle = "구분"
        Me.objOrdChk.Data = "Position;Special"
        Me.objOrdChk.Location = New System.Drawing.Point(266, 2)
        Me.objOrdChk.Margin = New System.Windows.Forms.Padding(1)
        Me.objOrdChk.Name = "objOrdChk"
        Me.objOrdChk.SelectIndex = 1
        Me.objOrdChk.Size = New System.Drawing.Size(260, 25)
        Me.objOrdChk.TabIndex = 2
        '
        'objREMK
        '
        Me.objREMK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objREMK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objREMK.ButtonTitle = "비고"
        Me.objREMK.Location = New System.Drawing.Point(3, 29)
        Me.objREMK.Margin = New System.Windows.Forms.Padding(1)
        Me.objREMK.Name = "objREMK"
        Me.objREMK.Size = New System.Drawing.Size(524, 25)
        Me.objREMK.TabIndex = 1
        Me.objREMK.TextBoxConnection = Nothing
        Me.objREMK.TextBoxSource = Nothing
        Me.objREMK.TextBoxSQL = Nothing
        Me.objREMK.TextForeColor = System.Drawing.Color.Empty
        Me.objREMK.TextMaxLength = 50
        '
        'objXCHK
        '
        Me.objXCHK.ButtonTitle = "사용"
        Me.objXCHK.Data = "유;무"
        Me.objXCHK.Location = New System.Drawing.Point(3, 2)
        Me.objXCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objXCHK.Name = "objXCHK"
        Me.objXCHK.SelectIndex = 1
        Me.objXCHK.Size = New System.Drawing.Size(261, 25)
        Me.objXCHK.TabIndex = 0
        '
        'pnlMain2
        '
        Me.pnlMain2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain2.Controls.Add(Me.objBNAME)
        Me.pnlMain2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain2.Location = New System.Drawing.Point(3, 34)
        Me.pnlMain2.Name = "pnlMain2"
        Me.pnlMain2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain2.Size = New System.Drawing.Size(531, 30)
        Me.pnlMain2.TabIndex = 1
        '
        'objBNAME
        '
        Me.objBNAME.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objBNAME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objBNAME.ButtonTitle = "바이어명"
        Me.objBNAME.Location = New System.Drawing.Point(3, 2)
        Me.objBNAME.Margin = New System.Windows.Forms.Padding(1)
        Me.objBNAME.Name = "objBNAME"
        Me.objBNAME.Size = New System.Drawing.Size(523, 25)
        Me.objBNAME.TabIndex = 0
        Me.objBNAME.TextBoxConnection = Nothing
        Me.objBNAME.TextBoxSource = Nothing
        Me.objBNAME.TextBoxSQL = Nothing
        Me.objBNAME.TextForeColor = System.Drawing.Color.Empty
        Me.objBNAME.TextMaxLength = 50
        '
        'pnlMain1
        '
        Me.pnlMain1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain1.Controls.Add(Me.objBUYER)
        Me.pnlMain1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain1.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain1.Name = "pnlMain1"
        Me.pnlMain1.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain1.Size = New System.Drawing.Size(531, 31)
        Me.pnlMain1.TabIndex = 0
        '
        'objBUYER
        '
        Me.objBUYER.ButtonTitle = "바이어코드"
        Me.objBUYER.Location = New System.Drawing.Point(2, 2)
        Me.objBUYER.Margin = New System.Windows.Forms.Padding(1)
        Me.objBUYER.Name = "objBUYER"
        Me.objBUYER.Size = New System.Drawing.Size(261, 25)
        Me.objBUYER.TabIndex = 0
        Me.objBUYER.TextForeColor = System.Drawing.Color.Empty
        Me.objBUYER.TextMask = "000000"
        '
        'pnlMain4
        '
        Me.pnlMain4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain4.Controls.Add(Me.vS1)
        Me.pnlMain4.Controls.Add(Me.PanelP11)
        Me.pnlMain4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain4.Location = New System.Drawing.Point(3, 121)
        Me.pnlMain4.Name = "pnlMain4"
        Me.pnlMain4.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain4.Size = New System.Drawing.Size(531, 355)
        Me.pnlMain4.TabIndex = 3
        '
        'vS1
        '
        Me.vS1.AccessibleDescription = "vS1, Sheet1, Row 0, Column 0, "
        Me.vS1.AllowEditOverflow = True
        Me.vS1.BackColor = System.Drawing.SystemColors.Control
        Me.vS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vS1.EditModeReplace = True
        Me.vS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vS1.Location = New System.Drawing.Point(1, 25)
        Me.vS1.Name = "vS1"
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS1_Sheet1})
        Me.vS1.Size = New System.Drawing.Size(529, 329)
        Me.vS1.TabIndex = 2
        Me.vS1.TabStripRatio = 0.6R
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vS1.TextTipAppearance = TipAppearance2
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
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS1_Sheet1.ColumnCount = 1
        Me.vS1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, True, False, True, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Division"
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vS1_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatSolid)
        Me.vS1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vS1_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatSolid)
        Me.vS1_Sheet1.Columns.Default.Resizable = True
        Me.vS1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        TextCellType2.MaxLength = 50
        Me.vS1_Sheet1.Columns.Get(0).CellType = TextCellType2
        Me.vS1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(0).Label = "Division"
        Me.vS1_Sheet1.Columns.Get(0).Locked = False
        Me.vS1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(0).Width = 472.0!
        Me.vS1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.vS1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.vS1_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.vS1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vS1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vS1_Sheet1.RowHeader.Columns.Get(0).Width = 39.0!
        Me.vS1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vS1_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.vS1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vS1_Sheet1.Rows.Default.Resizable = False
        Me.vS1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vS1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vS1_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatSolid)
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelP11
        '
        Me.PanelP11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelP11.Controls.Add(Me.lblDesc)
        Me.PanelP11.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelP11.Location = New System.Drawing.Point(1, 1)
        Me.PanelP11.Name = "PanelP11"
        Me.PanelP11.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelP11.Size = New System.Drawing.Size(529, 24)
        Me.PanelP11.TabIndex = 0
        '
        'lblDesc
        '
        Me.lblDesc.AutoSize = True
        Me.lblDesc.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblDesc.ForeColor = System.Drawing.Color.Red
        Me.lblDesc.Location = New System.Drawing.Point(4, 7)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(295, 12)
        Me.lblDesc.TabIndex = 0
        Me.lblDesc.Text = "[ 라인삭제 : DELETE ] [ 라인추가 : INSERT ]"
        '
        'I_BUYER
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(537, 511)
        Me.Name = "I_BUYER"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlMiddle, 0)
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.pnlMain3.ResumeLayout(False)
        Me.pnlMain2.ResumeLayout(False)
        Me.pnlMain1.ResumeLayout(False)
        Me.pnlMain4.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelP11.ResumeLayout(False)
        Me.PanelP11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain3 As Calvenex.PanelP1
    Friend WithEvents objREMK As Calvenex.TextSelect
    Friend WithEvents objXCHK As Calvenex.RadioSelect
    Friend WithEvents pnlMain2 As Calvenex.PanelP1
    Friend WithEvents objBNAME As Calvenex.TextSelect
    Friend WithEvents pnlMain1 As Calvenex.PanelP1
    Friend WithEvents objBUYER As Calvenex.MaskSelect
    Friend WithEvents pnlMain4 As Calvenex.PanelP1
    Friend WithEvents lblDesc As Calvenex.LabelP1
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PanelP11 As Calvenex.PanelP1
    Friend WithEvents objOrdChk As Calvenex.RadioSelect
End Class
