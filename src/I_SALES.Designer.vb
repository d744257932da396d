<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I_SALES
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
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlMain1 = New Calvenex.PanelP1()
        Me.objYEAR = New Calvenex.ComboSelect()
        Me.pnlMain2 = New Calvenex.PanelP1()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.OBJPSEL = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New Calvenex.ButtonP1()
        Me.OBJK4471 = New Calvenex.TextSelect()
        Me.pnlMain4 = New Calvenex.PanelP1()
        Me.vs1 = New Calvenex.SpreadP1()
        Me.vs1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.pnlMain1.SuspendLayout()
        Me.pnlMain2.SuspendLayout()
        Me.pnlMain4.SuspendLayout()
        CType(Me.vs1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vs1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.pnlMain4)
        Me.pnlMiddle.Controls.Add(Me.pnlMain2)
        Me.pnlMiddle.Controls.Add(Me.pnlMain1)
        Me.pnlMiddle.Size = New System.Drawing.Size(1580, 560)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(0, 560)
        Me.pnlBottom.Size = New System.Drawing.Size(1580, 32)
        '
        'pnlBL
        '
        Me.pnlBL.Location = New System.Drawing.Point(1393, 3)
        '
        'pnlMain1
        '
        Me.pnlMain1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain1.Controls.Add(Me.objYEAR)
        Me.pnlMain1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain1.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain1.Name = "pnlMain1"
        Me.pnlMain1.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain1.Size = New System.Drawing.Size(1574, 31)
        Me.pnlMain1.TabIndex = 0
        '
        'objYEAR
        '
        Me.objYEAR.ButtonTitle = "년월"
        Me.objYEAR.Data = ""
        Me.objYEAR.Location = New System.Drawing.Point(2, 2)
        Me.objYEAR.Margin = New System.Windows.Forms.Padding(1)
        Me.objYEAR.Name = "objYEAR"
        Me.objYEAR.Size = New System.Drawing.Size(196, 25)
        Me.objYEAR.TabIndex = 1
        '
        'pnlMain2
        '
        Me.pnlMain2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain2.Controls.Add(Me.Button2)
        Me.pnlMain2.Controls.Add(Me.OBJPSEL)
        Me.pnlMain2.Controls.Add(Me.btnSearch)
        Me.pnlMain2.Controls.Add(Me.OBJK4471)
        Me.pnlMain2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain2.Location = New System.Drawing.Point(3, 34)
        Me.pnlMain2.Name = "pnlMain2"
        Me.pnlMain2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain2.Size = New System.Drawing.Size(1574, 34)
        Me.pnlMain2.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(79, 26)
        Me.Button2.TabIndex = 74
        Me.Button2.Text = "작업구분"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OBJPSEL
        '
        Me.OBJPSEL.FormattingEnabled = True
        Me.OBJPSEL.Location = New System.Drawing.Point(85, 7)
        Me.OBJPSEL.Name = "OBJPSEL"
        Me.OBJPSEL.Size = New System.Drawing.Size(218, 20)
        Me.OBJPSEL.TabIndex = 73
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(610, 4)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(104, 28)
        Me.btnSearch.TabIndex = 62
        Me.btnSearch.Text = "기준적용"
        Me.ttpMain.SetToolTip(Me.btnSearch, "일자적용")
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'OBJK4471
        '
        Me.OBJK4471.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OBJK4471.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OBJK4471.ButtonEnabled = True
        Me.OBJK4471.ButtonTitle = "부서"
        Me.OBJK4471.Location = New System.Drawing.Point(307, 4)
        Me.OBJK4471.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJK4471.Name = "OBJK4471"
        Me.OBJK4471.Size = New System.Drawing.Size(299, 25)
        Me.OBJK4471.TabIndex = 60
        Me.OBJK4471.TextBoxConnection = Nothing
        Me.OBJK4471.TextBoxSource = Nothing
        Me.OBJK4471.TextBoxSQL = Nothing
        Me.OBJK4471.TextForeColor = System.Drawing.Color.Empty
        '
        'pnlMain4
        '
        Me.pnlMain4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain4.Controls.Add(Me.vs1)
        Me.pnlMain4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain4.Location = New System.Drawing.Point(3, 68)
        Me.pnlMain4.Name = "pnlMain4"
        Me.pnlMain4.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain4.Size = New System.Drawing.Size(1574, 489)
        Me.pnlMain4.TabIndex = 2
        '
        'vs1
        '
        Me.vs1.AccessibleDescription = "vs1, Sheet1, Row 0, Column 0, "
        Me.vs1.BackColor = System.Drawing.SystemColors.Control
        Me.vs1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs1.EditModeReplace = True
        Me.vs1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vs1.Location = New System.Drawing.Point(1, 1)
        Me.vs1.Name = "vs1"
        Me.vs1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vs1_Sheet1})
        Me.vs1.Size = New System.Drawing.Size(1572, 487)
        Me.vs1.TabIndex = 4
        Me.vs1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.AsNeeded
        Me.vs1.TabStripRatio = 0.599774520856821R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vs1.TextTipAppearance = TipAppearance1
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vs1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        '
        'vs1_Sheet1
        '
        Me.vs1_Sheet1.Reset()
        Me.vs1_Sheet1.SheetName = "Sheet1"
        Me.vs1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vs1_Sheet1.ColumnCount = 17
        Me.vs1_Sheet1.ColumnHeader.RowCount = 3
        Me.vs1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Calvenex_Blue_001", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, True, False, True, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vs1_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.vs1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vs1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vs1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vs1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vs1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 3
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "날짜"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 3
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "작업구분"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 3
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "부서"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 14
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "매출"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "야드"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 10).ForeColor = System.Drawing.SystemColors.Window
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 3).ColumnSpan = 14
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "매출"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "재고증감"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "오더수주금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "필요금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 5).Value = "입고금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 6).Value = "생산금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 7).Value = "출고금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 8).Value = "청구금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 9).Value = "이월청구금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 10).ForeColor = System.Drawing.Color.White
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 10).Value = "청구금계"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 11).Value = "입금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 12).Value = "미수금계"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 13).Value = "정상미수금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 14).Value = "당월미수금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 15).Value = "장기미수금"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 16).Value = "악성미수금"
        Me.vs1_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.vs1_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vs1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vs1_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vs1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vs1_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vs1_Sheet1.Columns.Default.Resizable = True
        Me.vs1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vs1_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.White
        Me.vs1_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.vs1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vs1_Sheet1.Columns.Get(0).Locked = True
        Me.vs1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vs1_Sheet1.Columns.Get(0).Width = 130.0!
        Me.vs1_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.vs1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vs1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vs1_Sheet1.Columns.Get(1).Width = 130.0!
        Me.vs1_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.vs1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vs1_Sheet1.Columns.Get(2).Locked = True
        Me.vs1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vs1_Sheet1.Columns.Get(2).Width = 130.0!
        NumberCellType1.DecimalSeparator = "."
        NumberCellType1.NegativeRed = True
        NumberCellType1.Separator = ","
        NumberCellType1.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(3).CellType = NumberCellType1
        Me.vs1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(3).Label = "오더수주금"
        Me.vs1_Sheet1.Columns.Get(3).Locked = False
        Me.vs1_Sheet1.Columns.Get(3).Width = 85.0!
        NumberCellType2.DecimalSeparator = "."
        NumberCellType2.NegativeRed = True
        NumberCellType2.Separator = ","
        NumberCellType2.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(4).CellType = NumberCellType2
        Me.vs1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(4).Label = "필요금"
        Me.vs1_Sheet1.Columns.Get(4).Locked = False
        Me.vs1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vs1_Sheet1.Columns.Get(4).Width = 85.0!
        NumberCellType3.DecimalSeparator = "."
        NumberCellType3.NegativeRed = True
        NumberCellType3.Separator = ","
        NumberCellType3.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(5).CellType = NumberCellType3
        Me.vs1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(5).Label = "입고금"
        Me.vs1_Sheet1.Columns.Get(5).Locked = False
        Me.vs1_Sheet1.Columns.Get(5).Width = 85.0!
        NumberCellType4.DecimalSeparator = "."
        NumberCellType4.NegativeRed = True
        NumberCellType4.Separator = ","
        NumberCellType4.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(6).CellType = NumberCellType4
        Me.vs1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(6).Label = "생산금"
        Me.vs1_Sheet1.Columns.Get(6).Locked = False
        Me.vs1_Sheet1.Columns.Get(6).Width = 85.0!
        NumberCellType5.DecimalSeparator = "."
        NumberCellType5.NegativeRed = True
        NumberCellType5.Separator = ","
        NumberCellType5.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(7).CellType = NumberCellType5
        Me.vs1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(7).Label = "출고금"
        Me.vs1_Sheet1.Columns.Get(7).Locked = False
        Me.vs1_Sheet1.Columns.Get(7).Width = 85.0!
        NumberCellType6.DecimalSeparator = "."
        NumberCellType6.NegativeRed = True
        NumberCellType6.Separator = ","
        NumberCellType6.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(8).CellType = NumberCellType6
        Me.vs1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(8).Label = "청구금"
        Me.vs1_Sheet1.Columns.Get(8).Locked = False
        Me.vs1_Sheet1.Columns.Get(8).Width = 85.0!
        NumberCellType7.DecimalSeparator = "."
        NumberCellType7.NegativeRed = True
        NumberCellType7.Separator = ","
        NumberCellType7.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(9).CellType = NumberCellType7
        Me.vs1_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(9).Label = "이월청구금"
        Me.vs1_Sheet1.Columns.Get(9).Locked = True
        Me.vs1_Sheet1.Columns.Get(9).Width = 85.0!
        NumberCellType8.DecimalSeparator = "."
        NumberCellType8.NegativeRed = True
        NumberCellType8.Separator = ","
        NumberCellType8.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(10).CellType = NumberCellType8
        Me.vs1_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(10).Label = "청구금계"
        Me.vs1_Sheet1.Columns.Get(10).Locked = True
        Me.vs1_Sheet1.Columns.Get(10).Width = 85.0!
        NumberCellType9.DecimalSeparator = "."
        NumberCellType9.NegativeRed = True
        NumberCellType9.Separator = ","
        NumberCellType9.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(11).CellType = NumberCellType9
        Me.vs1_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(11).Label = "입금"
        Me.vs1_Sheet1.Columns.Get(11).Locked = True
        Me.vs1_Sheet1.Columns.Get(11).Width = 85.0!
        Me.vs1_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(12).Label = "미수금계"
        Me.vs1_Sheet1.Columns.Get(12).Locked = True
        Me.vs1_Sheet1.Columns.Get(12).Width = 85.0!
        NumberCellType10.DecimalSeparator = "."
        NumberCellType10.NegativeRed = True
        NumberCellType10.Separator = ","
        NumberCellType10.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(13).CellType = NumberCellType10
        Me.vs1_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(13).Label = "정상미수금"
        Me.vs1_Sheet1.Columns.Get(13).Locked = False
        Me.vs1_Sheet1.Columns.Get(13).Width = 85.0!
        NumberCellType11.DecimalSeparator = "."
        NumberCellType11.NegativeRed = True
        NumberCellType11.Separator = ","
        NumberCellType11.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(14).CellType = NumberCellType11
        Me.vs1_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(14).Label = "당월미수금"
        Me.vs1_Sheet1.Columns.Get(14).Locked = False
        Me.vs1_Sheet1.Columns.Get(14).Width = 85.0!
        NumberCellType12.DecimalSeparator = "."
        NumberCellType12.NegativeRed = True
        NumberCellType12.Separator = ","
        NumberCellType12.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(15).CellType = NumberCellType12
        Me.vs1_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(15).Label = "장기미수금"
        Me.vs1_Sheet1.Columns.Get(15).Locked = False
        Me.vs1_Sheet1.Columns.Get(15).Width = 85.0!
        NumberCellType13.DecimalSeparator = "."
        NumberCellType13.NegativeRed = True
        NumberCellType13.Separator = ","
        NumberCellType13.ShowSeparator = True
        Me.vs1_Sheet1.Columns.Get(16).CellType = NumberCellType13
        Me.vs1_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(16).Label = "악성미수금"
        Me.vs1_Sheet1.Columns.Get(16).Locked = False
        Me.vs1_Sheet1.Columns.Get(16).Width = 85.0!
        TextCellType4.MaxLength = 32000
        Me.vs1_Sheet1.DefaultStyle.CellType = TextCellType4
        Me.vs1_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vs1_Sheet1.DefaultStyle.Locked = False
        Me.vs1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.vs1_Sheet1.DefaultStyle.Renderer = TextCellType4
        Me.vs1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.vs1_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.vs1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vs1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vs1_Sheet1.RowHeader.Columns.Get(0).Width = 42.0!
        Me.vs1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vs1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vs1_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.vs1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vs1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vs1_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.vs1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vs1_Sheet1.Rows.Default.Resizable = False
        Me.vs1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vs1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vs1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vs1_Sheet1.SheetCornerStyle.Locked = False
        Me.vs1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vs1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.vs1_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vs1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'I_SALES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1580, 592)
        Me.Name = "I_SALES"
        Me.Text = "   "
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlMiddle, 0)
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.pnlMain1.ResumeLayout(False)
        Me.pnlMain2.ResumeLayout(False)
        Me.pnlMain4.ResumeLayout(False)
        CType(Me.vs1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vs1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlMain1 As PanelP1
    Friend WithEvents pnlMain2 As PanelP1
    Friend WithEvents SpreadP11 As SpreadP1
    Friend WithEvents pnlMain4 As PanelP1
    Friend WithEvents vs1 As SpreadP1
    Friend WithEvents vs1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents OBJK4471 As TextSelect
    Friend WithEvents btnSearch As ButtonP1
    Friend WithEvents objYEAR As ComboSelect
    Friend WithEvents Button2 As Button
    Friend WithEvents OBJPSEL As ComboBox
End Class
