<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_PROFIT_LOSS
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
        Dim TipAppearance101 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim InputMap127 As FarPoint.Win.Spread.InputMap
        Dim TextCellType125 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType126 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType127 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType59 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType60 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType61 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType62 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType63 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType64 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType65 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType66 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType67 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType68 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType69 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType70 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType71 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType72 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType73 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType74 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType75 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType76 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType77 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType78 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType79 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType80 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType81 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType82 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType83 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType84 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType85 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType128 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType129 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType130 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType131 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType86 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType87 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType88 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType89 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType90 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType91 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType92 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType93 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType94 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType95 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType96 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType97 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType98 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType99 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType132 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType133 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType100 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType101 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType102 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType103 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType104 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType105 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType106 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType107 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType108 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType109 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType110 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType111 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType112 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType113 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType114 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType115 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType116 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType134 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.PanelP11 = New Calvenex.PanelP1
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.vS1 = New Calvenex.SpreadP1
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.vS1_Sheet2 = New FarPoint.Win.Spread.SheetView
        Me.vS1_Sheet3 = New FarPoint.Win.Spread.SheetView
        Me.objYEAR = New Calvenex.ComboSelect
        Me.OBJ_BANK_BALANCE = New Calvenex.ButtonP1()
        Me.Button2 = New System.Windows.Forms.Button
        Me.OBJPSEL = New System.Windows.Forms.ComboBox
        Me.INSERT_DEPRECIATION = New Calvenex.ButtonP1()
        Me.Panel_Master = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.CLAIM = New Calvenex.ButtonP1()
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.SALES_MAGAM = New Calvenex.ButtonP1()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel_PSEL = New System.Windows.Forms.Panel
        Me.OBJPROD = New Calvenex.ButtonP1()
        InputMap127 = New FarPoint.Win.Spread.InputMap
        Me.pnlTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.PanelP11.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Master.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_PSEL.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.Panel_Master)
        Me.pnlTop.Size = New System.Drawing.Size(1260, 98)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Panel_Master, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1169, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 92)
        Me.btnSearch.TabIndex = 6
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 92)
        '
        'grpCond
        '
        Me.grpCond.Location = New System.Drawing.Point(58, 101)
        Me.grpCond.Size = New System.Drawing.Size(21, 25)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 126)
        Me.pnlMain.Size = New System.Drawing.Size(1260, 440)
        '
        'PanelP11
        '
        Me.PanelP11.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PanelP11.Controls.Add(Me.ProgressBar1)
        Me.PanelP11.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PanelP11.Location = New System.Drawing.Point(41, 215)
        Me.PanelP11.Name = "PanelP11"
        Me.PanelP11.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelP11.Size = New System.Drawing.Size(726, 77)
        Me.PanelP11.TabIndex = 8
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ProgressBar1.Location = New System.Drawing.Point(22, 25)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(697, 31)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 9
        '
        'vS1
        '
        Me.vS1.AccessibleDescription = "vS1, 손익관리, Row 0, Column 0, "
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
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS1_Sheet1, Me.vS1_Sheet2, Me.vS1_Sheet3})
        Me.vS1.Size = New System.Drawing.Size(1260, 440)
        Me.vS1.TabIndex = 9
        Me.vS1.TabStripRatio = 0.6
        TipAppearance101.BackColor = System.Drawing.SystemColors.Info
        TipAppearance101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance101.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vS1.TextTipAppearance = TipAppearance101
        Me.vS1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap127.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap127.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap127.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap127)
        Me.vS1.SetViewportLeftColumn(0, 0, 1)
        Me.vS1.SetViewportLeftColumn(1, 0, 1)
        Me.vS1.SetViewportLeftColumn(2, 0, 1)
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "손익관리"
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS1_Sheet1.ColumnCount = 30
        Me.vS1_Sheet1.ColumnHeader.RowCount = 3
        Me.vS1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Calvenex_Blue_001", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, True, False, True, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 3
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "날짜"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 3
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "작업구분"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 3
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "부서"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 4
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "매출"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "야드"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 7).ColumnSpan = 8
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "직접비"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 15).RowSpan = 3
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "손익①"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 16).ColumnSpan = 6
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "간접비"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 22).RowSpan = 3
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "손익②"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 23).ColumnSpan = 6
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "지원비"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 29).RowSpan = 3
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "손익③"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 7).ColumnSpan = 7
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "매입"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 14).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "재고증감"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 16).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "급여"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 17).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 17).Value = "임대료"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 18).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 18).Value = "유지보수비"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 19).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 19).Value = "부자재"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 20).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 20).Value = "기타"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 21).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 21).Value = "간접비계"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 23).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 23).Value = "급여"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 24).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 24).Value = "임대료"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 25).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 25).Value = "유지보수비"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 26).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 26).Value = "부자재"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 27).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 27).Value = "기타"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 28).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 28).Value = "지원비계"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "입금"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "미수금증감"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 5).Value = "이월청구"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 6).Value = "매출계"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 7).Value = "외주비"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 8).Value = "급여"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 9).Value = "임대료"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 10).Value = "유지보수비"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 11).Value = "부자재"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 12).Value = "기타"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 13).Value = "매입계"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 14).Value = "미착재고"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 15).Value = "재고계"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(2, 29).Value = "재고계"
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.Columns.Default.Resizable = True
        Me.vS1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.White
        Me.vS1_Sheet1.Columns.Get(0).CellType = TextCellType125
        Me.vS1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(0).Locked = True
        Me.vS1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(0).Visible = False
        Me.vS1_Sheet1.Columns.Get(0).Width = 130.0!
        Me.vS1_Sheet1.Columns.Get(1).CellType = TextCellType126
        Me.vS1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(1).Width = 130.0!
        Me.vS1_Sheet1.Columns.Get(2).CellType = TextCellType127
        Me.vS1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).Locked = True
        Me.vS1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).Visible = False
        Me.vS1_Sheet1.Columns.Get(2).Width = 130.0!
        NumberCellType59.DecimalSeparator = "."
        NumberCellType59.NegativeRed = True
        NumberCellType59.Separator = ","
        NumberCellType59.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(3).CellType = NumberCellType59
        Me.vS1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(3).Label = "입금"
        Me.vS1_Sheet1.Columns.Get(3).Locked = True
        Me.vS1_Sheet1.Columns.Get(3).Width = 83.0!
        NumberCellType60.DecimalSeparator = "."
        NumberCellType60.NegativeRed = True
        NumberCellType60.Separator = ","
        NumberCellType60.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(4).CellType = NumberCellType60
        Me.vS1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(4).Label = "미수금증감"
        Me.vS1_Sheet1.Columns.Get(4).Locked = True
        Me.vS1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(4).Width = 83.0!
        NumberCellType61.DecimalSeparator = "."
        NumberCellType61.NegativeRed = True
        NumberCellType61.Separator = ","
        NumberCellType61.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(5).CellType = NumberCellType61
        Me.vS1_Sheet1.Columns.Get(5).Label = "이월청구"
        Me.vS1_Sheet1.Columns.Get(5).Locked = True
        Me.vS1_Sheet1.Columns.Get(5).Width = 83.0!
        NumberCellType62.DecimalSeparator = "."
        NumberCellType62.NegativeRed = True
        NumberCellType62.Separator = ","
        NumberCellType62.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(6).CellType = NumberCellType62
        Me.vS1_Sheet1.Columns.Get(6).Label = "매출계"
        Me.vS1_Sheet1.Columns.Get(6).Locked = True
        Me.vS1_Sheet1.Columns.Get(6).Width = 83.0!
        NumberCellType63.DecimalSeparator = "."
        NumberCellType63.NegativeRed = True
        NumberCellType63.Separator = ","
        NumberCellType63.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(7).CellType = NumberCellType63
        Me.vS1_Sheet1.Columns.Get(7).Label = "외주비"
        Me.vS1_Sheet1.Columns.Get(7).Locked = True
        Me.vS1_Sheet1.Columns.Get(7).Width = 83.0!
        NumberCellType64.DecimalSeparator = "."
        NumberCellType64.NegativeRed = True
        NumberCellType64.Separator = ","
        NumberCellType64.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(8).CellType = NumberCellType64
        Me.vS1_Sheet1.Columns.Get(8).Label = "급여"
        Me.vS1_Sheet1.Columns.Get(8).Locked = True
        Me.vS1_Sheet1.Columns.Get(8).Width = 83.0!
        NumberCellType65.DecimalSeparator = "."
        NumberCellType65.NegativeRed = True
        NumberCellType65.Separator = ","
        NumberCellType65.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(9).CellType = NumberCellType65
        Me.vS1_Sheet1.Columns.Get(9).Label = "임대료"
        Me.vS1_Sheet1.Columns.Get(9).Width = 83.0!
        NumberCellType66.DecimalSeparator = "."
        NumberCellType66.NegativeRed = True
        NumberCellType66.Separator = ","
        NumberCellType66.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(10).CellType = NumberCellType66
        Me.vS1_Sheet1.Columns.Get(10).Label = "유지보수비"
        Me.vS1_Sheet1.Columns.Get(10).Width = 83.0!
        NumberCellType67.DecimalSeparator = "."
        NumberCellType67.NegativeRed = True
        NumberCellType67.Separator = ","
        NumberCellType67.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(11).CellType = NumberCellType67
        Me.vS1_Sheet1.Columns.Get(11).Label = "부자재"
        Me.vS1_Sheet1.Columns.Get(11).Width = 83.0!
        NumberCellType68.DecimalSeparator = "."
        NumberCellType68.NegativeRed = True
        NumberCellType68.Separator = ","
        NumberCellType68.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(12).CellType = NumberCellType68
        Me.vS1_Sheet1.Columns.Get(12).Label = "기타"
        Me.vS1_Sheet1.Columns.Get(12).Locked = True
        Me.vS1_Sheet1.Columns.Get(12).Width = 83.0!
        NumberCellType69.DecimalSeparator = "."
        NumberCellType69.NegativeRed = True
        NumberCellType69.Separator = ","
        NumberCellType69.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(13).CellType = NumberCellType69
        Me.vS1_Sheet1.Columns.Get(13).Label = "매입계"
        Me.vS1_Sheet1.Columns.Get(13).Locked = True
        Me.vS1_Sheet1.Columns.Get(13).Width = 83.0!
        NumberCellType70.DecimalSeparator = "."
        NumberCellType70.NegativeRed = True
        NumberCellType70.Separator = ","
        NumberCellType70.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(14).CellType = NumberCellType70
        Me.vS1_Sheet1.Columns.Get(14).Label = "미착재고"
        Me.vS1_Sheet1.Columns.Get(14).Locked = True
        Me.vS1_Sheet1.Columns.Get(14).Width = 83.0!
        NumberCellType71.DecimalSeparator = "."
        NumberCellType71.NegativeRed = True
        NumberCellType71.Separator = ","
        NumberCellType71.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(15).CellType = NumberCellType71
        Me.vS1_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(15).Label = "재고계"
        Me.vS1_Sheet1.Columns.Get(15).Locked = True
        Me.vS1_Sheet1.Columns.Get(15).Width = 83.0!
        NumberCellType72.DecimalSeparator = "."
        NumberCellType72.NegativeRed = True
        NumberCellType72.Separator = ","
        NumberCellType72.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(16).CellType = NumberCellType72
        Me.vS1_Sheet1.Columns.Get(16).Locked = True
        NumberCellType73.DecimalSeparator = "."
        NumberCellType73.NegativeRed = True
        NumberCellType73.Separator = ","
        NumberCellType73.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(17).CellType = NumberCellType73
        Me.vS1_Sheet1.Columns.Get(17).Locked = True
        NumberCellType74.DecimalSeparator = "."
        NumberCellType74.NegativeRed = True
        NumberCellType74.Separator = ","
        NumberCellType74.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(18).CellType = NumberCellType74
        Me.vS1_Sheet1.Columns.Get(18).Locked = True
        Me.vS1_Sheet1.Columns.Get(18).Width = 75.0!
        NumberCellType75.DecimalSeparator = "."
        NumberCellType75.NegativeRed = True
        NumberCellType75.Separator = ","
        NumberCellType75.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(19).CellType = NumberCellType75
        NumberCellType76.DecimalSeparator = "."
        NumberCellType76.NegativeRed = True
        NumberCellType76.Separator = ","
        NumberCellType76.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(20).CellType = NumberCellType76
        Me.vS1_Sheet1.Columns.Get(20).Locked = True
        NumberCellType77.DecimalSeparator = "."
        NumberCellType77.NegativeRed = True
        NumberCellType77.Separator = ","
        NumberCellType77.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(21).CellType = NumberCellType77
        Me.vS1_Sheet1.Columns.Get(21).Locked = True
        NumberCellType78.DecimalSeparator = "."
        NumberCellType78.NegativeRed = True
        NumberCellType78.Separator = ","
        NumberCellType78.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(22).CellType = NumberCellType78
        Me.vS1_Sheet1.Columns.Get(22).Locked = True
        NumberCellType79.DecimalSeparator = "."
        NumberCellType79.NegativeRed = True
        NumberCellType79.Separator = ","
        NumberCellType79.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(23).CellType = NumberCellType79
        Me.vS1_Sheet1.Columns.Get(23).Locked = True
        NumberCellType80.DecimalSeparator = "."
        NumberCellType80.NegativeRed = True
        NumberCellType80.Separator = ","
        NumberCellType80.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(24).CellType = NumberCellType80
        Me.vS1_Sheet1.Columns.Get(24).Locked = True
        NumberCellType81.DecimalSeparator = "."
        NumberCellType81.NegativeRed = True
        NumberCellType81.Separator = ","
        NumberCellType81.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(25).CellType = NumberCellType81
        Me.vS1_Sheet1.Columns.Get(25).Locked = True
        Me.vS1_Sheet1.Columns.Get(25).Width = 75.0!
        NumberCellType82.DecimalSeparator = "."
        NumberCellType82.NegativeRed = True
        NumberCellType82.Separator = ","
        NumberCellType82.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(26).CellType = NumberCellType82
        NumberCellType83.DecimalSeparator = "."
        NumberCellType83.NegativeRed = True
        NumberCellType83.Separator = ","
        NumberCellType83.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(27).CellType = NumberCellType83
        Me.vS1_Sheet1.Columns.Get(27).Locked = True
        NumberCellType84.DecimalSeparator = "."
        NumberCellType84.NegativeRed = True
        NumberCellType84.Separator = ","
        NumberCellType84.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(28).CellType = NumberCellType84
        Me.vS1_Sheet1.Columns.Get(28).Locked = True
        NumberCellType85.DecimalSeparator = "."
        NumberCellType85.NegativeRed = True
        NumberCellType85.Separator = ","
        NumberCellType85.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(29).CellType = NumberCellType85
        Me.vS1_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(29).Label = "재고계"
        Me.vS1_Sheet1.Columns.Get(29).Locked = True
        Me.vS1_Sheet1.Columns.Get(29).Width = 83.0!
        TextCellType128.MaxLength = 32000
        Me.vS1_Sheet1.DefaultStyle.CellType = TextCellType128
        Me.vS1_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1_Sheet1.DefaultStyle.Locked = False
        Me.vS1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.vS1_Sheet1.DefaultStyle.Renderer = TextCellType128
        Me.vS1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.vS1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.vS1_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.vS1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vS1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.RowHeader.Columns.Get(0).Width = 39.0!
        Me.vS1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.vS1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.Rows.Default.Resizable = False
        Me.vS1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vS1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.SheetCornerStyle.Locked = False
        Me.vS1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'vS1_Sheet2
        '
        Me.vS1_Sheet2.Reset()
        Me.vS1_Sheet2.SheetName = "매출관리"
        Me.vS1_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS1_Sheet2.ColumnCount = 17
        Me.vS1_Sheet2.ColumnHeader.RowCount = 3
        Me.vS1_Sheet2.ActiveColumnIndex = 2
        Me.vS1_Sheet2.ActiveRowIndex = 38
        Me.vS1_Sheet2.ColumnFooter.Columns.Default.Resizable = True
        Me.vS1_Sheet2.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet2.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet2.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet2.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet2.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet2.ColumnFooterSheetCornerHorizontalGridLine = New FarPoint.Win.Spread.GridLine()
        Me.vS1_Sheet2.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet2.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 0).RowSpan = 3
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "날짜"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 1).RowSpan = 3
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "작업구분"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 2).RowSpan = 3
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "부서"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 14
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "매출"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "야드"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 10).ForeColor = System.Drawing.SystemColors.Window
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 12).ForeColor = System.Drawing.SystemColors.Window
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 12).Value = "미수금계"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(0, 13).Value = "정상미수금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(1, 3).ColumnSpan = 14
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(1, 3).Value = "수주"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(1, 16).Value = "재고증감"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 3).Value = "오더수주금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 4).Value = "필요금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 5).Value = "입고금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 6).Value = "생산금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 7).Value = "출고금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 8).Value = "청구금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 9).Value = "이월청구금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 10).ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 10).Value = "청구금계"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 11).Value = "입금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 12).ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 12).Value = "미수금계"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 13).Value = "정상미수금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 14).Value = "당월미수금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 15).Value = "장기미수금"
        Me.vS1_Sheet2.ColumnHeader.Cells.Get(2, 16).Value = "악성미수금"
        Me.vS1_Sheet2.ColumnHeader.Columns.Default.Resizable = True
        Me.vS1_Sheet2.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet2.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet2.ColumnHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet2.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet2.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet2.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet2.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet2.Columns.Default.Resizable = True
        Me.vS1_Sheet2.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.White
        Me.vS1_Sheet2.Columns.Get(0).CellType = TextCellType129
        Me.vS1_Sheet2.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet2.Columns.Get(0).Locked = True
        Me.vS1_Sheet2.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet2.Columns.Get(0).Visible = False
        Me.vS1_Sheet2.Columns.Get(0).Width = 130.0!
        Me.vS1_Sheet2.Columns.Get(1).CellType = TextCellType130
        Me.vS1_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet2.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet2.Columns.Get(1).Width = 130.0!
        Me.vS1_Sheet2.Columns.Get(2).CellType = TextCellType131
        Me.vS1_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet2.Columns.Get(2).Locked = True
        Me.vS1_Sheet2.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet2.Columns.Get(2).Width = 130.0!
        NumberCellType86.DecimalSeparator = "."
        NumberCellType86.NegativeRed = True
        NumberCellType86.Separator = ","
        NumberCellType86.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(3).CellType = NumberCellType86
        Me.vS1_Sheet2.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(3).Label = "오더수주금"
        Me.vS1_Sheet2.Columns.Get(3).Locked = True
        Me.vS1_Sheet2.Columns.Get(3).Width = 85.0!
        NumberCellType87.DecimalSeparator = "."
        NumberCellType87.NegativeRed = True
        NumberCellType87.Separator = ","
        NumberCellType87.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(4).CellType = NumberCellType87
        Me.vS1_Sheet2.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(4).Label = "필요금"
        Me.vS1_Sheet2.Columns.Get(4).Locked = True
        Me.vS1_Sheet2.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet2.Columns.Get(4).Width = 85.0!
        NumberCellType88.DecimalSeparator = "."
        NumberCellType88.NegativeRed = True
        NumberCellType88.Separator = ","
        NumberCellType88.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(5).CellType = NumberCellType88
        Me.vS1_Sheet2.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(5).Label = "입고금"
        Me.vS1_Sheet2.Columns.Get(5).Locked = True
        Me.vS1_Sheet2.Columns.Get(5).Width = 85.0!
        NumberCellType89.DecimalSeparator = "."
        NumberCellType89.NegativeRed = True
        NumberCellType89.Separator = ","
        NumberCellType89.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(6).CellType = NumberCellType89
        Me.vS1_Sheet2.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(6).Label = "생산금"
        Me.vS1_Sheet2.Columns.Get(6).Locked = True
        Me.vS1_Sheet2.Columns.Get(6).Width = 85.0!
        NumberCellType90.DecimalSeparator = "."
        NumberCellType90.NegativeRed = True
        NumberCellType90.Separator = ","
        NumberCellType90.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(7).CellType = NumberCellType90
        Me.vS1_Sheet2.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(7).Label = "출고금"
        Me.vS1_Sheet2.Columns.Get(7).Locked = True
        Me.vS1_Sheet2.Columns.Get(7).Width = 85.0!
        NumberCellType91.DecimalSeparator = "."
        NumberCellType91.NegativeRed = True
        NumberCellType91.Separator = ","
        NumberCellType91.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(8).CellType = NumberCellType91
        Me.vS1_Sheet2.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(8).Label = "청구금"
        Me.vS1_Sheet2.Columns.Get(8).Locked = True
        Me.vS1_Sheet2.Columns.Get(8).Width = 85.0!
        NumberCellType92.DecimalSeparator = "."
        NumberCellType92.NegativeRed = True
        NumberCellType92.Separator = ","
        NumberCellType92.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(9).CellType = NumberCellType92
        Me.vS1_Sheet2.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(9).Label = "이월청구금"
        Me.vS1_Sheet2.Columns.Get(9).Locked = True
        Me.vS1_Sheet2.Columns.Get(9).Width = 85.0!
        NumberCellType93.DecimalSeparator = "."
        NumberCellType93.NegativeRed = True
        NumberCellType93.Separator = ","
        NumberCellType93.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(10).CellType = NumberCellType93
        Me.vS1_Sheet2.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(10).Label = "청구금계"
        Me.vS1_Sheet2.Columns.Get(10).Locked = True
        Me.vS1_Sheet2.Columns.Get(10).Width = 85.0!
        NumberCellType94.DecimalSeparator = "."
        NumberCellType94.NegativeRed = True
        NumberCellType94.Separator = ","
        NumberCellType94.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(11).CellType = NumberCellType94
        Me.vS1_Sheet2.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(11).Label = "입금"
        Me.vS1_Sheet2.Columns.Get(11).Locked = True
        Me.vS1_Sheet2.Columns.Get(11).Width = 85.0!
        NumberCellType95.MaximumValue = 999999999.99R
        NumberCellType95.MinimumValue = -999999999.99R
        Me.vS1_Sheet2.Columns.Get(12).CellType = NumberCellType95
        Me.vS1_Sheet2.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(12).Label = "미수금계"
        Me.vS1_Sheet2.Columns.Get(12).Locked = True
        Me.vS1_Sheet2.Columns.Get(12).Width = 85.0!
        NumberCellType96.DecimalSeparator = "."
        NumberCellType96.NegativeRed = True
        NumberCellType96.Separator = ","
        NumberCellType96.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(13).CellType = NumberCellType96
        Me.vS1_Sheet2.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(13).Label = "정상미수금"
        Me.vS1_Sheet2.Columns.Get(13).Locked = True
        Me.vS1_Sheet2.Columns.Get(13).Width = 85.0!
        NumberCellType97.DecimalSeparator = "."
        NumberCellType97.NegativeRed = True
        NumberCellType97.Separator = ","
        NumberCellType97.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(14).CellType = NumberCellType97
        Me.vS1_Sheet2.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(14).Label = "당월미수금"
        Me.vS1_Sheet2.Columns.Get(14).Locked = True
        Me.vS1_Sheet2.Columns.Get(14).Width = 85.0!
        NumberCellType98.DecimalSeparator = "."
        NumberCellType98.NegativeRed = True
        NumberCellType98.Separator = ","
        NumberCellType98.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(15).CellType = NumberCellType98
        Me.vS1_Sheet2.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(15).Label = "장기미수금"
        Me.vS1_Sheet2.Columns.Get(15).Locked = True
        Me.vS1_Sheet2.Columns.Get(15).Width = 85.0!
        NumberCellType99.DecimalSeparator = "."
        NumberCellType99.NegativeRed = True
        NumberCellType99.Separator = ","
        NumberCellType99.ShowSeparator = True
        Me.vS1_Sheet2.Columns.Get(16).CellType = NumberCellType99
        Me.vS1_Sheet2.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet2.Columns.Get(16).Label = "악성미수금"
        Me.vS1_Sheet2.Columns.Get(16).Locked = True
        Me.vS1_Sheet2.Columns.Get(16).Width = 85.0!
        TextCellType132.MaxLength = 32000
        Me.vS1_Sheet2.DefaultStyle.CellType = TextCellType132
        Me.vS1_Sheet2.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1_Sheet2.DefaultStyle.Locked = False
        Me.vS1_Sheet2.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet2.DefaultStyle.Parent = "DataAreaDefault"
        Me.vS1_Sheet2.DefaultStyle.Renderer = TextCellType132
        Me.vS1_Sheet2.GrayAreaBackColor = System.Drawing.Color.White
        Me.vS1_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.vS1_Sheet2.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet2.RowHeader.Columns.Get(0).Width = 39.0!
        Me.vS1_Sheet2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet2.RowHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet2.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet2.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet2.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet2.RowHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine()
        Me.vS1_Sheet2.RowHeader.Rows.Default.Resizable = False
        Me.vS1_Sheet2.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet2.RowHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine()
        Me.vS1_Sheet2.Rows.Default.Resizable = False
        Me.vS1_Sheet2.SelectionBackColor = System.Drawing.Color.LemonChiffon
        Me.vS1_Sheet2.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vS1_Sheet2.SheetCornerHorizontalGridLine = New FarPoint.Win.Spread.GridLine()
        Me.vS1_Sheet2.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet2.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet2.SheetCornerStyle.Locked = False
        Me.vS1_Sheet2.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet2.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet2.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet2.Visible = False
        Me.vS1_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'vS1_Sheet3
        '
        Me.vS1_Sheet3.Reset()
        Me.vS1_Sheet3.SheetName = "사업자외 손익관리"
        Me.vS1_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS1_Sheet3.ColumnCount = 18
        Me.vS1_Sheet3.ColumnHeader.RowCount = 3
        Me.vS1_Sheet3.ColumnFooter.Columns.Default.Resizable = True
        Me.vS1_Sheet3.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet3.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet3.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet3.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet3.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet3.ColumnFooterSheetCornerHorizontalGridLine = New FarPoint.Win.Spread.GridLine()
        Me.vS1_Sheet3.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet3.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(0, 0).RowSpan = 3
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(0, 0).Value = "날짜"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 10
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(0, 1).Value = "매출"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(0, 2).Value = "야드"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(0, 11).Value = "매입"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(0, 12).ColumnSpan = 5
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(0, 12).Value = "지원비"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(0, 17).RowSpan = 3
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(0, 17).Value = "손익③"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 1).ColumnSpan = 10
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 1).Value = "수주"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 5).Value = "직접비"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 9).Value = "재고증감"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 11).Value = "간접비"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 12).RowSpan = 2
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 12).Value = "급여"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 13).RowSpan = 2
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 13).Value = "수수료"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 14).RowSpan = 2
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 14).Value = "운반비"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 15).RowSpan = 2
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 15).Value = "기타"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 16).RowSpan = 2
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(1, 16).Value = "지원비계"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 1).Value = "출고금"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 2).Value = "청구금"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 3).Value = "이월청구금"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 4).Value = "청구금계"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 5).Value = "입금"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 6).Value = "미수금"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 7).Value = "정상미수금"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 8).Value = "당월미수금"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 9).Value = "장기미수금"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 10).Value = "악성미수금"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 11).Value = "부자재"
        Me.vS1_Sheet3.ColumnHeader.Cells.Get(2, 17).Value = "재고계"
        Me.vS1_Sheet3.ColumnHeader.Columns.Default.Resizable = True
        Me.vS1_Sheet3.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet3.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet3.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet3.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet3.ColumnHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet3.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet3.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet3.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet3.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet3.Columns.Default.Resizable = True
        Me.vS1_Sheet3.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet3.Columns.Get(0).BackColor = System.Drawing.Color.White
        Me.vS1_Sheet3.Columns.Get(0).CellType = TextCellType133
        Me.vS1_Sheet3.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet3.Columns.Get(0).Locked = True
        Me.vS1_Sheet3.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet3.Columns.Get(0).Visible = False
        Me.vS1_Sheet3.Columns.Get(0).Width = 136.0!
        NumberCellType100.DecimalSeparator = "."
        NumberCellType100.MaximumValue = 99999999999.99R
        NumberCellType100.MinimumValue = -99999999999.99R
        NumberCellType100.NegativeRed = True
        NumberCellType100.Separator = ","
        Me.vS1_Sheet3.Columns.Get(1).CellType = NumberCellType100
        Me.vS1_Sheet3.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(1).Label = "출고금"
        Me.vS1_Sheet3.Columns.Get(1).Locked = True
        Me.vS1_Sheet3.Columns.Get(1).Width = 117.0!
        NumberCellType101.DecimalSeparator = "."
        NumberCellType101.MaximumValue = 99999999999.99R
        NumberCellType101.MinimumValue = -99999999999.99R
        NumberCellType101.NegativeRed = True
        NumberCellType101.Separator = ","
        Me.vS1_Sheet3.Columns.Get(2).CellType = NumberCellType101
        Me.vS1_Sheet3.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(2).Label = "청구금"
        Me.vS1_Sheet3.Columns.Get(2).Locked = True
        Me.vS1_Sheet3.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet3.Columns.Get(2).Width = 117.0!
        NumberCellType102.DecimalSeparator = "."
        NumberCellType102.MaximumValue = 99999999999.99R
        NumberCellType102.MinimumValue = -99999999999.99R
        NumberCellType102.NegativeRed = True
        NumberCellType102.Separator = ","
        Me.vS1_Sheet3.Columns.Get(3).CellType = NumberCellType102
        Me.vS1_Sheet3.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(3).Label = "이월청구금"
        Me.vS1_Sheet3.Columns.Get(3).Locked = True
        Me.vS1_Sheet3.Columns.Get(3).Width = 117.0!
        NumberCellType103.DecimalSeparator = "."
        NumberCellType103.MaximumValue = 99999999999.99R
        NumberCellType103.MinimumValue = -99999999999.99R
        NumberCellType103.NegativeRed = True
        NumberCellType103.Separator = ","
        Me.vS1_Sheet3.Columns.Get(4).CellType = NumberCellType103
        Me.vS1_Sheet3.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(4).Label = "청구금계"
        Me.vS1_Sheet3.Columns.Get(4).Locked = True
        Me.vS1_Sheet3.Columns.Get(4).Width = 117.0!
        NumberCellType104.DecimalSeparator = "."
        NumberCellType104.MaximumValue = 99999999999.99R
        NumberCellType104.MinimumValue = -99999999999.99R
        NumberCellType104.NegativeRed = True
        NumberCellType104.Separator = ","
        Me.vS1_Sheet3.Columns.Get(5).CellType = NumberCellType104
        Me.vS1_Sheet3.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(5).Label = "입금"
        Me.vS1_Sheet3.Columns.Get(5).Locked = True
        Me.vS1_Sheet3.Columns.Get(5).Width = 117.0!
        NumberCellType105.DecimalSeparator = "."
        NumberCellType105.MaximumValue = 99999999999.99R
        NumberCellType105.MinimumValue = -99999999999.99R
        NumberCellType105.NegativeRed = True
        NumberCellType105.Separator = ","
        Me.vS1_Sheet3.Columns.Get(6).CellType = NumberCellType105
        Me.vS1_Sheet3.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(6).Label = "미수금"
        Me.vS1_Sheet3.Columns.Get(6).Locked = True
        Me.vS1_Sheet3.Columns.Get(6).Width = 117.0!
        NumberCellType106.DecimalSeparator = "."
        NumberCellType106.MaximumValue = 99999999999.99R
        NumberCellType106.MinimumValue = -99999999999.99R
        NumberCellType106.NegativeRed = True
        NumberCellType106.Separator = ","
        Me.vS1_Sheet3.Columns.Get(7).CellType = NumberCellType106
        Me.vS1_Sheet3.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(7).Label = "정상미수금"
        Me.vS1_Sheet3.Columns.Get(7).Locked = True
        Me.vS1_Sheet3.Columns.Get(7).Width = 117.0!
        NumberCellType107.DecimalSeparator = "."
        NumberCellType107.MaximumValue = 99999999999.99R
        NumberCellType107.MinimumValue = -99999999999.99R
        NumberCellType107.NegativeRed = True
        NumberCellType107.Separator = ","
        Me.vS1_Sheet3.Columns.Get(8).CellType = NumberCellType107
        Me.vS1_Sheet3.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(8).Label = "당월미수금"
        Me.vS1_Sheet3.Columns.Get(8).Locked = True
        Me.vS1_Sheet3.Columns.Get(8).Width = 117.0!
        NumberCellType108.DecimalSeparator = "."
        NumberCellType108.MaximumValue = 99999999999.99R
        NumberCellType108.MinimumValue = -99999999999.99R
        NumberCellType108.NegativeRed = True
        NumberCellType108.Separator = ","
        Me.vS1_Sheet3.Columns.Get(9).CellType = NumberCellType108
        Me.vS1_Sheet3.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(9).Label = "장기미수금"
        Me.vS1_Sheet3.Columns.Get(9).Locked = True
        Me.vS1_Sheet3.Columns.Get(9).Width = 117.0!
        NumberCellType109.DecimalSeparator = "."
        NumberCellType109.MaximumValue = 99999999999.99R
        NumberCellType109.MinimumValue = -99999999999.99R
        NumberCellType109.NegativeRed = True
        NumberCellType109.Separator = ","
        Me.vS1_Sheet3.Columns.Get(10).CellType = NumberCellType109
        Me.vS1_Sheet3.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(10).Label = "악성미수금"
        Me.vS1_Sheet3.Columns.Get(10).Locked = True
        Me.vS1_Sheet3.Columns.Get(10).Width = 117.0!
        NumberCellType110.DecimalSeparator = "."
        NumberCellType110.MaximumValue = 99999999999.99R
        NumberCellType110.MinimumValue = -99999999999.99R
        NumberCellType110.NegativeRed = True
        NumberCellType110.Separator = ","
        Me.vS1_Sheet3.Columns.Get(11).CellType = NumberCellType110
        Me.vS1_Sheet3.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(11).Label = "부자재"
        Me.vS1_Sheet3.Columns.Get(11).Locked = True
        Me.vS1_Sheet3.Columns.Get(11).Width = 117.0!
        NumberCellType111.DecimalSeparator = "."
        NumberCellType111.MaximumValue = 99999999999.99R
        NumberCellType111.MinimumValue = -99999999999.99R
        NumberCellType111.NegativeRed = True
        NumberCellType111.Separator = ","
        Me.vS1_Sheet3.Columns.Get(12).CellType = NumberCellType111
        Me.vS1_Sheet3.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(12).Visible = False
        NumberCellType112.DecimalSeparator = "."
        NumberCellType112.MaximumValue = 99999999999.99R
        NumberCellType112.MinimumValue = -99999999999.99R
        NumberCellType112.NegativeRed = True
        NumberCellType112.Separator = ","
        Me.vS1_Sheet3.Columns.Get(13).CellType = NumberCellType112
        Me.vS1_Sheet3.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(13).Visible = False
        NumberCellType113.DecimalSeparator = "."
        NumberCellType113.MaximumValue = 99999999999.99R
        NumberCellType113.MinimumValue = -99999999999.99R
        NumberCellType113.NegativeRed = True
        NumberCellType113.Separator = ","
        Me.vS1_Sheet3.Columns.Get(14).CellType = NumberCellType113
        Me.vS1_Sheet3.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(14).Visible = False
        NumberCellType114.DecimalSeparator = "."
        NumberCellType114.MaximumValue = 99999999999.99R
        NumberCellType114.MinimumValue = -99999999999.99R
        NumberCellType114.NegativeRed = True
        NumberCellType114.Separator = ","
        Me.vS1_Sheet3.Columns.Get(15).CellType = NumberCellType114
        Me.vS1_Sheet3.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(15).Visible = False
        NumberCellType115.DecimalSeparator = "."
        NumberCellType115.MaximumValue = 99999999999.99R
        NumberCellType115.MinimumValue = -99999999999.99R
        NumberCellType115.NegativeRed = True
        NumberCellType115.Separator = ","
        Me.vS1_Sheet3.Columns.Get(16).CellType = NumberCellType115
        Me.vS1_Sheet3.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(16).Locked = True
        Me.vS1_Sheet3.Columns.Get(16).Visible = False
        NumberCellType116.DecimalSeparator = "."
        NumberCellType116.MaximumValue = 99999999999.99R
        NumberCellType116.MinimumValue = -99999999999.99R
        NumberCellType116.NegativeRed = True
        NumberCellType116.Separator = ","
        Me.vS1_Sheet3.Columns.Get(17).CellType = NumberCellType116
        Me.vS1_Sheet3.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet3.Columns.Get(17).Label = "재고계"
        Me.vS1_Sheet3.Columns.Get(17).Locked = True
        Me.vS1_Sheet3.Columns.Get(17).Visible = False
        Me.vS1_Sheet3.Columns.Get(17).Width = 83.0!
        TextCellType134.MaxLength = 32000
        Me.vS1_Sheet3.DefaultStyle.CellType = TextCellType134
        Me.vS1_Sheet3.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1_Sheet3.DefaultStyle.Locked = False
        Me.vS1_Sheet3.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet3.DefaultStyle.Parent = "DataAreaDefault"
        Me.vS1_Sheet3.DefaultStyle.Renderer = TextCellType134
        Me.vS1_Sheet3.GrayAreaBackColor = System.Drawing.Color.White
        Me.vS1_Sheet3.RowHeader.Columns.Default.Resizable = False
        Me.vS1_Sheet3.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet3.RowHeader.Columns.Get(0).Width = 42.0!
        Me.vS1_Sheet3.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet3.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet3.RowHeader.DefaultStyle.Locked = False
        Me.vS1_Sheet3.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet3.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet3.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet3.RowHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine()
        Me.vS1_Sheet3.RowHeader.Rows.Default.Resizable = False
        Me.vS1_Sheet3.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet3.RowHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine()
        Me.vS1_Sheet3.Rows.Default.Resizable = False
        Me.vS1_Sheet3.SelectionBackColor = System.Drawing.Color.LemonChiffon
        Me.vS1_Sheet3.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vS1_Sheet3.SheetCornerHorizontalGridLine = New FarPoint.Win.Spread.GridLine()
        Me.vS1_Sheet3.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet3.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet3.SheetCornerStyle.Locked = False
        Me.vS1_Sheet3.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet3.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet3.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'objYEAR
        '
        Me.objYEAR.ButtonTitle = "년월"
        Me.objYEAR.Data = ""
        Me.objYEAR.Dock = System.Windows.Forms.DockStyle.Top
        Me.objYEAR.Location = New System.Drawing.Point(3, 3)
        Me.objYEAR.Margin = New System.Windows.Forms.Padding(1)
        Me.objYEAR.Name = "objYEAR"
        Me.objYEAR.Size = New System.Drawing.Size(294, 25)
        Me.objYEAR.TabIndex = 1
        '
        'OBJ_BANK_BALANCE
        '
        Me.OBJ_BANK_BALANCE.Dock = System.Windows.Forms.DockStyle.Top
        Me.OBJ_BANK_BALANCE.Location = New System.Drawing.Point(3, 28)
        Me.OBJ_BANK_BALANCE.Name = "OBJ_BANK_BALANCE"
        Me.OBJ_BANK_BALANCE.Size = New System.Drawing.Size(194, 25)
        Me.OBJ_BANK_BALANCE.TabIndex = 4
        Me.OBJ_BANK_BALANCE.Text = "통장잔액등록"
        Me.ttpMain.SetToolTip(Me.OBJ_BANK_BALANCE, "통장잔액")
        Me.OBJ_BANK_BALANCE.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(1, 1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 24)
        Me.Button2.TabIndex = 72
        Me.Button2.Text = "작업구분"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OBJPSEL
        '
        Me.OBJPSEL.FormattingEnabled = True
        Me.OBJPSEL.Location = New System.Drawing.Point(77, 3)
        Me.OBJPSEL.Name = "OBJPSEL"
        Me.OBJPSEL.Size = New System.Drawing.Size(217, 20)
        Me.OBJPSEL.TabIndex = 2
        '
        'INSERT_DEPRECIATION
        '
        Me.INSERT_DEPRECIATION.Dock = System.Windows.Forms.DockStyle.Top
        Me.INSERT_DEPRECIATION.Location = New System.Drawing.Point(3, 3)
        Me.INSERT_DEPRECIATION.Name = "INSERT_DEPRECIATION"
        Me.INSERT_DEPRECIATION.Size = New System.Drawing.Size(194, 25)
        Me.INSERT_DEPRECIATION.TabIndex = 5
        Me.INSERT_DEPRECIATION.Text = "감가상각등록"
        Me.ttpMain.SetToolTip(Me.INSERT_DEPRECIATION, "통장잔액")
        Me.INSERT_DEPRECIATION.UseVisualStyleBackColor = True
        '
        'Panel_Master
        '
        Me.Panel_Master.AutoSize = True
        Me.Panel_Master.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Master.Controls.Add(Me.Panel3)
        Me.Panel_Master.Controls.Add(Me.Panel2)
        Me.Panel_Master.Controls.Add(Me.Panel1)
        Me.Panel_Master.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Master.Location = New System.Drawing.Point(98, 3)
        Me.Panel_Master.Name = "Panel_Master"
        Me.Panel_Master.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel_Master.Size = New System.Drawing.Size(1071, 92)
        Me.Panel_Master.TabIndex = 73
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.OBJPROD)
        Me.Panel3.Controls.Add(Me.CLAIM)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(503, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel3.Size = New System.Drawing.Size(200, 84)
        Me.Panel3.TabIndex = 76
        '
        'CLAIM
        '
        Me.CLAIM.Dock = System.Windows.Forms.DockStyle.Top
        Me.CLAIM.Location = New System.Drawing.Point(3, 3)
        Me.CLAIM.Name = "CLAIM"
        Me.CLAIM.Size = New System.Drawing.Size(194, 25)
        Me.CLAIM.TabIndex = 5
        Me.CLAIM.Text = "클레임등록"
        Me.CLAIM.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SALES_MAGAM)
        Me.Panel2.Controls.Add(Me.OBJ_BANK_BALANCE)
        Me.Panel2.Controls.Add(Me.INSERT_DEPRECIATION)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(303, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel2.Size = New System.Drawing.Size(200, 84)
        Me.Panel2.TabIndex = 75
        '
        'SALES_MAGAM
        '
        Me.SALES_MAGAM.Dock = System.Windows.Forms.DockStyle.Top
        Me.SALES_MAGAM.Location = New System.Drawing.Point(3, 53)
        Me.SALES_MAGAM.Name = "SALES_MAGAM"
        Me.SALES_MAGAM.Size = New System.Drawing.Size(194, 25)
        Me.SALES_MAGAM.TabIndex = 6
        Me.SALES_MAGAM.Text = "매출마감"
        Me.ttpMain.SetToolTip(Me.SALES_MAGAM, "매출마감")
        Me.SALES_MAGAM.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel_PSEL)
        Me.Panel1.Controls.Add(Me.objYEAR)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(300, 84)
        Me.Panel1.TabIndex = 74
        '
        'Panel_PSEL
        '
        Me.Panel_PSEL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_PSEL.Controls.Add(Me.Button2)
        Me.Panel_PSEL.Controls.Add(Me.OBJPSEL)
        Me.Panel_PSEL.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_PSEL.Location = New System.Drawing.Point(3, 28)
        Me.Panel_PSEL.Name = "Panel_PSEL"
        Me.Panel_PSEL.Size = New System.Drawing.Size(294, 28)
        Me.Panel_PSEL.TabIndex = 73
        '
        'OBJPROD
        '
        Me.OBJPROD.Dock = System.Windows.Forms.DockStyle.Top
        Me.OBJPROD.Location = New System.Drawing.Point(3, 28)
        Me.OBJPROD.Name = "OBJPROD"
        Me.OBJPROD.Size = New System.Drawing.Size(194, 25)
        Me.OBJPROD.TabIndex = 78
        Me.OBJPROD.Text = "생산관리등록"
        Me.OBJPROD.UseVisualStyleBackColor = True
        '
        'P_PROFIT_LOSS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1260, 566)
        Me.Name = "P_PROFIT_LOSS"
        Me.Text = ""
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.grpCond, 0)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.PanelP11.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Master.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel_PSEL.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents vS2 As Calvenex.SpreadP1
    Friend WithEvents PanelP11 As Calvenex.PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objYEAR As Calvenex.ComboSelect
    Friend WithEvents OBJ_BANK_BALANCE As Calvenex.ButtonP1
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OBJPSEL As System.Windows.Forms.ComboBox
    Friend WithEvents INSERT_DEPRECIATION As Calvenex.ButtonP1
    Friend WithEvents vS1_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel_Master As System.Windows.Forms.Panel
    Friend WithEvents Panel_PSEL As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents vS1_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SALES_MAGAM As Calvenex.ButtonP1
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CLAIM As Calvenex.ButtonP1
    Friend WithEvents OBJPROD As Calvenex.ButtonP1

End Class
