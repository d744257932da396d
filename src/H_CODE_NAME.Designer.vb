<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class H_CODE_NAME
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
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.vS1 = New Calvenex.SpreadP1
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.pnlTop.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Size = New System.Drawing.Size(520, 34)
        '
        'pnlSearch
        '
        Me.pnlSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.pnlSearch.Size = New System.Drawing.Size(510, 10)
        Me.pnlSearch.TabIndex = 1
        '
        'objSearch
        '
        Me.objSearch.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objSearch.Size = New System.Drawing.Size(415, 25)
        Me.objSearch.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objSearch.TextScrollBars = System.Windows.Forms.ScrollBars.None
        Me.objSearch.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Location = New System.Drawing.Point(2, 36)
        Me.pnlMiddle.Size = New System.Drawing.Size(520, 392)
        '
        'btnBL1
        '
        Me.btnBL1.Visible = False
        '
        'splMain
        '
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.Controls.Add(Me.vS1)
        Me.splMain.Panel2Collapsed = True
        Me.splMain.Size = New System.Drawing.Size(518, 390)
        '
        'vS1
        '
        Me.vS1.AccessibleDescription = "vS1"
        Me.vS1.BackColor = System.Drawing.SystemColors.Control
        Me.vS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.vS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vS1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.vS1.Location = New System.Drawing.Point(0, 0)
        Me.vS1.Name = "vS1"
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS1_Sheet1})
        Me.vS1.Size = New System.Drawing.Size(518, 390)
        Me.vS1.TabIndex = 0
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        Me.vS1_Sheet1.ColumnCount = 2
        Me.vS1_Sheet1.RowCount = 20
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "코드"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "명칭"
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.vS1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(0).Label = "코드"
        Me.vS1_Sheet1.Columns.Get(0).Width = 110.0!
        Me.vS1_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.vS1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(1).Label = "명칭"
        Me.vS1_Sheet1.Columns.Get(1).Width = 340.0!
        Me.vS1_Sheet1.RowHeader.Columns.Get(0).Width = 37.0!
        Me.vS1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        '
        'H_CODE_NAME
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(524, 468)
        Me.Name = "H_CODE_NAME"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents vS1 As Calvenex.SpreadP1
    Protected WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
