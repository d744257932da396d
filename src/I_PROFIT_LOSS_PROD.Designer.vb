<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I_PROFIT_LOSS_PROD
    Inherits B_ISUD0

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

    ' 참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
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
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType21 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType22 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType24 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType25 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType26 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlMain1 = New Calvenex.PanelP1()
        Me.objYEAR = New Calvenex.ComboSelect()
        Me.pnlMain4 = New Calvenex.PanelP1()
        Me.vs1 = New Calvenex.SpreadP1()
        Me.vs1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.pnlMain1.SuspendLayout()
        Me.pnlMain4.SuspendLayout()
        CType(Me.vs1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vs1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.pnlMain4)
        Me.pnlMiddle.Controls.Add(Me.pnlMain1)
        Me.pnlMiddle.Size = New System.Drawing.Size(1263, 560)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(0, 560)
        Me.pnlBottom.Size = New System.Drawing.Size(1263, 32)
        '
        'pnlBL
        '
        Me.pnlBL.Location = New System.Drawing.Point(1076, 3)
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
        Me.pnlMain1.Size = New System.Drawing.Size(1257, 29)
        Me.pnlMain1.TabIndex = 0
        '
        'objYEAR
        '
        Me.objYEAR.ButtonTitle = "년월"
        Me.objYEAR.Data = ""
        Me.objYEAR.Dock = System.Windows.Forms.DockStyle.Left
        Me.objYEAR.Enabled = False
        Me.objYEAR.Location = New System.Drawing.Point(1, 1)
        Me.objYEAR.Margin = New System.Windows.Forms.Padding(1)
        Me.objYEAR.Name = "objYEAR"
        Me.objYEAR.Size = New System.Drawing.Size(212, 25)
        Me.objYEAR.TabIndex = 1
        '
        'pnlMain4
        '
        Me.pnlMain4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain4.Controls.Add(Me.vs1)
        Me.pnlMain4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain4.Location = New System.Drawing.Point(3, 32)
        Me.pnlMain4.Name = "pnlMain4"
        Me.pnlMain4.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain4.Size = New System.Drawing.Size(1257, 525)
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
        Me.vs1.Size = New System.Drawing.Size(1255, 523)
        Me.vs1.TabIndex = 4
        Me.vs1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.vs1.TabStripRatio = 0.59977452085682103R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vs1.TextTipAppearance = TipAppearance1
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vs1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        '
        'vs1_Sheet1
        '
        Me.vs1_Sheet1.Reset()
        Me.vs1_Sheet1.SheetName = "Sheet1"
        Me.vs1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vs1_Sheet1.ColumnCount = 26
        Me.vs1_Sheet1.ColumnHeader.RowCount = 3
        Me.vs1_Sheet1.RowCount = 1
        Me.vs1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Calvenex_Blue_001", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, True, False, True, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vs1_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.vs1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vs1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.vs1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vs1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
        Me.vs1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 8
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "유틸리티"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "야드"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 8).ColumnSpan = 8
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "부자재"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "야드"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 16).ColumnSpan = 4
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "급여"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "야드"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 20).RowSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "기타"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 25).RowSpan = 3
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "손익③"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 0).ColumnSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "보일러"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 2).ColumnSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "폐수"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 4).ColumnSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "용수"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 6).ColumnSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "전기"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 8).ColumnSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "염료"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 10).ColumnSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "조제"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 12).ColumnSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "부품"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 14).ColumnSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "소모품"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 16).ColumnSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "내국인"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 18).ColumnSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 18).Value = "외국인"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 20).Value = "부품"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 21).RowSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 21).Value = "수수료"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 22).RowSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 22).Value = "운반비"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 23).RowSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 23).Value = "기타"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 24).RowSpan = 2
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(1, 24).Value = "지원비계"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 0).Value = "수량"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 1).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 2).Value = "수량"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "수량"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 5).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 6).Value = "수량"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 7).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 8).Value = "수량"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 9).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 10).Value = "수량"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 11).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 12).Value = "수량"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 13).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 14).Value = "수량"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 15).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 16).Value = "수량"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 17).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 18).Value = "수량"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 19).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 20).Value = "금액"
        Me.vs1_Sheet1.ColumnHeader.Cells.Get(2, 25).Value = "재고계"
        Me.vs1_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.vs1_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.vs1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vs1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vs1_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.vs1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vs1_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me.vs1_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.vs1_Sheet1.Columns.Default.Resizable = True
        Me.vs1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        NumberCellType1.DecimalSeparator = "."
        NumberCellType1.MaximumValue = 99999999999.99R
        NumberCellType1.MinimumValue = -99999999999.99R
        NumberCellType1.NegativeRed = True
        NumberCellType1.Separator = ","
        Me.vs1_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.vs1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(0).Label = "수량"
        Me.vs1_Sheet1.Columns.Get(0).Locked = False
        Me.vs1_Sheet1.Columns.Get(0).Width = 83.0!
        NumberCellType2.DecimalSeparator = "."
        NumberCellType2.MaximumValue = 99999999999.99R
        NumberCellType2.MinimumValue = -99999999999.99R
        NumberCellType2.NegativeRed = True
        NumberCellType2.Separator = ","
        Me.vs1_Sheet1.Columns.Get(1).CellType = NumberCellType2
        Me.vs1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(1).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(1).Locked = False
        Me.vs1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vs1_Sheet1.Columns.Get(1).Width = 83.0!
        NumberCellType3.DecimalSeparator = "."
        NumberCellType3.MaximumValue = 99999999999.99R
        NumberCellType3.MinimumValue = -99999999999.99R
        NumberCellType3.NegativeRed = True
        NumberCellType3.Separator = ","
        Me.vs1_Sheet1.Columns.Get(2).CellType = NumberCellType3
        Me.vs1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(2).Label = "수량"
        Me.vs1_Sheet1.Columns.Get(2).Locked = False
        Me.vs1_Sheet1.Columns.Get(2).Width = 83.0!
        NumberCellType4.DecimalSeparator = "."
        NumberCellType4.MaximumValue = 99999999999.99R
        NumberCellType4.MinimumValue = -99999999999.99R
        NumberCellType4.NegativeRed = True
        NumberCellType4.Separator = ","
        Me.vs1_Sheet1.Columns.Get(3).CellType = NumberCellType4
        Me.vs1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(3).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(3).Locked = False
        Me.vs1_Sheet1.Columns.Get(3).Width = 83.0!
        NumberCellType5.DecimalSeparator = "."
        NumberCellType5.MaximumValue = 99999999999.99R
        NumberCellType5.MinimumValue = -99999999999.99R
        NumberCellType5.NegativeRed = True
        NumberCellType5.Separator = ","
        Me.vs1_Sheet1.Columns.Get(4).CellType = NumberCellType5
        Me.vs1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(4).Label = "수량"
        Me.vs1_Sheet1.Columns.Get(4).Locked = False
        Me.vs1_Sheet1.Columns.Get(4).Width = 83.0!
        NumberCellType6.DecimalSeparator = "."
        NumberCellType6.MaximumValue = 99999999999.99R
        NumberCellType6.MinimumValue = -99999999999.99R
        NumberCellType6.NegativeRed = True
        NumberCellType6.Separator = ","
        Me.vs1_Sheet1.Columns.Get(5).CellType = NumberCellType6
        Me.vs1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(5).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(5).Locked = False
        Me.vs1_Sheet1.Columns.Get(5).Width = 83.0!
        NumberCellType7.DecimalSeparator = "."
        NumberCellType7.MaximumValue = 99999999999.99R
        NumberCellType7.MinimumValue = -99999999999.99R
        NumberCellType7.NegativeRed = True
        NumberCellType7.Separator = ","
        Me.vs1_Sheet1.Columns.Get(6).CellType = NumberCellType7
        Me.vs1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(6).Label = "수량"
        Me.vs1_Sheet1.Columns.Get(6).Locked = False
        Me.vs1_Sheet1.Columns.Get(6).Width = 83.0!
        NumberCellType8.DecimalSeparator = "."
        NumberCellType8.MaximumValue = 99999999999.99R
        NumberCellType8.MinimumValue = -99999999999.99R
        NumberCellType8.NegativeRed = True
        NumberCellType8.Separator = ","
        Me.vs1_Sheet1.Columns.Get(7).CellType = NumberCellType8
        Me.vs1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(7).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(7).Locked = False
        Me.vs1_Sheet1.Columns.Get(7).Width = 83.0!
        NumberCellType9.DecimalSeparator = "."
        NumberCellType9.MaximumValue = 99999999999.99R
        NumberCellType9.MinimumValue = -99999999999.99R
        NumberCellType9.NegativeRed = True
        NumberCellType9.Separator = ","
        Me.vs1_Sheet1.Columns.Get(8).CellType = NumberCellType9
        Me.vs1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(8).Label = "수량"
        Me.vs1_Sheet1.Columns.Get(8).Locked = False
        Me.vs1_Sheet1.Columns.Get(8).Width = 83.0!
        NumberCellType10.DecimalSeparator = "."
        NumberCellType10.MaximumValue = 99999999999.99R
        NumberCellType10.MinimumValue = -99999999999.99R
        NumberCellType10.NegativeRed = True
        NumberCellType10.Separator = ","
        Me.vs1_Sheet1.Columns.Get(9).CellType = NumberCellType10
        Me.vs1_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(9).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(9).Locked = False
        Me.vs1_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vs1_Sheet1.Columns.Get(9).Width = 83.0!
        NumberCellType11.DecimalSeparator = "."
        NumberCellType11.MaximumValue = 99999999999.99R
        NumberCellType11.MinimumValue = -99999999999.99R
        NumberCellType11.NegativeRed = True
        NumberCellType11.Separator = ","
        Me.vs1_Sheet1.Columns.Get(10).CellType = NumberCellType11
        Me.vs1_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(10).Label = "수량"
        Me.vs1_Sheet1.Columns.Get(10).Locked = False
        Me.vs1_Sheet1.Columns.Get(10).Width = 83.0!
        NumberCellType12.DecimalSeparator = "."
        NumberCellType12.MaximumValue = 99999999999.99R
        NumberCellType12.MinimumValue = -99999999999.99R
        NumberCellType12.NegativeRed = True
        NumberCellType12.Separator = ","
        Me.vs1_Sheet1.Columns.Get(11).CellType = NumberCellType12
        Me.vs1_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(11).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(11).Locked = False
        Me.vs1_Sheet1.Columns.Get(11).Width = 83.0!
        NumberCellType13.DecimalSeparator = "."
        NumberCellType13.MaximumValue = 99999999999.99R
        NumberCellType13.MinimumValue = -99999999999.99R
        NumberCellType13.NegativeRed = True
        NumberCellType13.Separator = ","
        Me.vs1_Sheet1.Columns.Get(12).CellType = NumberCellType13
        Me.vs1_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(12).Label = "수량"
        Me.vs1_Sheet1.Columns.Get(12).Locked = False
        Me.vs1_Sheet1.Columns.Get(12).Width = 83.0!
        NumberCellType14.DecimalSeparator = "."
        NumberCellType14.MaximumValue = 99999999999.99R
        NumberCellType14.MinimumValue = -99999999999.99R
        NumberCellType14.NegativeRed = True
        NumberCellType14.Separator = ","
        Me.vs1_Sheet1.Columns.Get(13).CellType = NumberCellType14
        Me.vs1_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(13).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(13).Locked = False
        Me.vs1_Sheet1.Columns.Get(13).Width = 83.0!
        NumberCellType15.DecimalSeparator = "."
        NumberCellType15.MaximumValue = 99999999999.99R
        NumberCellType15.MinimumValue = -99999999999.99R
        NumberCellType15.NegativeRed = True
        NumberCellType15.Separator = ","
        Me.vs1_Sheet1.Columns.Get(14).CellType = NumberCellType15
        Me.vs1_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(14).Label = "수량"
        Me.vs1_Sheet1.Columns.Get(14).Locked = False
        Me.vs1_Sheet1.Columns.Get(14).Width = 83.0!
        NumberCellType16.DecimalSeparator = "."
        NumberCellType16.MaximumValue = 99999999999.99R
        NumberCellType16.MinimumValue = -99999999999.99R
        NumberCellType16.NegativeRed = True
        NumberCellType16.Separator = ","
        Me.vs1_Sheet1.Columns.Get(15).CellType = NumberCellType16
        Me.vs1_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(15).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(15).Locked = False
        Me.vs1_Sheet1.Columns.Get(15).Width = 83.0!
        NumberCellType17.DecimalSeparator = "."
        NumberCellType17.MaximumValue = 99999999999.99R
        NumberCellType17.MinimumValue = -99999999999.99R
        NumberCellType17.NegativeRed = True
        NumberCellType17.Separator = ","
        Me.vs1_Sheet1.Columns.Get(16).CellType = NumberCellType17
        Me.vs1_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(16).Label = "수량"
        Me.vs1_Sheet1.Columns.Get(16).Locked = False
        Me.vs1_Sheet1.Columns.Get(16).Width = 83.0!
        NumberCellType18.DecimalSeparator = "."
        NumberCellType18.MaximumValue = 99999999999.99R
        NumberCellType18.MinimumValue = -99999999999.99R
        NumberCellType18.NegativeRed = True
        NumberCellType18.Separator = ","
        Me.vs1_Sheet1.Columns.Get(17).CellType = NumberCellType18
        Me.vs1_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(17).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(17).Locked = False
        Me.vs1_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vs1_Sheet1.Columns.Get(17).Width = 83.0!
        NumberCellType19.DecimalSeparator = "."
        NumberCellType19.MaximumValue = 99999999999.99R
        NumberCellType19.MinimumValue = -99999999999.99R
        NumberCellType19.NegativeRed = True
        NumberCellType19.Separator = ","
        Me.vs1_Sheet1.Columns.Get(18).CellType = NumberCellType19
        Me.vs1_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(18).Label = "수량"
        Me.vs1_Sheet1.Columns.Get(18).Locked = False
        Me.vs1_Sheet1.Columns.Get(18).Width = 83.0!
        NumberCellType20.DecimalSeparator = "."
        NumberCellType20.MaximumValue = 99999999999.99R
        NumberCellType20.MinimumValue = -99999999999.99R
        NumberCellType20.NegativeRed = True
        NumberCellType20.Separator = ","
        Me.vs1_Sheet1.Columns.Get(19).CellType = NumberCellType20
        Me.vs1_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(19).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(19).Locked = False
        Me.vs1_Sheet1.Columns.Get(19).Width = 83.0!
        NumberCellType21.DecimalSeparator = "."
        NumberCellType21.MaximumValue = 99999999999.99R
        NumberCellType21.MinimumValue = -99999999999.99R
        NumberCellType21.NegativeRed = True
        NumberCellType21.Separator = ","
        Me.vs1_Sheet1.Columns.Get(20).CellType = NumberCellType21
        Me.vs1_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(20).Label = "금액"
        Me.vs1_Sheet1.Columns.Get(20).Locked = False
        Me.vs1_Sheet1.Columns.Get(20).Width = 83.0!
        NumberCellType22.DecimalSeparator = "."
        NumberCellType22.MaximumValue = 99999999999.99R
        NumberCellType22.MinimumValue = -99999999999.99R
        NumberCellType22.NegativeRed = True
        NumberCellType22.Separator = ","
        Me.vs1_Sheet1.Columns.Get(21).CellType = NumberCellType22
        Me.vs1_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(21).Visible = False
        NumberCellType23.DecimalSeparator = "."
        NumberCellType23.MaximumValue = 99999999999.99R
        NumberCellType23.MinimumValue = -99999999999.99R
        NumberCellType23.NegativeRed = True
        NumberCellType23.Separator = ","
        Me.vs1_Sheet1.Columns.Get(22).CellType = NumberCellType23
        Me.vs1_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(22).Visible = False
        NumberCellType24.DecimalSeparator = "."
        NumberCellType24.MaximumValue = 99999999999.99R
        NumberCellType24.MinimumValue = -99999999999.99R
        NumberCellType24.NegativeRed = True
        NumberCellType24.Separator = ","
        Me.vs1_Sheet1.Columns.Get(23).CellType = NumberCellType24
        Me.vs1_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(23).Visible = False
        NumberCellType25.DecimalSeparator = "."
        NumberCellType25.MaximumValue = 99999999999.99R
        NumberCellType25.MinimumValue = -99999999999.99R
        NumberCellType25.NegativeRed = True
        NumberCellType25.Separator = ","
        Me.vs1_Sheet1.Columns.Get(24).CellType = NumberCellType25
        Me.vs1_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(24).Locked = True
        Me.vs1_Sheet1.Columns.Get(24).Visible = False
        NumberCellType26.DecimalSeparator = "."
        NumberCellType26.MaximumValue = 99999999999.99R
        NumberCellType26.MinimumValue = -99999999999.99R
        NumberCellType26.NegativeRed = True
        NumberCellType26.Separator = ","
        Me.vs1_Sheet1.Columns.Get(25).CellType = NumberCellType26
        Me.vs1_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vs1_Sheet1.Columns.Get(25).Label = "재고계"
        Me.vs1_Sheet1.Columns.Get(25).Locked = True
        Me.vs1_Sheet1.Columns.Get(25).Visible = False
        Me.vs1_Sheet1.Columns.Get(25).Width = 83.0!
        TextCellType1.MaxLength = 32000
        Me.vs1_Sheet1.DefaultStyle.CellType = TextCellType1
        Me.vs1_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vs1_Sheet1.DefaultStyle.Locked = False
        Me.vs1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.vs1_Sheet1.DefaultStyle.Renderer = TextCellType1
        Me.vs1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.vs1_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.vs1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vs1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vs1_Sheet1.RowHeader.Columns.Get(0).Width = 42.0!
        Me.vs1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vs1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vs1_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.vs1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vs1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vs1_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.vs1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vs1_Sheet1.Rows.Default.Resizable = False
        Me.vs1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vs1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vs1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vs1_Sheet1.SheetCornerStyle.Locked = False
        Me.vs1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vs1_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vs1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vs1_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.vs1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'I_PROFIT_LOSS_PROD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1263, 592)
        Me.Name = "I_PROFIT_LOSS_PROD"
        Me.Text = "   "
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlMiddle, 0)
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.pnlMain1.ResumeLayout(False)
        Me.pnlMain4.ResumeLayout(False)
        CType(Me.vs1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vs1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain1 As PanelP1
    Friend WithEvents SpreadP11 As SpreadP1
    Friend WithEvents pnlMain4 As PanelP1
    Friend WithEvents vs1 As SpreadP1
    Friend WithEvents vs1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objYEAR As Calvenex.ComboSelect
End Class
