<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B_HELP3
    Inherits System.Windows.Forms.Form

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

    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B_HELP3))
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.objSearch = New Calvenex.TextSelect()
        Me.btnSearch = New Calvenex.ButtonP1()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlBL = New System.Windows.Forms.Panel()
        Me.btnBR1 = New Calvenex.ButtonP1()
        Me.btnBR2 = New Calvenex.ButtonP1()
        Me.btnBL1 = New Calvenex.ButtonP1()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.vS2 = New Calvenex.SpreadP1()
        Me.vS2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ttpMain = New Calvenex.ToolTipP1()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        InputMap2.Parent = New FarPoint.Win.Spread.InputMap()
        Me.tlpMain.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        CType(Me.vS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Controls.Add(Me.pnlTop, 0, 0)
        Me.tlpMain.Controls.Add(Me.pnlBottom, 0, 2)
        Me.tlpMain.Controls.Add(Me.pnlMiddle, 0, 1)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(1, 1)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 3
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpMain.Size = New System.Drawing.Size(522, 466)
        Me.tlpMain.TabIndex = 0
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlTop.Controls.Add(Me.pnlSearch)
        Me.pnlTop.Controls.Add(Me.objSearch)
        Me.pnlTop.Controls.Add(Me.btnSearch)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTop.Location = New System.Drawing.Point(1, 1)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlTop.Size = New System.Drawing.Size(520, 100)
        Me.pnlTop.TabIndex = 0
        '
        'pnlSearch
        '
        Me.pnlSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSearch.Location = New System.Drawing.Point(4, 31)
        Me.pnlSearch.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlSearch.Size = New System.Drawing.Size(510, 65)
        Me.pnlSearch.TabIndex = 2
        '
        'objSearch
        '
        Me.objSearch.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSearch.ButtonTitle = "검색명칭"
        Me.objSearch.Location = New System.Drawing.Point(4, 4)
        Me.objSearch.Margin = New System.Windows.Forms.Padding(1)
        Me.objSearch.Name = "objSearch"
        Me.objSearch.Size = New System.Drawing.Size(415, 25)
        Me.objSearch.TabIndex = 0
        Me.objSearch.TextBoxConnection = Nothing
        Me.objSearch.TextBoxSource = Nothing
        Me.objSearch.TextBoxSQL = Nothing
        Me.objSearch.TextForeColor = System.Drawing.Color.Empty
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnSearch.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.ImageIndex = 9
        Me.btnSearch.ImageLink = True
        Me.btnSearch.Location = New System.Drawing.Point(424, 4)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(95, 25)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.TabStop = False
        Me.btnSearch.Text = "검 색  "
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlBottom.Controls.Add(Me.pnlBL)
        Me.pnlBottom.Controls.Add(Me.btnBL1)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(1, 433)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlBottom.Size = New System.Drawing.Size(520, 32)
        Me.pnlBottom.TabIndex = 1
        '
        'pnlBL
        '
        Me.pnlBL.Controls.Add(Me.btnBR1)
        Me.pnlBL.Controls.Add(Me.btnBR2)
        Me.pnlBL.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlBL.Location = New System.Drawing.Point(333, 3)
        Me.pnlBL.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlBL.Name = "pnlBL"
        Me.pnlBL.Size = New System.Drawing.Size(184, 26)
        Me.pnlBL.TabIndex = 9
        '
        'btnBR1
        '
        Me.btnBR1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBR1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBR1.Location = New System.Drawing.Point(28, -1)
        Me.btnBR1.Name = "btnBR1"
        Me.btnBR1.Size = New System.Drawing.Size(75, 28)
        Me.btnBR1.TabIndex = 1
        Me.btnBR1.Text = "선택(&S)"
        Me.btnBR1.UseVisualStyleBackColor = True
        '
        'btnBR2
        '
        Me.btnBR2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBR2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBR2.Location = New System.Drawing.Point(109, -1)
        Me.btnBR2.Name = "btnBR2"
        Me.btnBR2.Size = New System.Drawing.Size(75, 28)
        Me.btnBR2.TabIndex = 2
        Me.btnBR2.Text = "닫기(&C)"
        Me.btnBR2.UseVisualStyleBackColor = True
        '
        'btnBL1
        '
        Me.btnBL1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBL1.Location = New System.Drawing.Point(3, 2)
        Me.btnBL1.Name = "btnBL1"
        Me.btnBL1.Size = New System.Drawing.Size(75, 28)
        Me.btnBL1.TabIndex = 0
        Me.btnBL1.TabStop = False
        Me.btnBL1.Text = "추가(&I)"
        Me.btnBL1.UseVisualStyleBackColor = True
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.vS2)
        Me.pnlMiddle.Controls.Add(Me.vS1)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(4, 105)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(514, 324)
        Me.pnlMiddle.TabIndex = 0
        '
        'vS2
        '
        Me.vS2.AccessibleDescription = ""
        Me.vS2.AllowUserFormulas = True
        Me.vS2.BackColor = System.Drawing.SystemColors.Control
        Me.vS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.vS2.Dock = System.Windows.Forms.DockStyle.Right
        Me.vS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.vS2.Location = New System.Drawing.Point(464, 0)
        Me.vS2.Name = "vS2"
        Me.vS2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS2_Sheet1})
        Me.vS2.Size = New System.Drawing.Size(50, 324)
        Me.vS2.TabIndex = 1
        Me.vS2.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectPreviousItem)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectNextItem)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectPreviousPageOfItems)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectNextPageOfItems)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectFirstItem)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectLastItem)
        Me.vS2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.SingleSelect, InputMap1)
        '
        'vS2_Sheet1
        '
        Me.vS2_Sheet1.Reset()
        Me.vS2_Sheet1.SheetName = "Sheet1"
        Me.vS2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS2_Sheet1.ColumnCount = 1
        Me.vS2_Sheet1.RowCount = 41
        Me.vS2_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Calvenex_Blue_001", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, True, False, True, False, False, True, False, False, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vS2_Sheet1.Cells.Get(0, 0).Value = "ALL"
        Me.vS2_Sheet1.Cells.Get(1, 0).Value = "가"
        Me.vS2_Sheet1.Cells.Get(2, 0).Value = "나"
        Me.vS2_Sheet1.Cells.Get(3, 0).Value = "다"
        Me.vS2_Sheet1.Cells.Get(4, 0).Value = "라"
        Me.vS2_Sheet1.Cells.Get(5, 0).Value = "마"
        Me.vS2_Sheet1.Cells.Get(6, 0).Value = "바"
        Me.vS2_Sheet1.Cells.Get(7, 0).Value = "사"
        Me.vS2_Sheet1.Cells.Get(8, 0).Value = "아"
        Me.vS2_Sheet1.Cells.Get(9, 0).Value = "자"
        Me.vS2_Sheet1.Cells.Get(10, 0).Value = "차"
        Me.vS2_Sheet1.Cells.Get(11, 0).Value = "카"
        Me.vS2_Sheet1.Cells.Get(12, 0).Value = "타"
        Me.vS2_Sheet1.Cells.Get(13, 0).Value = "파"
        Me.vS2_Sheet1.Cells.Get(14, 0).Value = "하"
        Me.vS2_Sheet1.Cells.Get(15, 0).Value = "A"
        Me.vS2_Sheet1.Cells.Get(16, 0).Value = "B"
        Me.vS2_Sheet1.Cells.Get(17, 0).Value = "C"
        Me.vS2_Sheet1.Cells.Get(18, 0).Value = "D"
        Me.vS2_Sheet1.Cells.Get(19, 0).Value = "E"
        Me.vS2_Sheet1.Cells.Get(20, 0).Value = "F"
        Me.vS2_Sheet1.Cells.Get(21, 0).Value = "G"
        Me.vS2_Sheet1.Cells.Get(22, 0).Value = "H"
        Me.vS2_Sheet1.Cells.Get(23, 0).Value = "I"
        Me.vS2_Sheet1.Cells.Get(24, 0).Value = "J"
        Me.vS2_Sheet1.Cells.Get(25, 0).Value = "K"
        Me.vS2_Sheet1.Cells.Get(26, 0).Value = "L"
        Me.vS2_Sheet1.Cells.Get(27, 0).Value = "M"
        Me.vS2_Sheet1.Cells.Get(28, 0).Value = "N"
        Me.vS2_Sheet1.Cells.Get(29, 0).Value = "O"
        Me.vS2_Sheet1.Cells.Get(30, 0).Value = "P"
        Me.vS2_Sheet1.Cells.Get(31, 0).Value = "Q"
        Me.vS2_Sheet1.Cells.Get(32, 0).Value = "R"
        Me.vS2_Sheet1.Cells.Get(33, 0).Value = "S"
        Me.vS2_Sheet1.Cells.Get(34, 0).Value = "T"
        Me.vS2_Sheet1.Cells.Get(35, 0).Value = "U"
        Me.vS2_Sheet1.Cells.Get(36, 0).Value = "V"
        Me.vS2_Sheet1.Cells.Get(37, 0).Value = "W"
        Me.vS2_Sheet1.Cells.Get(38, 0).Value = "X"
        Me.vS2_Sheet1.Cells.Get(39, 0).Value = "Y"
        Me.vS2_Sheet1.Cells.Get(40, 0).Value = "Z"
        Me.vS2_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.vS2_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS2_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS2_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS2_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS2_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.vS2_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.vS2_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS2_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS2_Sheet1.Columns.Default.Resizable = True
        TextCellType1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType1.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.vS2_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.vS2_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS2_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS2_Sheet1.Columns.Get(0).Width = 30.0!
        Me.vS2_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS2_Sheet1.DefaultStyle.Locked = False
        Me.vS2_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.vS2_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS2_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS2_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.vS2_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS2_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS2_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.vS2_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS2_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.vS2_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.vS2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vS2_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS2_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS2_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS2_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.vS2_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS2_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS2_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.vS2_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS2_Sheet1.RowHeader.Visible = False
        Me.vS2_Sheet1.Rows.Default.Resizable = False
        Me.vS2_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.vS2_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vS2_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.vS2_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS2_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vS2_Sheet1.SheetCornerStyle.Locked = False
        Me.vS2_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vS2_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'vS1
        '
        Me.vS1.AccessibleDescription = ""
        Me.vS1.AllowUserFormulas = True
        Me.vS1.BackColor = System.Drawing.SystemColors.Control
        Me.vS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.vS1.Location = New System.Drawing.Point(0, 0)
        Me.vS1.Name = "vS1"
        Me.vS1.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Rows
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS1_Sheet1})
        Me.vS1.Size = New System.Drawing.Size(457, 318)
        Me.vS1.TabIndex = 0
        Me.vS1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectPreviousItem)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectNextItem)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToPreviousColumnVisual)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ScrollToNextColumnVisual)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectPreviousPageOfItems)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectNextPageOfItems)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectFirstItem)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.SelectLastItem)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.SingleSelect, InputMap2)
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS1_Sheet1.ColumnCount = 3
        Me.vS1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Calvenex_Blue_001", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, True, False, True, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "코드"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "명칭"
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.Columns.Default.Resizable = True
        Me.vS1_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.vS1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(0).Label = " "
        Me.vS1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(0).Width = 18.0!
        Me.vS1_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.vS1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(1).Label = "코드"
        Me.vS1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.vS1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(2).Label = "명칭"
        Me.vS1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).Width = 329.0!
        Me.vS1_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1_Sheet1.DefaultStyle.Locked = False
        Me.vS1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.vS1_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.vS1_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.vS1_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.vS1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.vS1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vS1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.vS1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.Rows.Default.Resizable = False
        Me.vS1_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.vS1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vS1_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.vS1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.SheetCornerStyle.Locked = False
        Me.vS1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ttpMain
        '
        Me.ttpMain.AutoPopDelay = 5000
        Me.ttpMain.InitialDelay = 500
        Me.ttpMain.IsBalloon = True
        Me.ttpMain.ReshowDelay = 100
        Me.ttpMain.ShowAlways = True
        Me.ttpMain.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttpMain.ToolTipTitle = "Information"
        '
        'B_HELP3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 468)
        Me.ControlBox = False
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "B_HELP3"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "B_HELP3"
        Me.tlpMain.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        CType(Me.vS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SpreadP11 As Calvenex.SpreadP1

    Public WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Public WithEvents pnlMiddle As System.Windows.Forms.Panel
    Public WithEvents ttpMain As Calvenex.ToolTipP1
    Public WithEvents btnSearch As Calvenex.ButtonP1
    Public WithEvents pnlSearch As System.Windows.Forms.Panel
    Public WithEvents pnlTop As System.Windows.Forms.Panel
    Public WithEvents objSearch As Calvenex.TextSelect
    Public WithEvents pnlBottom As System.Windows.Forms.Panel
    Public WithEvents btnBL1 As Calvenex.ButtonP1
    Public WithEvents btnBR1 As Calvenex.ButtonP1
    Public WithEvents btnBR2 As Calvenex.ButtonP1
    Public WithEvents vS2 As Calvenex.SpreadP1
    Public WithEvents vS2_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents pnlBL As System.Windows.Forms.Panel
    Public WithEvents vS1 As Calvenex.SpreadP1
    Public WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
