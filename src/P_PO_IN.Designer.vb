<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_PO_IN
    Inherits B_PFP1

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
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim GeneralCellType11 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType12 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType13 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType14 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType15 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType3 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType4 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType5 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType6 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType7 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType8 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType9 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType16 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType17 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim GeneralCellType10 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.PanelP11 = New Calvenex.PanelP1()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.objDATE = New Calvenex.TermSelect()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.objPRCCDCHK = New Calvenex.RadioSelect()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.objPSEL = New Calvenex.CheckSelect()
        Me.objSTYLE = New Calvenex.TextSelect()
        Me.objFCODE = New Calvenex.TextSelect()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.objPERSON = New Calvenex.TextSelect()
        Me.objBUYER = New Calvenex.TextSelect()
        Me.objGCODE_SALES = New Calvenex.TextSelect()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.objDEPT = New Calvenex.ComboSelect()
        Me.objPART = New Calvenex.ComboSelect()
        Me.objTEAM = New Calvenex.ComboSelect()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        Me.pnlTop.SuspendLayout()
        Me.grpCond.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.PanelP11.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.AutoSize = True
        Me.pnlTop.Controls.Add(Me.FlowLayoutPanel4)
        Me.pnlTop.Size = New System.Drawing.Size(1515, 131)
        Me.pnlTop.Controls.SetChildIndex(Me.FlowLayoutPanel4, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1424, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 125)
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 125)
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.FlowLayoutPanel5)
        Me.grpCond.Location = New System.Drawing.Point(76, 118)
        Me.grpCond.Size = New System.Drawing.Size(323, 146)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 159)
        Me.pnlMain.Size = New System.Drawing.Size(1515, 407)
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
        Me.vS1.Size = New System.Drawing.Size(1515, 407)
        Me.vS1.TabIndex = 9
        Me.vS1.TabStripRatio = 0.6R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vS1.TextTipAppearance = TipAppearance1
        Me.vS1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS1_Sheet1.ColumnCount = 20
        Me.vS1_Sheet1.ColumnHeader.RowCount = 2
        Me.vS1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Calvenex_Blue_001", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, True, False, True, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "PO접수일"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "순번"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "작업구분"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "사업부"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "부서"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "팀"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "과"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "담당"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "S/#"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "작업기준"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 10).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "작지업체"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 11).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "VENDOR"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 12).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "BUYER"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 13).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "차수"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 14).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "원단명"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 15).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "공정명"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 16).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "YD"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 17).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "KG"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 18).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "AMT"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 19).RowSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "비고"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "매출"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "매출"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "매출"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "매입"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(1, 17).Value = "재고증감"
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
        Me.vS1_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.Columns.Default.Resizable = True
        Me.vS1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vS1_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.White
        Me.vS1_Sheet1.Columns.Get(0).CellType = GeneralCellType11
        Me.vS1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(0).Locked = True
        Me.vS1_Sheet1.Columns.Get(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        Me.vS1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(0).Width = 130.0!
        Me.vS1_Sheet1.Columns.Get(1).CellType = GeneralCellType12
        Me.vS1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(1).Locked = True
        Me.vS1_Sheet1.Columns.Get(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(1).Width = 40.0!
        Me.vS1_Sheet1.Columns.Get(2).CellType = GeneralCellType13
        Me.vS1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).Locked = True
        Me.vS1_Sheet1.Columns.Get(2).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(2).Width = 130.0!
        Me.vS1_Sheet1.Columns.Get(3).CellType = GeneralCellType14
        Me.vS1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(3).Locked = True
        Me.vS1_Sheet1.Columns.Get(3).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(3).Width = 82.0!
        Me.vS1_Sheet1.Columns.Get(4).CellType = GeneralCellType15
        Me.vS1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(4).Locked = True
        Me.vS1_Sheet1.Columns.Get(4).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(4).Width = 82.0!
        Me.vS1_Sheet1.Columns.Get(5).CellType = GeneralCellType1
        Me.vS1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(5).Label = "매출"
        Me.vS1_Sheet1.Columns.Get(5).Locked = True
        Me.vS1_Sheet1.Columns.Get(5).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(5).Width = 82.0!
        Me.vS1_Sheet1.Columns.Get(6).CellType = GeneralCellType2
        Me.vS1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(6).Label = "매출"
        Me.vS1_Sheet1.Columns.Get(6).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(6).Visible = False
        Me.vS1_Sheet1.Columns.Get(6).Width = 82.0!
        Me.vS1_Sheet1.Columns.Get(7).CellType = GeneralCellType3
        Me.vS1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(7).Label = "매출"
        Me.vS1_Sheet1.Columns.Get(7).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(7).Width = 82.0!
        Me.vS1_Sheet1.Columns.Get(8).CellType = GeneralCellType4
        Me.vS1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(8).Locked = True
        Me.vS1_Sheet1.Columns.Get(8).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(8).Width = 179.0!
        Me.vS1_Sheet1.Columns.Get(9).CellType = GeneralCellType5
        Me.vS1_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(9).Locked = True
        Me.vS1_Sheet1.Columns.Get(9).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(9).Visible = False
        Me.vS1_Sheet1.Columns.Get(9).Width = 74.0!
        Me.vS1_Sheet1.Columns.Get(10).CellType = GeneralCellType6
        Me.vS1_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(10).Locked = True
        Me.vS1_Sheet1.Columns.Get(10).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(10).Width = 74.0!
        Me.vS1_Sheet1.Columns.Get(11).CellType = GeneralCellType7
        Me.vS1_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(11).Label = "매입"
        Me.vS1_Sheet1.Columns.Get(11).Locked = True
        Me.vS1_Sheet1.Columns.Get(11).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(11).Visible = False
        Me.vS1_Sheet1.Columns.Get(11).Width = 74.0!
        Me.vS1_Sheet1.Columns.Get(12).CellType = GeneralCellType8
        Me.vS1_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(12).Locked = True
        Me.vS1_Sheet1.Columns.Get(12).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(12).Width = 74.0!
        Me.vS1_Sheet1.Columns.Get(13).CellType = GeneralCellType9
        Me.vS1_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(13).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(13).Width = 74.0!
        Me.vS1_Sheet1.Columns.Get(14).CellType = GeneralCellType16
        Me.vS1_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(14).Locked = True
        Me.vS1_Sheet1.Columns.Get(14).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Restricted
        Me.vS1_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(14).Width = 267.0!
        Me.vS1_Sheet1.Columns.Get(15).CellType = GeneralCellType17
        Me.vS1_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(15).Width = 138.0!
        NumberCellType1.DecimalSeparator = "."
        NumberCellType1.MaximumValue = 99999999999.99R
        NumberCellType1.MinimumValue = -99999999999.99R
        NumberCellType1.NegativeRed = True
        NumberCellType1.Separator = ","
        NumberCellType1.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(16).CellType = NumberCellType1
        Me.vS1_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(16).Locked = True
        Me.vS1_Sheet1.Columns.Get(16).Width = 100.0!
        NumberCellType2.DecimalSeparator = "."
        NumberCellType2.MaximumValue = 99999999999.99R
        NumberCellType2.MinimumValue = -99999999999.99R
        NumberCellType2.NegativeRed = True
        NumberCellType2.Separator = ","
        NumberCellType2.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(17).CellType = NumberCellType2
        Me.vS1_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(17).Label = "재고증감"
        Me.vS1_Sheet1.Columns.Get(17).Locked = True
        Me.vS1_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(17).Width = 100.0!
        NumberCellType3.DecimalSeparator = "."
        NumberCellType3.MaximumValue = 99999999999.99R
        NumberCellType3.MinimumValue = -99999999999.99R
        NumberCellType3.NegativeRed = True
        NumberCellType3.Separator = ","
        NumberCellType3.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(18).CellType = NumberCellType3
        Me.vS1_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(18).Locked = True
        Me.vS1_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(18).Width = 100.0!
        Me.vS1_Sheet1.Columns.Get(19).CellType = GeneralCellType10
        Me.vS1_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(19).Locked = True
        Me.vS1_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.vS1_Sheet1.Columns.Get(19).Width = 300.0!
        TextCellType1.MaxLength = 32000
        Me.vS1_Sheet1.DefaultStyle.CellType = TextCellType1
        Me.vS1_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1_Sheet1.DefaultStyle.Locked = False
        Me.vS1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.vS1_Sheet1.DefaultStyle.Renderer = TextCellType1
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
        'objDATE
        '
        Me.objDATE.ButtonEnabled = False
        Me.objDATE.ButtonTitle = "검색기간"
        Me.objDATE.EDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Location = New System.Drawing.Point(2, 2)
        Me.objDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDATE.Name = "objDATE"
        Me.objDATE.SDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Size = New System.Drawing.Size(299, 25)
        Me.objDATE.TabIndex = 1
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.objDATE)
        Me.FlowLayoutPanel1.Controls.Add(Me.objPRCCDCHK)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(307, 56)
        Me.FlowLayoutPanel1.TabIndex = 68
        '
        'objPRCCDCHK
        '
        Me.objPRCCDCHK.ButtonTitle = "구분"
        Me.objPRCCDCHK.Data = "편직"
        Me.objPRCCDCHK.Location = New System.Drawing.Point(2, 29)
        Me.objPRCCDCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objPRCCDCHK.Name = "objPRCCDCHK"
        Me.objPRCCDCHK.SelectIndex = 1
        Me.objPRCCDCHK.Size = New System.Drawing.Size(303, 25)
        Me.objPRCCDCHK.TabIndex = 120
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.objPSEL)
        Me.FlowLayoutPanel2.Controls.Add(Me.objSTYLE)
        Me.FlowLayoutPanel2.Controls.Add(Me.objFCODE)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(317, 4)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(387, 84)
        Me.FlowLayoutPanel2.TabIndex = 69
        '
        'objPSEL
        '
        Me.objPSEL.ButtonEnabled = False
        Me.objPSEL.ButtonTitle = "작업구분"
        Me.objPSEL.Data = "본작업;샘플"
        Me.objPSEL.Location = New System.Drawing.Point(2, 2)
        Me.objPSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objPSEL.Name = "objPSEL"
        Me.objPSEL.Size = New System.Drawing.Size(383, 25)
        Me.objPSEL.TabIndex = 6
        '
        'objSTYLE
        '
        Me.objSTYLE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTYLE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTYLE.ButtonTitle = "S/#"
        Me.objSTYLE.Location = New System.Drawing.Point(2, 29)
        Me.objSTYLE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTYLE.Name = "objSTYLE"
        Me.objSTYLE.Size = New System.Drawing.Size(383, 25)
        Me.objSTYLE.TabIndex = 7
        Me.objSTYLE.TextBoxConnection = Nothing
        Me.objSTYLE.TextBoxSource = Nothing
        Me.objSTYLE.TextBoxSQL = Nothing
        Me.objSTYLE.TextForeColor = System.Drawing.Color.Empty
        '
        'objFCODE
        '
        Me.objFCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objFCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objFCODE.ButtonEnabled = True
        Me.objFCODE.ButtonTitle = "원단명"
        Me.objFCODE.Location = New System.Drawing.Point(2, 56)
        Me.objFCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objFCODE.Name = "objFCODE"
        Me.objFCODE.Size = New System.Drawing.Size(383, 26)
        Me.objFCODE.TabIndex = 119
        Me.objFCODE.TextBoxConnection = Nothing
        Me.objFCODE.TextBoxSource = Nothing
        Me.objFCODE.TextBoxSQL = Nothing
        Me.objFCODE.TextForeColor = System.Drawing.Color.Empty
        Me.objFCODE.TextMaxLength = 50
        Me.objFCODE.Visible = False
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.Controls.Add(Me.objPERSON)
        Me.FlowLayoutPanel3.Controls.Add(Me.objBUYER)
        Me.FlowLayoutPanel3.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(710, 4)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(329, 56)
        Me.FlowLayoutPanel3.TabIndex = 70
        '
        'objPERSON
        '
        Me.objPERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPERSON.ButtonEnabled = True
        Me.objPERSON.ButtonTitle = "담당자"
        Me.objPERSON.Location = New System.Drawing.Point(2, 2)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(325, 25)
        Me.objPERSON.TabIndex = 6
        Me.objPERSON.TextBoxConnection = Nothing
        Me.objPERSON.TextBoxSource = Nothing
        Me.objPERSON.TextBoxSQL = Nothing
        Me.objPERSON.TextForeColor = System.Drawing.Color.Empty
        '
        'objBUYER
        '
        Me.objBUYER.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objBUYER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objBUYER.ButtonEnabled = True
        Me.objBUYER.ButtonTitle = "바이어"
        Me.objBUYER.Location = New System.Drawing.Point(2, 29)
        Me.objBUYER.Margin = New System.Windows.Forms.Padding(1)
        Me.objBUYER.Name = "objBUYER"
        Me.objBUYER.Size = New System.Drawing.Size(325, 25)
        Me.objBUYER.TabIndex = 119
        Me.objBUYER.TextBoxConnection = Nothing
        Me.objBUYER.TextBoxSource = Nothing
        Me.objBUYER.TextBoxSQL = Nothing
        Me.objBUYER.TextForeColor = System.Drawing.Color.Empty
        Me.objBUYER.TextMaxLength = 50
        '
        'objGCODE_SALES
        '
        Me.objGCODE_SALES.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objGCODE_SALES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objGCODE_SALES.ButtonEnabled = True
        Me.objGCODE_SALES.ButtonTitle = "작지업체"
        Me.objGCODE_SALES.Location = New System.Drawing.Point(2, 2)
        Me.objGCODE_SALES.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE_SALES.Name = "objGCODE_SALES"
        Me.objGCODE_SALES.Size = New System.Drawing.Size(302, 25)
        Me.objGCODE_SALES.TabIndex = 71
        Me.objGCODE_SALES.TextBoxConnection = Nothing
        Me.objGCODE_SALES.TextBoxSource = Nothing
        Me.objGCODE_SALES.TextBoxSQL = Nothing
        Me.objGCODE_SALES.TextForeColor = System.Drawing.Color.Empty
        Me.objGCODE_SALES.TextMaxLength = 50
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.Controls.Add(Me.FlowLayoutPanel1)
        Me.FlowLayoutPanel4.Controls.Add(Me.FlowLayoutPanel2)
        Me.FlowLayoutPanel4.Controls.Add(Me.FlowLayoutPanel3)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(98, 2)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Padding = New System.Windows.Forms.Padding(1)
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(1043, 123)
        Me.FlowLayoutPanel4.TabIndex = 71
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.AutoSize = True
        Me.FlowLayoutPanel5.Controls.Add(Me.objGCODE_SALES)
        Me.FlowLayoutPanel5.Controls.Add(Me.objDEPT)
        Me.FlowLayoutPanel5.Controls.Add(Me.objPART)
        Me.FlowLayoutPanel5.Controls.Add(Me.objTEAM)
        Me.FlowLayoutPanel5.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(8, 18)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Padding = New System.Windows.Forms.Padding(1)
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(306, 111)
        Me.FlowLayoutPanel5.TabIndex = 71
        '
        'objDEPT
        '
        Me.objDEPT.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objDEPT.ButtonTitle = "사업부"
        Me.objDEPT.CausesValidation = False
        Me.objDEPT.Data = ""
        Me.objDEPT.Location = New System.Drawing.Point(2, 29)
        Me.objDEPT.Margin = New System.Windows.Forms.Padding(1)
        Me.objDEPT.Name = "objDEPT"
        Me.objDEPT.Size = New System.Drawing.Size(302, 25)
        Me.objDEPT.TabIndex = 79
        '
        'objPART
        '
        Me.objPART.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objPART.ButtonTitle = "부서"
        Me.objPART.CausesValidation = False
        Me.objPART.Data = ""
        Me.objPART.Location = New System.Drawing.Point(2, 56)
        Me.objPART.Margin = New System.Windows.Forms.Padding(1)
        Me.objPART.Name = "objPART"
        Me.objPART.Size = New System.Drawing.Size(302, 25)
        Me.objPART.TabIndex = 80
        '
        'objTEAM
        '
        Me.objTEAM.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objTEAM.ButtonTitle = "팀"
        Me.objTEAM.CausesValidation = False
        Me.objTEAM.Data = ""
        Me.objTEAM.Location = New System.Drawing.Point(2, 83)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(302, 25)
        Me.objTEAM.TabIndex = 81
        '
        'P_PO_IN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1515, 566)
        Me.Name = "P_PO_IN"
        Me.Text = ""
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.grpCond, 0)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.grpCond.ResumeLayout(False)
        Me.grpCond.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.PanelP11.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents vS2 As Calvenex.SpreadP1
    Friend WithEvents PanelP11 As Calvenex.PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents objDATE As Calvenex.TermSelect
    Friend WithEvents objPSEL As Calvenex.CheckSelect
    Friend WithEvents objSTYLE As Calvenex.TextSelect
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents objPERSON As Calvenex.TextSelect
    Friend WithEvents objGCODE_SALES As Calvenex.TextSelect
    Friend WithEvents objBUYER As Calvenex.TextSelect
    Friend WithEvents objFCODE As Calvenex.TextSelect
    Friend WithEvents objPRCCDCHK As Calvenex.RadioSelect
    Friend WithEvents objDEPT As Calvenex.ComboSelect
    Friend WithEvents objPART As Calvenex.ComboSelect
    Friend WithEvents objTEAM As Calvenex.ComboSelect

End Class
