<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I_PO_IN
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
        Dim CellType0 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim CellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlMain1 = New Calvenex.PanelP1()
        Me.objIDATE = New Calvenex.DateSelect()
        Me.objSEQ = New Calvenex.TextSelect()
        Me.objPSEL = New Calvenex.RadioSelect()
        Me.objDEGREE = New Calvenex.TextSelect()
        Me.objGCODE_SALES = New Calvenex.TextSelect()
        Me.objDEPT = New Calvenex.ComboSelect()
        Me.objPART = New Calvenex.ComboSelect()
        Me.objTEAM = New Calvenex.ComboSelect()
        Me.objSALESDIVISION = New Calvenex.TextSelect()
        Me.objPERSON = New Calvenex.TextSelect()
        Me.objSTYLE = New Calvenex.TextSelect()
        Me.objJSEL = New Calvenex.TextSelect()
        Me.objGCODE = New Calvenex.TextSelect()
        Me.objBUYER = New Calvenex.TextSelect()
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
        Me.pnlMiddle.Size = New System.Drawing.Size(1000, 370)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(0, 370)
        Me.pnlBottom.Size = New System.Drawing.Size(1000, 32)
        '
        'pnlMain1
        '
        Me.pnlMain1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain1.Controls.Add(Me.objIDATE)
        Me.pnlMain1.Controls.Add(Me.objSEQ)
        Me.pnlMain1.Controls.Add(Me.objPSEL)
        Me.pnlMain1.Controls.Add(Me.objDEGREE)
        Me.pnlMain1.Controls.Add(Me.objGCODE_SALES)
        Me.pnlMain1.Controls.Add(Me.objDEPT)
        Me.pnlMain1.Controls.Add(Me.objPART)
        Me.pnlMain1.Controls.Add(Me.objTEAM)
        Me.pnlMain1.Controls.Add(Me.objSALESDIVISION)
        Me.pnlMain1.Controls.Add(Me.objPERSON)
        Me.pnlMain1.Controls.Add(Me.objSTYLE)
        Me.pnlMain1.Controls.Add(Me.objJSEL)
        Me.pnlMain1.Controls.Add(Me.objGCODE)
        Me.pnlMain1.Controls.Add(Me.objBUYER)
        Me.pnlMain1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain1.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain1.Name = "pnlMain1"
        Me.pnlMain1.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain1.Size = New System.Drawing.Size(994, 112)
        Me.pnlMain1.TabIndex = 0
        '
        'objIDATE
        '
        Me.objIDATE.ButtonTitle = "PO접수일"
        Me.objIDATE.Location = New System.Drawing.Point(2, 2)
        Me.objIDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objIDATE.Name = "objIDATE"
        Me.objIDATE.Size = New System.Drawing.Size(240, 25)
        Me.objIDATE.TabIndex = 0
        '
        'objSEQ
        '
        Me.objSEQ.ButtonTitle = "순번"
        Me.objSEQ.ButtonEnabled = True
        Me.objSEQ.TextBoxConnection = Nothing
        Me.objSEQ.TextBoxSource = Nothing
        Me.objSEQ.TextBoxSQL = Nothing
        Me.objSEQ.Location = New System.Drawing.Point(250, 2)
        Me.objSEQ.Margin = New System.Windows.Forms.Padding(1)
        Me.objSEQ.Name = "objSEQ"
        Me.objSEQ.Size = New System.Drawing.Size(240, 25)
        Me.objSEQ.TabIndex = 1
        '
        'objPSEL
        '
        Me.objPSEL.ButtonTitle = "작업구분"
        Me.objPSEL.Data = "본작업;샘플"
        Me.objPSEL.Location = New System.Drawing.Point(498, 2)
        Me.objPSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objPSEL.Name = "objPSEL"
        Me.objPSEL.Size = New System.Drawing.Size(240, 25)
        Me.objPSEL.TabIndex = 2
        '
        'objDEGREE
        '
        Me.objDEGREE.ButtonTitle = "차수"
        Me.objDEGREE.ButtonEnabled = True
        Me.objDEGREE.TextBoxConnection = Nothing
        Me.objDEGREE.TextBoxSource = Nothing
        Me.objDEGREE.TextBoxSQL = Nothing
        Me.objDEGREE.Location = New System.Drawing.Point(746, 2)
        Me.objDEGREE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDEGREE.Name = "objDEGREE"
        Me.objDEGREE.Size = New System.Drawing.Size(240, 25)
        Me.objDEGREE.TabIndex = 3
        '
        'objGCODE_SALES
        '
        Me.objGCODE_SALES.ButtonTitle = "작지업체"
        Me.objGCODE_SALES.ButtonEnabled = True
        Me.objGCODE_SALES.TextBoxConnection = Nothing
        Me.objGCODE_SALES.TextBoxSource = Nothing
        Me.objGCODE_SALES.TextBoxSQL = Nothing
        Me.objGCODE_SALES.Location = New System.Drawing.Point(2, 29)
        Me.objGCODE_SALES.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE_SALES.Name = "objGCODE_SALES"
        Me.objGCODE_SALES.Size = New System.Drawing.Size(240, 25)
        Me.objGCODE_SALES.TabIndex = 4
        '
        'objDEPT
        '
        Me.objDEPT.ButtonTitle = "사업부"
        Me.objDEPT.Location = New System.Drawing.Point(250, 29)
        Me.objDEPT.Margin = New System.Windows.Forms.Padding(1)
        Me.objDEPT.Name = "objDEPT"
        Me.objDEPT.Size = New System.Drawing.Size(240, 25)
        Me.objDEPT.TabIndex = 5
        '
        'objPART
        '
        Me.objPART.ButtonTitle = "부서"
        Me.objPART.Location = New System.Drawing.Point(498, 29)
        Me.objPART.Margin = New System.Windows.Forms.Padding(1)
        Me.objPART.Name = "objPART"
        Me.objPART.Size = New System.Drawing.Size(240, 25)
        Me.objPART.TabIndex = 6
        '
        'objTEAM
        '
        Me.objTEAM.ButtonTitle = "팀"
        Me.objTEAM.Location = New System.Drawing.Point(746, 29)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(240, 25)
        Me.objTEAM.TabIndex = 7
        '
        'objSALESDIVISION
        '
        Me.objSALESDIVISION.ButtonTitle = "과"
        Me.objSALESDIVISION.ButtonEnabled = True
        Me.objSALESDIVISION.TextBoxConnection = Nothing
        Me.objSALESDIVISION.TextBoxSource = Nothing
        Me.objSALESDIVISION.TextBoxSQL = Nothing
        Me.objSALESDIVISION.Location = New System.Drawing.Point(2, 56)
        Me.objSALESDIVISION.Margin = New System.Windows.Forms.Padding(1)
        Me.objSALESDIVISION.Name = "objSALESDIVISION"
        Me.objSALESDIVISION.Size = New System.Drawing.Size(240, 25)
        Me.objSALESDIVISION.TabIndex = 8
        '
        'objPERSON
        '
        Me.objPERSON.ButtonTitle = "담당"
        Me.objPERSON.ButtonEnabled = True
        Me.objPERSON.TextBoxConnection = Nothing
        Me.objPERSON.TextBoxSource = Nothing
        Me.objPERSON.TextBoxSQL = Nothing
        Me.objPERSON.Location = New System.Drawing.Point(250, 56)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(240, 25)
        Me.objPERSON.TabIndex = 9
        '
        'objSTYLE
        '
        Me.objSTYLE.ButtonTitle = "S/#"
        Me.objSTYLE.ButtonEnabled = True
        Me.objSTYLE.TextBoxConnection = Nothing
        Me.objSTYLE.TextBoxSource = Nothing
        Me.objSTYLE.TextBoxSQL = Nothing
        Me.objSTYLE.Location = New System.Drawing.Point(498, 56)
        Me.objSTYLE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTYLE.Name = "objSTYLE"
        Me.objSTYLE.Size = New System.Drawing.Size(240, 25)
        Me.objSTYLE.TabIndex = 10
        '
        'objJSEL
        '
        Me.objJSEL.ButtonTitle = "작업기준"
        Me.objJSEL.ButtonEnabled = True
        Me.objJSEL.TextBoxConnection = Nothing
        Me.objJSEL.TextBoxSource = Nothing
        Me.objJSEL.TextBoxSQL = Nothing
        Me.objJSEL.Location = New System.Drawing.Point(746, 56)
        Me.objJSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objJSEL.Name = "objJSEL"
        Me.objJSEL.Size = New System.Drawing.Size(240, 25)
        Me.objJSEL.TabIndex = 11
        '
        'objGCODE
        '
        Me.objGCODE.ButtonTitle = "VENDOR"
        Me.objGCODE.ButtonEnabled = True
        Me.objGCODE.TextBoxConnection = Nothing
        Me.objGCODE.TextBoxSource = Nothing
        Me.objGCODE.TextBoxSQL = Nothing
        Me.objGCODE.Location = New System.Drawing.Point(2, 83)
        Me.objGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE.Name = "objGCODE"
        Me.objGCODE.Size = New System.Drawing.Size(240, 25)
        Me.objGCODE.TabIndex = 12
        '
        'objBUYER
        '
        Me.objBUYER.ButtonTitle = "BUYER"
        Me.objBUYER.ButtonEnabled = True
        Me.objBUYER.TextBoxConnection = Nothing
        Me.objBUYER.TextBoxSource = Nothing
        Me.objBUYER.TextBoxSQL = Nothing
        Me.objBUYER.Location = New System.Drawing.Point(250, 83)
        Me.objBUYER.Margin = New System.Windows.Forms.Padding(1)
        Me.objBUYER.Name = "objBUYER"
        Me.objBUYER.Size = New System.Drawing.Size(240, 25)
        Me.objBUYER.TabIndex = 13
        '
        'pnlMain2
        '
        Me.pnlMain2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain2.Controls.Add(Me.vS1)
        Me.pnlMain2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain2.Location = New System.Drawing.Point(3, 115)
        Me.pnlMain2.Name = "pnlMain2"
        Me.pnlMain2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain2.Size = New System.Drawing.Size(994, 250)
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
        Me.vS1.Size = New System.Drawing.Size(992, 248)
        Me.vS1.TabIndex = 0
        Me.vS1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        Me.vS1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        Me.vS1_Sheet1.ColumnCount = 6
        Me.vS1_Sheet1.RowCount = 10
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "원단명"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "공정명"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "YD"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "KG"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "AMT"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "비고"
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.Columns.Get(0).CellType = CellType0
        Me.vS1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(0).Label = "원단명"
        Me.vS1_Sheet1.Columns.Get(0).Locked = True
        Me.vS1_Sheet1.Columns.Get(0).Width = 260.0!
        Me.vS1_Sheet1.Columns.Get(1).CellType = CellType1
        Me.vS1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(1).Label = "공정명"
        Me.vS1_Sheet1.Columns.Get(1).Locked = True
        Me.vS1_Sheet1.Columns.Get(1).Width = 220.0!
        CellType2.DecimalSeparator = "."
        CellType2.NegativeRed = True
        CellType2.Separator = ","
        CellType2.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(2).CellType = CellType2
        Me.vS1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(2).Label = "YD"
        Me.vS1_Sheet1.Columns.Get(2).Width = 90.0!
        CellType3.DecimalSeparator = "."
        CellType3.NegativeRed = True
        CellType3.Separator = ","
        CellType3.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(3).CellType = CellType3
        Me.vS1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(3).Label = "KG"
        Me.vS1_Sheet1.Columns.Get(3).Width = 90.0!
        CellType4.DecimalSeparator = "."
        CellType4.NegativeRed = True
        CellType4.Separator = ","
        CellType4.ShowSeparator = True
        Me.vS1_Sheet1.Columns.Get(4).CellType = CellType4
        Me.vS1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.vS1_Sheet1.Columns.Get(4).Label = "AMT"
        Me.vS1_Sheet1.Columns.Get(4).Width = 110.0!
        Me.vS1_Sheet1.Columns.Get(5).CellType = CellType5
        Me.vS1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(5).Label = "비고"
        Me.vS1_Sheet1.Columns.Get(5).Width = 150.0!
        Me.vS1_Sheet1.DefaultStyle.Locked = False
        Me.vS1_Sheet1.RowHeader.Columns.Get(0).Width = 37.0!
        Me.vS1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        '
        'I_PO_IN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1000, 402)
        Me.Name = "I_PO_IN"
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
    Friend WithEvents objIDATE As Calvenex.DateSelect
    Friend WithEvents objSEQ As Calvenex.TextSelect
    Friend WithEvents objPSEL As Calvenex.RadioSelect
    Friend WithEvents objDEGREE As Calvenex.TextSelect
    Friend WithEvents objGCODE_SALES As Calvenex.TextSelect
    Friend WithEvents objDEPT As Calvenex.ComboSelect
    Friend WithEvents objPART As Calvenex.ComboSelect
    Friend WithEvents objTEAM As Calvenex.ComboSelect
    Friend WithEvents objSALESDIVISION As Calvenex.TextSelect
    Friend WithEvents objPERSON As Calvenex.TextSelect
    Friend WithEvents objSTYLE As Calvenex.TextSelect
    Friend WithEvents objJSEL As Calvenex.TextSelect
    Friend WithEvents objGCODE As Calvenex.TextSelect
    Friend WithEvents objBUYER As Calvenex.TextSelect
    Friend WithEvents pnlMain2 As Calvenex.PanelP1
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
