<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class H_CUSTOMER_M
    Inherits Calvenex.B_HELP2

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
    '코드 편집기를 사용하여 수정하지는 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CheckBoxCellType6 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.vS2 = New Calvenex.SpreadP1()
        Me.vS2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.objGCHK = New Calvenex.CheckSelect()
        Me.pnlTop.SuspendLayout
        Me.pnlSearch.SuspendLayout
        Me.pnlMiddle.SuspendLayout
        Me.pnlBottom.SuspendLayout
        Me.pnlBL.SuspendLayout
        Me.splMain.Panel1.SuspendLayout
        Me.splMain.Panel2.SuspendLayout
        Me.splMain.SuspendLayout
        CType(Me.vS1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.vS1_Sheet1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.vS2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.vS2_Sheet1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'pnlTop
        '
        Me.pnlTop.Size = New System.Drawing.Size(520, 104)
        '
        'pnlSearch
        '
        Me.pnlSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.pnlSearch.Controls.Add(Me.objGCHK)
        Me.pnlSearch.Size = New System.Drawing.Size(510, 78)
        Me.pnlSearch.TabIndex = 1
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Location = New System.Drawing.Point(2, 108)
        Me.pnlMiddle.Size = New System.Drawing.Size(520, 320)
        '
        'splMain
        '
        Me.splMain.Panel1.Controls.Add(Me.vS1)
        Me.splMain.Panel2.Controls.Add(Me.vS2)
        Me.splMain.Size = New System.Drawing.Size(518, 318)
        '
        'vS1
        '
        Me.vS1.AccessibleDescription = "vS1, Sheet1, Row 0, Column 0, "
        Me.vS1.AllowUserFormulas = true
        Me.vS1.BackColor = System.Drawing.SystemColors.Control
        Me.vS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.vS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vS1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vS1.Location = New System.Drawing.Point(0, 0)
        Me.vS1.Name = "vS1"
        Me.vS1.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Rows
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS1_Sheet1})
        Me.vS1.Size = New System.Drawing.Size(464, 318)
        Me.vS1.TabIndex = 0
        Me.vS1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.AsNeeded
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset
        Me.vS1_Sheet1.SheetName = "Sheet1"
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS1_Sheet1.ColumnCount = 3
        Me.vS1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Calvenex_Blue_001", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, true, false, true, false, false, true, false, true, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.Resizable = true
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "코드"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "명칭"
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.Resizable = true
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Locked = false
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS1_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.vS1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS1_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.vS1_Sheet1.Columns.Default.Resizable = true
        CheckBoxCellType6.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)
        Me.vS1_Sheet1.Columns.Get(0).CellType = CheckBoxCellType6
        Me.vS1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(0).Label = " "
        Me.vS1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(0).Width = 18!
        Me.vS1_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.vS1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(1).Label = "코드"
        Me.vS1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.vS1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(2).Label = "명칭"
        Me.vS1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(2).Width = 329!
        Me.vS1_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.vS1_Sheet1.RowHeader.Columns.Default.Resizable = false
        Me.vS1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS1_Sheet1.RowHeader.Columns.Get(0).Width = 37!
        Me.vS1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.RowHeader.DefaultStyle.Locked = false
        Me.vS1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS1_Sheet1.RowHeader.Rows.Default.Resizable = false
        Me.vS1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS1_Sheet1.Rows.Default.Resizable = false
        Me.vS1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vS1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.SheetCornerStyle.Locked = false
        Me.vS1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS1_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        '
        'vS2
        '
        Me.vS2.AccessibleDescription = "vS2"
        Me.vS2.AllowUserFormulas = true
        Me.vS2.BackColor = System.Drawing.SystemColors.Control
        Me.vS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.vS2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vS2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vS2.Location = New System.Drawing.Point(0, 0)
        Me.vS2.Name = "vS2"
        Me.vS2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS2_Sheet1})
        Me.vS2.Size = New System.Drawing.Size(50, 318)
        Me.vS2.TabIndex = 1
        Me.vS2.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.AsNeeded
        '
        'vS2_Sheet1
        '
        Me.vS2_Sheet1.Reset
        Me.vS2_Sheet1.SheetName = "Sheet1"
        Me.vS2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vS2_Sheet1.ColumnCount = 1
        Me.vS2_Sheet1.RowCount = 41
        Me.vS2_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Calvenex_Blue_001", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, true, false, true, false, false, true, false, false, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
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
        Me.vS2_Sheet1.ColumnFooter.Columns.Default.Resizable = true
        Me.vS2_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.vS2_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS2_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.vS2_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS2_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.vS2_Sheet1.ColumnHeader.Columns.Default.Resizable = true
        Me.vS2_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.Locked = false
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS2_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS2_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.vS2_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS2_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.vS2_Sheet1.Columns.Default.Resizable = true
        TextCellType3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType3.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.vS2_Sheet1.Columns.Get(0).CellType = TextCellType3
        Me.vS2_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS2_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS2_Sheet1.Columns.Get(0).Width = 30!
        Me.vS2_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.vS2_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.vS2_Sheet1.RowHeader.Columns.Default.Resizable = false
        Me.vS2_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS2_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS2_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS2_Sheet1.RowHeader.DefaultStyle.Locked = false
        Me.vS2_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS2_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS2_Sheet1.RowHeader.Rows.Default.Resizable = false
        Me.vS2_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS2_Sheet1.RowHeader.Visible = false
        Me.vS2_Sheet1.Rows.Default.Resizable = false
        Me.vS2_Sheet1.SelectionBackColor = System.Drawing.Color.Aquamarine
        Me.vS2_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.vS2_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vS2_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.vS2_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS2_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vS2_Sheet1.SheetCornerStyle.Locked = false
        Me.vS2_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS2_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vS2_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.vS2_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        '
        'objGCHK
        '
        Me.objGCHK.ButtonTitle = "거래구분"
        Me.objGCHK.ColumnWidth = 130
        Me.objGCHK.Data = "방직;편직;염색;가공;매출;샤링;나염;도착지;기타;선염"
        Me.objGCHK.Location = New System.Drawing.Point(0, 0)
        Me.objGCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCHK.Name = "objGCHK"
        Me.objGCHK.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objGCHK.Size = New System.Drawing.Size(510, 74)
        Me.objGCHK.TabIndex = 0
        '
        'H_CUSTOMER_M
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 12!)
        Me.ClientSize = New System.Drawing.Size(524, 465)
        Me.Name = "H_CUSTOMER_M"
        Me.pnlTop.ResumeLayout(false)
        Me.pnlSearch.ResumeLayout(false)
        Me.pnlMiddle.ResumeLayout(false)
        Me.pnlBottom.ResumeLayout(false)
        Me.pnlBL.ResumeLayout(false)
        Me.splMain.Panel1.ResumeLayout(false)
        Me.splMain.Panel2.ResumeLayout(false)
        Me.splMain.ResumeLayout(false)
        CType(Me.vS1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.vS1_Sheet1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.vS2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.vS2_Sheet1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Protected WithEvents vS1 As Calvenex.SpreadP1
    Protected WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Protected WithEvents vS2 As Calvenex.SpreadP1
    Private WithEvents vS2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objGCHK As CheckSelect
End Class
