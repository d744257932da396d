<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I_BANK_ACCOUNT_BALANCE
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
        Dim CellType0 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.pnlMain1 = New Calvenex.PanelP1()
        Me.objYEAR = New Calvenex.ComboSelect()
        Me.pnlMain2 = New Calvenex.PanelP1()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.pnlMain1.SuspendLayout()
        Me.pnlMain2.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.pnlMain2)
        Me.pnlMiddle.Controls.Add(Me.pnlMain1)
        Me.pnlMiddle.Size = New System.Drawing.Size(1000, 129)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(0, 129)
        Me.pnlBottom.Size = New System.Drawing.Size(1000, 32)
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
        Me.pnlMain1.Size = New System.Drawing.Size(994, 31)
        Me.pnlMain1.TabIndex = 0
        '
        'objYEAR
        '
        Me.objYEAR.ButtonTitle = "년월"
        Me.objYEAR.Location = New System.Drawing.Point(2, 2)
        Me.objYEAR.Margin = New System.Windows.Forms.Padding(1)
        Me.objYEAR.Name = "objYEAR"
        Me.objYEAR.Size = New System.Drawing.Size(196, 25)
        Me.objYEAR.TabIndex = 0
        '
        'pnlMain2
        '
        Me.pnlMain2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain2.Controls.Add(Me.vS1)
        Me.pnlMain2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain2.Location = New System.Drawing.Point(3, 34)
        Me.pnlMain2.Name = "pnlMain2"
        Me.pnlMain2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain2.Size = New System.Drawing.Size(994, 90)
        Me.pnlMain2.TabIndex = 1
        '
        'vS1
        '
        Me.vS1.AccessibleDescription = "vS1"
        Me.vS1.BackColor = System.Drawing.SystemColors.Control
        Me.vS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vS1.EditModeReplace = True
        Me.vS1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vS1.Location = New System.Drawing.Point(1, 1)
        Me.vS1.Name = "vS1"
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS1_Sheet1})
        Me.vS1.Size = New System.Drawing.Size(992, 88)
        Me.vS1.TabIndex = 0
        Me.vS1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        Me.vS1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        Me.vS1_Sheet1.ColumnCount = 12
        Me.vS1_Sheet1.RowCount = 1
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "기계 증설"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "설비 증설"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "건축 증설"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "토지 증설"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "기타 증설"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "증설 계"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "통장 잔액"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "증감액"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "매입액"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "정기예금 잔액"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "보통예금 잔액"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "현금"
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        CellType0.DecimalSeparator = "."
        CellType0.NegativeRed = True
        CellType0.Separator = ","
        CellType0.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(0).CellType = CellType0
        Me.vS1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(0).Label = "기계 증설"
        Me.vS1_Sheet1.Columns.Get(0).Width = 80.0!
        CellType1.DecimalSeparator = "."
        CellType1.NegativeRed = True
        CellType1.Separator = ","
        CellType1.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(1).CellType = CellType1
        Me.vS1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(1).Label = "설비 증설"
        Me.vS1_Sheet1.Columns.Get(1).Width = 80.0!
        CellType2.DecimalSeparator = "."
        CellType2.NegativeRed = True
        CellType2.Separator = ","
        CellType2.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(2).CellType = CellType2
        Me.vS1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(2).Label = "건축 증설"
        Me.vS1_Sheet1.Columns.Get(2).Width = 80.0!
        CellType3.DecimalSeparator = "."
        CellType3.NegativeRed = True
        CellType3.Separator = ","
        CellType3.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(3).CellType = CellType3
        Me.vS1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(3).Label = "토지 증설"
        Me.vS1_Sheet1.Columns.Get(3).Width = 80.0!
        CellType4.DecimalSeparator = "."
        CellType4.NegativeRed = True
        CellType4.Separator = ","
        CellType4.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(4).CellType = CellType4
        Me.vS1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(4).Label = "기타 증설"
        Me.vS1_Sheet1.Columns.Get(4).Width = 80.0!
        CellType5.DecimalSeparator = "."
        CellType5.NegativeRed = True
        CellType5.Separator = ","
        CellType5.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(5).CellType = CellType5
        Me.vS1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(5).Label = "증설 계"
        Me.vS1_Sheet1.Columns.Get(5).Locked = True
        Me.vS1_Sheet1.Columns.Get(5).Width = 80.0!
        CellType6.DecimalSeparator = "."
        CellType6.NegativeRed = True
        CellType6.Separator = ","
        CellType6.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(6).CellType = CellType6
        Me.vS1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(6).Label = "통장 잔액"
        Me.vS1_Sheet1.Columns.Get(6).Width = 80.0!
        CellType7.DecimalSeparator = "."
        CellType7.NegativeRed = True
        CellType7.Separator = ","
        CellType7.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(7).CellType = CellType7
        Me.vS1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(7).Label = "증감액"
        Me.vS1_Sheet1.Columns.Get(7).Width = 80.0!
        CellType8.DecimalSeparator = "."
        CellType8.NegativeRed = True
        CellType8.Separator = ","
        CellType8.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(8).CellType = CellType8
        Me.vS1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(8).Label = "매입액"
        Me.vS1_Sheet1.Columns.Get(8).Width = 80.0!
        CellType9.DecimalSeparator = "."
        CellType9.NegativeRed = True
        CellType9.Separator = ","
        CellType9.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(9).CellType = CellType9
        Me.vS1_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(9).Label = "정기예금 잔액"
        Me.vS1_Sheet1.Columns.Get(9).Width = 80.0!
        CellType10.DecimalSeparator = "."
        CellType10.NegativeRed = True
        CellType10.Separator = ","
        CellType10.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(10).CellType = CellType10
        Me.vS1_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(10).Label = "보통예금 잔액"
        Me.vS1_Sheet1.Columns.Get(10).Width = 80.0!
        CellType11.DecimalSeparator = "."
        CellType11.NegativeRed = True
        CellType11.Separator = ","
        CellType11.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(11).CellType = CellType11
        Me.vS1_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(11).Label = "현금"
        Me.vS1_Sheet1.Columns.Get(11).Width = 80.0!
        Me.vS1_Sheet1.DefaultStyle.Locked = False
        Me.vS1_Sheet1.RowHeader.Columns.Get(0).Width = 37.0!
        Me.vS1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        '
        'I_BANK_ACCOUNT_BALANCE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1000, 161)
        Me.Name = "I_BANK_ACCOUNT_BALANCE"
        Me.Text = "통장잔액등록"
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.pnlMain1.ResumeLayout(False)
        Me.pnlMain2.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain1 As Calvenex.PanelP1
    Friend WithEvents objYEAR As Calvenex.ComboSelect
    Friend WithEvents pnlMain2 As Calvenex.PanelP1
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
