<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I_FABRIC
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

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TextTipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Me.pnlMain3 = New Calvenex.PanelP1()
        Me.objDSR = New Calvenex.TextSelect()
        Me.pnlMain1 = New Calvenex.PanelP1()
        Me.objCOMPOSITION = New Calvenex.TextSelect()
        Me.objCLASSIFY = New Calvenex.TextSelect()
        Me.objITEM = New Calvenex.TextSelect()
        Me.objDIVISION = New Calvenex.TextSelect()
        Me.objGRM = New Calvenex.TextSelect()
        Me.objFREMK = New Calvenex.TextSelect()
        Me.btnFNAME = New Calvenex.ButtonP1()
        Me.objFABRICDATE = New Calvenex.DateSelect()
        Me.objFABRICSTRUCTURE = New Calvenex.TextSelect()
        Me.objFABRICMATERIAL = New Calvenex.TextSelect()
        Me.txtFCODE4 = New Calvenex.LabelP1()
        Me.txtFCODE3 = New Calvenex.LabelP1()
        Me.txtFCODE2 = New Calvenex.LabelP1()
        Me.txtFCODE1 = New Calvenex.LabelP1()
        Me.objFABRICCODE = New Calvenex.NoneSelect()
        Me.objFNAME = New Calvenex.ucIntellisenseClient()
        Me.objREMK = New Calvenex.TextSelect()
        Me.objXCHK = New Calvenex.RadioSelect()
        Me.txtFNAME = New Calvenex.NoneSelect()
        Me.objHSCODE = New Calvenex.MaskSelect()
        Me.objFCODE = New Calvenex.MaskSelect()
        Me.pnlMain4 = New Calvenex.PanelP1()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.objITEMNAME = New Calvenex.TextSelect()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap()
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.pnlMain3.SuspendLayout()
        Me.pnlMain1.SuspendLayout()
        Me.pnlMain4.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.pnlMain4)
        Me.pnlMiddle.Controls.Add(Me.pnlMain3)
        Me.pnlMiddle.Controls.Add(Me.pnlMain1)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.None
        Me.pnlMiddle.Size = New System.Drawing.Size(540, 605)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(0, 624)
        Me.pnlBottom.Size = New System.Drawing.Size(543, 34)
        '
        'pnlBL
        '
        Me.pnlBL.Location = New System.Drawing.Point(356, 3)
        Me.pnlBL.Size = New System.Drawing.Size(184, 28)
        '
        'pnlMain3
        '
        Me.pnlMain3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain3.Controls.Add(Me.objDSR)
        Me.pnlMain3.Location = New System.Drawing.Point(6, 367)
        Me.pnlMain3.Name = "pnlMain3"
        Me.pnlMain3.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain3.Size = New System.Drawing.Size(531, 51)
        Me.pnlMain3.TabIndex = 2
        '
        'objDSR
        '
        Me.objDSR.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objDSR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objDSR.ButtonTitle = "Desc."
        Me.objDSR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.objDSR.Location = New System.Drawing.Point(1, 1)
        Me.objDSR.Margin = New System.Windows.Forms.Padding(1)
        Me.objDSR.Name = "objDSR"
        Me.objDSR.Size = New System.Drawing.Size(529, 49)
        Me.objDSR.TabIndex = 30
        Me.objDSR.TextBoxConnection = Nothing
        Me.objDSR.TextBoxSource = Nothing
        Me.objDSR.TextBoxSQL = Nothing
        Me.objDSR.TextForeColor = System.Drawing.Color.Empty
        Me.objDSR.TextMaxLength = 200
        Me.objDSR.TextMultiLine = True
        Me.objDSR.TextScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.objDSR.UseSendTab = False
        '
        'pnlMain1
        '
        Me.pnlMain1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain1.Controls.Add(Me.objITEMNAME)
        Me.pnlMain1.Controls.Add(Me.objCOMPOSITION)
        Me.pnlMain1.Controls.Add(Me.objCLASSIFY)
        Me.pnlMain1.Controls.Add(Me.objITEM)
        Me.pnlMain1.Controls.Add(Me.objDIVISION)
        Me.pnlMain1.Controls.Add(Me.objGRM)
        Me.pnlMain1.Controls.Add(Me.objFREMK)
        Me.pnlMain1.Controls.Add(Me.btnFNAME)
        Me.pnlMain1.Controls.Add(Me.objFABRICDATE)
        Me.pnlMain1.Controls.Add(Me.objFABRICSTRUCTURE)
        Me.pnlMain1.Controls.Add(Me.objFABRICMATERIAL)
        Me.pnlMain1.Controls.Add(Me.txtFCODE4)
        Me.pnlMain1.Controls.Add(Me.txtFCODE3)
        Me.pnlMain1.Controls.Add(Me.txtFCODE2)
        Me.pnlMain1.Controls.Add(Me.txtFCODE1)
        Me.pnlMain1.Controls.Add(Me.objFABRICCODE)
        Me.pnlMain1.Controls.Add(Me.objFNAME)
        Me.pnlMain1.Controls.Add(Me.objREMK)
        Me.pnlMain1.Controls.Add(Me.objXCHK)
        Me.pnlMain1.Controls.Add(Me.txtFNAME)
        Me.pnlMain1.Controls.Add(Me.objHSCODE)
        Me.pnlMain1.Controls.Add(Me.objFCODE)
        Me.pnlMain1.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain1.Name = "pnlMain1"
        Me.pnlMain1.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain1.Size = New System.Drawing.Size(531, 358)
        Me.pnlMain1.TabIndex = 0
        '
        'objCOMPOSITION
        '
        Me.objCOMPOSITION.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objCOMPOSITION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objCOMPOSITION.ButtonTitle = "COMPOSITION"
        Me.objCOMPOSITION.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.objCOMPOSITION.Location = New System.Drawing.Point(1, 300)
        Me.objCOMPOSITION.Margin = New System.Windows.Forms.Padding(1)
        Me.objCOMPOSITION.Name = "objCOMPOSITION"
        Me.objCOMPOSITION.Size = New System.Drawing.Size(527, 28)
        Me.objCOMPOSITION.TabIndex = 54
        Me.objCOMPOSITION.TextBoxConnection = Nothing
        Me.objCOMPOSITION.TextBoxSource = Nothing
        Me.objCOMPOSITION.TextBoxSQL = Nothing
        Me.objCOMPOSITION.TextForeColor = System.Drawing.Color.Empty
        Me.objCOMPOSITION.TextMaxLength = 50
        '
        'objCLASSIFY
        '
        Me.objCLASSIFY.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objCLASSIFY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objCLASSIFY.ButtonEnabled = True
        Me.objCLASSIFY.ButtonTitle = "분류"
        Me.objCLASSIFY.Location = New System.Drawing.Point(2, 236)
        Me.objCLASSIFY.Margin = New System.Windows.Forms.Padding(1)
        Me.objCLASSIFY.Name = "objCLASSIFY"
        Me.objCLASSIFY.Size = New System.Drawing.Size(237, 26)
        Me.objCLASSIFY.TabIndex = 53
        Me.objCLASSIFY.TextBoxConnection = Nothing
        Me.objCLASSIFY.TextBoxSource = Nothing
        Me.objCLASSIFY.TextBoxSQL = Nothing
        Me.objCLASSIFY.TextForeColor = System.Drawing.Color.Empty
        Me.objCLASSIFY.TextMaxLength = 50
        '
        'objITEM
        '
        Me.objITEM.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objITEM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objITEM.ButtonEnabled = True
        Me.objITEM.ButtonTitle = "품목"
        Me.objITEM.Location = New System.Drawing.Point(242, 209)
        Me.objITEM.Margin = New System.Windows.Forms.Padding(1)
        Me.objITEM.Name = "objITEM"
        Me.objITEM.Size = New System.Drawing.Size(285, 26)
        Me.objITEM.TabIndex = 52
        Me.objITEM.TextBoxConnection = Nothing
        Me.objITEM.TextBoxSource = Nothing
        Me.objITEM.TextBoxSQL = Nothing
        Me.objITEM.TextForeColor = System.Drawing.Color.Empty
        Me.objITEM.TextMaxLength = 50
        '
        'objDIVISION
        '
        Me.objDIVISION.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objDIVISION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objDIVISION.ButtonEnabled = True
        Me.objDIVISION.ButtonTitle = "구분"
        Me.objDIVISION.Location = New System.Drawing.Point(2, 209)
        Me.objDIVISION.Margin = New System.Windows.Forms.Padding(1)
        Me.objDIVISION.Name = "objDIVISION"
        Me.objDIVISION.Size = New System.Drawing.Size(237, 26)
        Me.objDIVISION.TabIndex = 51
        Me.objDIVISION.TextBoxConnection = Nothing
        Me.objDIVISION.TextBoxSource = Nothing
        Me.objDIVISION.TextBoxSQL = Nothing
        Me.objDIVISION.TextForeColor = System.Drawing.Color.Empty
        Me.objDIVISION.TextMaxLength = 50
        '
        'objGRM
        '
        Me.objGRM.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objGRM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objGRM.ButtonTitle = "G/SQM"
        Me.objGRM.Location = New System.Drawing.Point(242, 154)
        Me.objGRM.Margin = New System.Windows.Forms.Padding(1)
        Me.objGRM.Name = "objGRM"
        Me.objGRM.Size = New System.Drawing.Size(285, 25)
        Me.objGRM.TabIndex = 50
        Me.objGRM.TextBoxConnection = Nothing
        Me.objGRM.TextBoxSource = Nothing
        Me.objGRM.TextBoxSQL = Nothing
        Me.objGRM.TextForeColor = System.Drawing.Color.Empty
        Me.objGRM.TextMaxLength = 50
        '
        'objFREMK
        '
        Me.objFREMK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objFREMK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objFREMK.ButtonTitle = "기타"
        Me.objFREMK.Location = New System.Drawing.Point(242, 127)
        Me.objFREMK.Margin = New System.Windows.Forms.Padding(1)
        Me.objFREMK.Name = "objFREMK"
        Me.objFREMK.Size = New System.Drawing.Size(285, 25)
        Me.objFREMK.TabIndex = 49
        Me.objFREMK.TextBoxConnection = Nothing
        Me.objFREMK.TextBoxSource = Nothing
        Me.objFREMK.TextBoxSQL = Nothing
        Me.objFREMK.TextForeColor = System.Drawing.Color.Empty
        Me.objFREMK.TextMaxLength = 50
        '
        'btnFNAME
        '
        Me.btnFNAME.Location = New System.Drawing.Point(3, 91)
        Me.btnFNAME.Name = "btnFNAME"
        Me.btnFNAME.Size = New System.Drawing.Size(524, 28)
        Me.btnFNAME.TabIndex = 48
        Me.btnFNAME.Text = "원단명 생성"
        Me.btnFNAME.UseVisualStyleBackColor = True
        '
        'objFABRICDATE
        '
        Me.objFABRICDATE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objFABRICDATE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objFABRICDATE.ButtonEnabled = False
        Me.objFABRICDATE.ButtonTitle = "원단일"
        Me.objFABRICDATE.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.objFABRICDATE.Location = New System.Drawing.Point(2, 154)
        Me.objFABRICDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objFABRICDATE.Name = "objFABRICDATE"
        Me.objFABRICDATE.SDATE = New Date(2010, 12, 7, 0, 0, 0, 0)
        Me.objFABRICDATE.Size = New System.Drawing.Size(183, 25)
        Me.objFABRICDATE.TabIndex = 45
        '
        'objFABRICSTRUCTURE
        '
        Me.objFABRICSTRUCTURE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objFABRICSTRUCTURE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objFABRICSTRUCTURE.ButtonEnabled = True
        Me.objFABRICSTRUCTURE.ButtonTitle = "원단조직"
        Me.objFABRICSTRUCTURE.Location = New System.Drawing.Point(242, 181)
        Me.objFABRICSTRUCTURE.Margin = New System.Windows.Forms.Padding(1)
        Me.objFABRICSTRUCTURE.Name = "objFABRICSTRUCTURE"
        Me.objFABRICSTRUCTURE.Size = New System.Drawing.Size(283, 26)
        Me.objFABRICSTRUCTURE.TabIndex = 44
        Me.objFABRICSTRUCTURE.TextBoxConnection = Nothing
        Me.objFABRICSTRUCTURE.TextBoxSource = Nothing
        Me.objFABRICSTRUCTURE.TextBoxSQL = Nothing
        Me.objFABRICSTRUCTURE.TextForeColor = System.Drawing.Color.Empty
        Me.objFABRICSTRUCTURE.TextMaxLength = 50
        '
        'objFABRICMATERIAL
        '
        Me.objFABRICMATERIAL.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objFABRICMATERIAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objFABRICMATERIAL.ButtonEnabled = True
        Me.objFABRICMATERIAL.ButtonTitle = "메인소재"
        Me.objFABRICMATERIAL.Location = New System.Drawing.Point(2, 181)
        Me.objFABRICMATERIAL.Margin = New System.Windows.Forms.Padding(1)
        Me.objFABRICMATERIAL.Name = "objFABRICMATERIAL"
        Me.objFABRICMATERIAL.Size = New System.Drawing.Size(237, 26)
        Me.objFABRICMATERIAL.TabIndex = 43
        Me.objFABRICMATERIAL.TextBoxConnection = Nothing
        Me.objFABRICMATERIAL.TextBoxSource = Nothing
        Me.objFABRICMATERIAL.TextBoxSQL = Nothing
        Me.objFABRICMATERIAL.TextForeColor = System.Drawing.Color.Empty
        Me.objFABRICMATERIAL.TextMaxLength = 50
        '
        'txtFCODE4
        '
        Me.txtFCODE4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFCODE4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFCODE4.ForeColor = System.Drawing.Color.Red
        Me.txtFCODE4.Location = New System.Drawing.Point(188, 130)
        Me.txtFCODE4.Name = "txtFCODE4"
        Me.txtFCODE4.Size = New System.Drawing.Size(50, 19)
        Me.txtFCODE4.TabIndex = 42
        Me.txtFCODE4.Text = "0001"
        '
        'txtFCODE3
        '
        Me.txtFCODE3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFCODE3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFCODE3.Location = New System.Drawing.Point(139, 131)
        Me.txtFCODE3.Name = "txtFCODE3"
        Me.txtFCODE3.Size = New System.Drawing.Size(50, 19)
        Me.txtFCODE3.TabIndex = 41
        Me.txtFCODE3.Text = "0000"
        '
        'txtFCODE2
        '
        Me.txtFCODE2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFCODE2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFCODE2.Location = New System.Drawing.Point(117, 130)
        Me.txtFCODE2.Name = "txtFCODE2"
        Me.txtFCODE2.Size = New System.Drawing.Size(27, 19)
        Me.txtFCODE2.TabIndex = 39
        Me.txtFCODE2.Text = "06"
        '
        'txtFCODE1
        '
        Me.txtFCODE1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFCODE1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFCODE1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtFCODE1.Location = New System.Drawing.Point(84, 130)
        Me.txtFCODE1.Name = "txtFCODE1"
        Me.txtFCODE1.Size = New System.Drawing.Size(36, 19)
        Me.txtFCODE1.TabIndex = 38
        Me.txtFCODE1.Text = "JW"
        '
        'objFABRICCODE
        '
        Me.objFABRICCODE.ButtonTitle = "F.Code"
        Me.objFABRICCODE.Location = New System.Drawing.Point(3, 127)
        Me.objFABRICCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objFABRICCODE.Name = "objFABRICCODE"
        Me.objFABRICCODE.Size = New System.Drawing.Size(236, 25)
        Me.objFABRICCODE.TabIndex = 37
        Me.objFABRICCODE.TabStop = False
        '
        'objFNAME
        '
        Me.objFNAME.BackColor = System.Drawing.Color.White
        Me.objFNAME.Enabled = False
        Me.objFNAME.Location = New System.Drawing.Point(83, 64)
        Me.objFNAME.Name = "objFNAME"
        Me.objFNAME.Search = True
        Me.objFNAME.Size = New System.Drawing.Size(442, 21)
        Me.objFNAME.TabIndex = 34
        '
        'objREMK
        '
        Me.objREMK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objREMK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objREMK.ButtonTitle = "비고"
        Me.objREMK.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.objREMK.Location = New System.Drawing.Point(1, 328)
        Me.objREMK.Margin = New System.Windows.Forms.Padding(1)
        Me.objREMK.Name = "objREMK"
        Me.objREMK.Size = New System.Drawing.Size(527, 27)
        Me.objREMK.TabIndex = 33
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
        Me.objXCHK.Location = New System.Drawing.Point(242, 237)
        Me.objXCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objXCHK.Name = "objXCHK"
        Me.objXCHK.SelectIndex = 1
        Me.objXCHK.Size = New System.Drawing.Size(236, 25)
        Me.objXCHK.TabIndex = 32
        '
        'txtFNAME
        '
        Me.txtFNAME.ButtonTitle = "명칭"
        Me.txtFNAME.Location = New System.Drawing.Point(2, 61)
        Me.txtFNAME.Margin = New System.Windows.Forms.Padding(1)
        Me.txtFNAME.Name = "txtFNAME"
        Me.txtFNAME.Size = New System.Drawing.Size(525, 28)
        Me.txtFNAME.TabIndex = 31
        '
        'objHSCODE
        '
        Me.objHSCODE.ButtonTitle = "H.S Code"
        Me.objHSCODE.Data = "    -  -"
        Me.objHSCODE.Location = New System.Drawing.Point(3, 34)
        Me.objHSCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objHSCODE.Name = "objHSCODE"
        Me.objHSCODE.Size = New System.Drawing.Size(261, 25)
        Me.objHSCODE.TabIndex = 30
        Me.objHSCODE.TextForeColor = System.Drawing.Color.Empty
        Me.objHSCODE.TextMask = "0000-00-0000"
        '
        'objFCODE
        '
        Me.objFCODE.ButtonTitle = "코드"
        Me.objFCODE.Location = New System.Drawing.Point(3, 6)
        Me.objFCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objFCODE.Name = "objFCODE"
        Me.objFCODE.Size = New System.Drawing.Size(261, 25)
        Me.objFCODE.TabIndex = 0
        Me.objFCODE.TextForeColor = System.Drawing.Color.Empty
        Me.objFCODE.TextMask = "000000"
        '
        'pnlMain4
        '
        Me.pnlMain4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain4.Controls.Add(Me.vS1)
        Me.pnlMain4.Location = New System.Drawing.Point(7, 421)
        Me.pnlMain4.Name = "pnlMain4"
        Me.pnlMain4.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain4.Size = New System.Drawing.Size(530, 178)
        Me.pnlMain4.TabIndex = 3
        '
        'vS1
        '
        Me.vS1.AccessibleDescription = "vS1, Sheet1, Row 0, Column 0, "
        Me.vS1.BackColor = System.Drawing.SystemColors.Control
        Me.vS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.vS1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vS1.Location = New System.Drawing.Point(1, 1)
        Me.vS1.Name = "vS1"
        Me.vS1.RetainSelectionBlock = False
        Me.vS1.ScrollBarShowMax = False
        Me.vS1.SelectionBlockOptions = CType((FarPoint.Win.Spread.SelectionBlockOptions.Cells Or FarPoint.Win.Spread.SelectionBlockOptions.Rows), FarPoint.Win.Spread.SelectionBlockOptions)
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS1_Sheet1})
        Me.vS1.Size = New System.Drawing.Size(528, 176)
        Me.vS1.TabIndex = 34
        Me.vS1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        Me.vS1.TabStripRatio = 0.6
        TextTipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TextTipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vS1.TextTipAppearance = TextTipAppearance1
        Me.vS1.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'InputMap1
        '
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '데이터모델을 설정합니다.
        Me.vS1_Sheet1.ColumnCount = 2
        Me.vS1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.DarkBlue, System.Drawing.Color.Empty, System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, True, False, True, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "원사명"
        Me.vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "사용구분"
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vS1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.Columns.Default.Resizable = True
        Me.vS1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        TextCellType1.MaxLength = 32000
        Me.vS1_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.vS1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vS1_Sheet1.Columns.Get(0).Label = "원사명"
        Me.vS1_Sheet1.Columns.Get(0).Locked = True
        Me.vS1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(0).Width = 418.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "..."
        ButtonCellType1.TextDown = "..."
        Me.vS1_Sheet1.Columns.Get(1).CellType = ButtonCellType1
        Me.vS1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(1).Label = "사용구분"
        Me.vS1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vS1_Sheet1.Columns.Get(1).Width = 39.0!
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
        Me.vS1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.vS1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.Rows.Default.Resizable = False
        Me.vS1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.vS1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.DarkBlue
        Me.vS1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.vS1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vS1_Sheet1.SheetCornerStyle.Parent = "HeaderDefault"
        Me.vS1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.vS1_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered)
        Me.vS1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'objITEMNAME
        '
        Me.objITEMNAME.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objITEMNAME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objITEMNAME.ButtonTitle = "ITEMNAME"
        Me.objITEMNAME.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.objITEMNAME.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.objITEMNAME.Location = New System.Drawing.Point(1, 275)
        Me.objITEMNAME.Margin = New System.Windows.Forms.Padding(1)
        Me.objITEMNAME.Name = "objITEMNAME"
        Me.objITEMNAME.Size = New System.Drawing.Size(527, 25)
        Me.objITEMNAME.TabIndex = 55
        Me.objITEMNAME.TextBoxConnection = Nothing
        Me.objITEMNAME.TextBoxSource = Nothing
        Me.objITEMNAME.TextBoxSQL = Nothing
        Me.objITEMNAME.TextForeColor = System.Drawing.Color.Empty
        Me.objITEMNAME.TextMaxLength = 300
        '
        'I_FABRIC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(543, 658)
        Me.Name = "I_FABRIC"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlMiddle, 0)
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.pnlMain3.ResumeLayout(False)
        Me.pnlMain1.ResumeLayout(False)
        Me.pnlMain4.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain3 As PanelP1
    Friend WithEvents pnlMain1 As PanelP1
    Friend WithEvents objFCODE As MaskSelect
    Friend WithEvents pnlMain4 As PanelP1
    Friend WithEvents objDSR As TextSelect
    Friend WithEvents vS1 As SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objFNAME As ucIntellisenseClient
    Friend WithEvents objREMK As TextSelect
    Friend WithEvents objXCHK As RadioSelect
    Friend WithEvents txtFNAME As NoneSelect
    Friend WithEvents objHSCODE As MaskSelect
    Friend WithEvents txtFCODE4 As LabelP1
    Friend WithEvents txtFCODE3 As LabelP1
    Friend WithEvents txtFCODE2 As LabelP1
    Friend WithEvents txtFCODE1 As LabelP1
    Friend WithEvents objFABRICCODE As NoneSelect
    Friend WithEvents objFABRICSTRUCTURE As TextSelect
    Friend WithEvents objFABRICMATERIAL As TextSelect
    Friend WithEvents objFABRICDATE As DateSelect
    Friend WithEvents btnFNAME As ButtonP1
    Friend WithEvents objFREMK As TextSelect
    Friend WithEvents objGRM As TextSelect
    Friend WithEvents objCLASSIFY As TextSelect
    Friend WithEvents objITEM As TextSelect
    Friend WithEvents objDIVISION As TextSelect
    Friend WithEvents objCOMPOSITION As TextSelect
    Friend WithEvents objITEMNAME As TextSelect
End Class
