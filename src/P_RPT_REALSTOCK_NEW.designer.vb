Partial Class P_RPT_REALSTOCK_NEW
    Inherits Calvenex.B_PFP1

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelP11 = New Calvenex.PanelP1()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.objGCODE = New Calvenex.TextSelect()
        Me.objDATE = New Calvenex.DateSelect()
        Me.objRACK = New Calvenex.RadioSelect()
        Me.objBSEL = New Calvenex.CheckSelect()
        Me.objLOC = New Calvenex.ComboSelect()
        Me.objFCODE = New Calvenex.TextSelect()
        Me.objSTNO = New Calvenex.TextSelect()
        Me.objNO = New Calvenex.TextSelect()
        Me.objYCODE = New Calvenex.TextSelect()
        Me.objRACK_CHK = New Calvenex.CheckSelect()
        Me.objprccd = New Calvenex.CheckSelect()
        Me.objDEPT = New Calvenex.ComboSelect()
        Me.objPART = New Calvenex.ComboSelect()
        Me.objTEAM = New Calvenex.ComboSelect()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.objSJGU = New System.Windows.Forms.ComboBox()
        Me.objSTATUS = New Calvenex.RadioSelect()
        Me.objSTOCK_GONGJUNG = New Calvenex.TextSelect()
        Me.OBJTMS_NO = New Calvenex.TextSelect()
        Me.OBJTMS_STYLE = New Calvenex.TextSelect()
        Me.OBJTMS_YCODE = New Calvenex.TextSelect()
        Me.OBJTMS_GCODE = New Calvenex.TextSelect()
        Me.OBJTMS_PART = New Calvenex.ComboSelect()
        Me.OBJTMS_TEAM = New Calvenex.ComboSelect()
        Me.objPERSON = New Calvenex.TextSelect()
        Me.objTEAM_combo = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.objBu_combo = New System.Windows.Forms.ComboBox()
        Me.OBJBUSEO = New Calvenex.TextSelect()
        Me.objJBGU = New Calvenex.RadioSelect()
        Me.OBJWCHK = New Calvenex.RadioSelect()
        Me.objPsel = New Calvenex.RadioSelect()
        Me.OBJREPORT = New Calvenex.RadioSelect()
        Me.OBJSALESDIVISION_COMBO = New System.Windows.Forms.ComboBox()
        Me.BUTTON4 = New System.Windows.Forms.Button()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Me.pnlTop.SuspendLayout()
        Me.grpCond.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.PanelP11.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.OBJREPORT)
        Me.pnlTop.Controls.Add(Me.objPsel)
        Me.pnlTop.Controls.Add(Me.OBJWCHK)
        Me.pnlTop.Controls.Add(Me.objJBGU)
        Me.pnlTop.Controls.Add(Me.OBJTMS_GCODE)
        Me.pnlTop.Controls.Add(Me.OBJTMS_YCODE)
        Me.pnlTop.Controls.Add(Me.objGCODE)
        Me.pnlTop.Controls.Add(Me.OBJTMS_STYLE)
        Me.pnlTop.Controls.Add(Me.OBJTMS_NO)
        Me.pnlTop.Controls.Add(Me.objSTOCK_GONGJUNG)
        Me.pnlTop.Controls.Add(Me.objSTATUS)
        Me.pnlTop.Controls.Add(Me.Button1)
        Me.pnlTop.Controls.Add(Me.objSJGU)
        Me.pnlTop.Controls.Add(Me.objprccd)
        Me.pnlTop.Controls.Add(Me.objRACK_CHK)
        Me.pnlTop.Controls.Add(Me.objYCODE)
        Me.pnlTop.Controls.Add(Me.objNO)
        Me.pnlTop.Controls.Add(Me.objFCODE)
        Me.pnlTop.Controls.Add(Me.objSTNO)
        Me.pnlTop.Controls.Add(Me.objLOC)
        Me.pnlTop.Controls.Add(Me.objBSEL)
        Me.pnlTop.Controls.Add(Me.objRACK)
        Me.pnlTop.Controls.Add(Me.objDATE)
        Me.pnlTop.Size = New System.Drawing.Size(1429, 125)
        Me.pnlTop.Controls.SetChildIndex(Me.objDATE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objRACK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objBSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objLOC, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTNO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objFCODE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objNO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objYCODE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objRACK_CHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objprccd, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSJGU, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button1, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTATUS, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTOCK_GONGJUNG, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJTMS_NO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJTMS_STYLE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objGCODE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJTMS_YCODE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJTMS_GCODE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objJBGU, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJWCHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPsel, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJREPORT, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1338, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 119)
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 119)
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.OBJSALESDIVISION_COMBO)
        Me.grpCond.Controls.Add(Me.BUTTON4)
        Me.grpCond.Controls.Add(Me.OBJBUSEO)
        Me.grpCond.Controls.Add(Me.objPERSON)
        Me.grpCond.Controls.Add(Me.objTEAM_combo)
        Me.grpCond.Controls.Add(Me.Button3)
        Me.grpCond.Controls.Add(Me.Button2)
        Me.grpCond.Controls.Add(Me.objBu_combo)
        Me.grpCond.Controls.Add(Me.OBJTMS_TEAM)
        Me.grpCond.Controls.Add(Me.OBJTMS_PART)
        Me.grpCond.Controls.Add(Me.objDEPT)
        Me.grpCond.Controls.Add(Me.objPART)
        Me.grpCond.Controls.Add(Me.objTEAM)
        Me.grpCond.Location = New System.Drawing.Point(98, 137)
        Me.grpCond.Size = New System.Drawing.Size(322, 164)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 153)
        Me.pnlMain.Size = New System.Drawing.Size(1429, 413)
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
        Me.vS1.AccessibleDescription = ""
        Me.vS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vS1.Location = New System.Drawing.Point(0, 0)
        Me.vS1.Name = "vS1"
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.vS1.Size = New System.Drawing.Size(1429, 413)
        Me.vS1.TabIndex = 9
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'objGCODE
        '
        Me.objGCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objGCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objGCODE.ButtonEnabled = True
        Me.objGCODE.ButtonTitle = "업체"
        Me.objGCODE.Location = New System.Drawing.Point(1054, 70)
        Me.objGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE.Name = "objGCODE"
        Me.objGCODE.Size = New System.Drawing.Size(274, 26)
        Me.objGCODE.TabIndex = 48
        Me.objGCODE.TextBoxConnection = Nothing
        Me.objGCODE.TextBoxSource = Nothing
        Me.objGCODE.TextBoxSQL = Nothing
        Me.objGCODE.TextForeColor = System.Drawing.Color.Empty
        '
        'objDATE
        '
        Me.objDATE.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.objDATE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objDATE.ButtonEnabled = False
        Me.objDATE.ButtonTitle = "조사일"
        Me.objDATE.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.objDATE.Location = New System.Drawing.Point(107, 15)
        Me.objDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDATE.Name = "objDATE"
        Me.objDATE.SDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Size = New System.Drawing.Size(262, 25)
        Me.objDATE.TabIndex = 68
        '
        'objRACK
        '
        Me.objRACK.ButtonTitle = "렉구분"
        Me.objRACK.Data = "렉;구르마;파레트;호기"
        Me.objRACK.Location = New System.Drawing.Point(107, 70)
        Me.objRACK.Margin = New System.Windows.Forms.Padding(1)
        Me.objRACK.Name = "objRACK"
        Me.objRACK.SelectIndex = 1
        Me.objRACK.Size = New System.Drawing.Size(346, 25)
        Me.objRACK.TabIndex = 96
        Me.objRACK.Visible = False
        '
        'objBSEL
        '
        Me.objBSEL.ButtonTitle = "작업구분"
        Me.objBSEL.Data = "본작업;샘플;반품"
        Me.objBSEL.Location = New System.Drawing.Point(371, 15)
        Me.objBSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objBSEL.Name = "objBSEL"
        Me.objBSEL.Size = New System.Drawing.Size(303, 25)
        Me.objBSEL.TabIndex = 98
        '
        'objLOC
        '
        Me.objLOC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objLOC.ButtonTitle = "위치"
        Me.objLOC.CausesValidation = False
        Me.objLOC.Data = ""
        Me.objLOC.Location = New System.Drawing.Point(107, 42)
        Me.objLOC.Margin = New System.Windows.Forms.Padding(1)
        Me.objLOC.Name = "objLOC"
        Me.objLOC.Size = New System.Drawing.Size(346, 25)
        Me.objLOC.TabIndex = 99
        '
        'objFCODE
        '
        Me.objFCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objFCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objFCODE.ButtonEnabled = True
        Me.objFCODE.ButtonTitle = "원단명"
        Me.objFCODE.Location = New System.Drawing.Point(676, 42)
        Me.objFCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objFCODE.Name = "objFCODE"
        Me.objFCODE.Size = New System.Drawing.Size(376, 25)
        Me.objFCODE.TabIndex = 101
        Me.objFCODE.TextBoxConnection = Nothing
        Me.objFCODE.TextBoxSource = Nothing
        Me.objFCODE.TextBoxSQL = Nothing
        Me.objFCODE.TextForeColor = System.Drawing.Color.Empty
        '
        'objSTNO
        '
        Me.objSTNO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTNO.ButtonEnabled = True
        Me.objSTNO.ButtonTitle = "S/#"
        Me.objSTNO.Location = New System.Drawing.Point(676, 15)
        Me.objSTNO.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTNO.Name = "objSTNO"
        Me.objSTNO.Size = New System.Drawing.Size(376, 25)
        Me.objSTNO.TabIndex = 100
        Me.objSTNO.TextBoxConnection = Nothing
        Me.objSTNO.TextBoxSource = Nothing
        Me.objSTNO.TextBoxSQL = Nothing
        Me.objSTNO.TextForeColor = System.Drawing.Color.Empty
        '
        'objNO
        '
        Me.objNO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objNO.ButtonEnabled = True
        Me.objNO.ButtonTitle = "NO"
        Me.objNO.Location = New System.Drawing.Point(455, 41)
        Me.objNO.Margin = New System.Windows.Forms.Padding(1)
        Me.objNO.Name = "objNO"
        Me.objNO.Size = New System.Drawing.Size(219, 26)
        Me.objNO.TabIndex = 102
        Me.objNO.TextBoxConnection = Nothing
        Me.objNO.TextBoxSource = Nothing
        Me.objNO.TextBoxSQL = Nothing
        Me.objNO.TextForeColor = System.Drawing.Color.Empty
        '
        'objYCODE
        '
        Me.objYCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objYCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objYCODE.ButtonEnabled = True
        Me.objYCODE.ButtonTitle = "원사명"
        Me.objYCODE.Location = New System.Drawing.Point(1054, 43)
        Me.objYCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objYCODE.Name = "objYCODE"
        Me.objYCODE.Size = New System.Drawing.Size(276, 25)
        Me.objYCODE.TabIndex = 103
        Me.objYCODE.TextBoxConnection = Nothing
        Me.objYCODE.TextBoxSource = Nothing
        Me.objYCODE.TextBoxSQL = Nothing
        Me.objYCODE.TextForeColor = System.Drawing.Color.Empty
        '
        'objRACK_CHK
        '
        Me.objRACK_CHK.ButtonTitle = "렉구분"
        Me.objRACK_CHK.Data = "렉;구르마;파레트;호기"
        Me.objRACK_CHK.Location = New System.Drawing.Point(107, 70)
        Me.objRACK_CHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objRACK_CHK.Name = "objRACK_CHK"
        Me.objRACK_CHK.Size = New System.Drawing.Size(346, 25)
        Me.objRACK_CHK.TabIndex = 98
        '
        'objprccd
        '
        Me.objprccd.AllChecked = False
        Me.objprccd.ButtonTitle = "공정구분"
        Me.objprccd.Data = "편직;염색;날염;가공;검사;완성;구매"
        Me.objprccd.Location = New System.Drawing.Point(678, 70)
        Me.objprccd.Margin = New System.Windows.Forms.Padding(1)
        Me.objprccd.Name = "objprccd"
        Me.objprccd.Size = New System.Drawing.Size(652, 25)
        Me.objprccd.TabIndex = 104
        Me.objprccd.Visible = False
        '
        'objDEPT
        '
        Me.objDEPT.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objDEPT.ButtonTitle = "사업본부"
        Me.objDEPT.CausesValidation = False
        Me.objDEPT.Data = ""
        Me.objDEPT.Location = New System.Drawing.Point(21, 118)
        Me.objDEPT.Margin = New System.Windows.Forms.Padding(1)
        Me.objDEPT.Name = "objDEPT"
        Me.objDEPT.Size = New System.Drawing.Size(301, 25)
        Me.objDEPT.TabIndex = 53
        Me.objDEPT.Visible = False
        '
        'objPART
        '
        Me.objPART.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objPART.ButtonTitle = "사업부"
        Me.objPART.CausesValidation = False
        Me.objPART.Data = ""
        Me.objPART.Location = New System.Drawing.Point(19, 118)
        Me.objPART.Margin = New System.Windows.Forms.Padding(1)
        Me.objPART.Name = "objPART"
        Me.objPART.Size = New System.Drawing.Size(301, 25)
        Me.objPART.TabIndex = 54
        Me.objPART.Visible = False
        '
        'objTEAM
        '
        Me.objTEAM.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objTEAM.ButtonTitle = "팀"
        Me.objTEAM.CausesValidation = False
        Me.objTEAM.Data = ""
        Me.objTEAM.Location = New System.Drawing.Point(19, 145)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(301, 25)
        Me.objTEAM.TabIndex = 55
        Me.objTEAM.Visible = False
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(108, 100)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 20)
        Me.Button1.TabIndex = 106
        Me.Button1.Text = "작업기준"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'objSJGU
        '
        Me.objSJGU.FormattingEnabled = True
        Me.objSJGU.Location = New System.Drawing.Point(190, 100)
        Me.objSJGU.Name = "objSJGU"
        Me.objSJGU.Size = New System.Drawing.Size(263, 20)
        Me.objSJGU.TabIndex = 105
        Me.objSJGU.Text = "전체"
        '
        'objSTATUS
        '
        Me.objSTATUS.ButtonTitle = "상태"
        Me.objSTATUS.Data = "대기;생산;전체"
        Me.objSTATUS.Location = New System.Drawing.Point(1054, 70)
        Me.objSTATUS.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTATUS.Name = "objSTATUS"
        Me.objSTATUS.SelectIndex = 3
        Me.objSTATUS.Size = New System.Drawing.Size(274, 25)
        Me.objSTATUS.TabIndex = 115
        '
        'objSTOCK_GONGJUNG
        '
        Me.objSTOCK_GONGJUNG.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTOCK_GONGJUNG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTOCK_GONGJUNG.ButtonEnabled = True
        Me.objSTOCK_GONGJUNG.ButtonTitle = "재고공정"
        Me.objSTOCK_GONGJUNG.Location = New System.Drawing.Point(1054, 15)
        Me.objSTOCK_GONGJUNG.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTOCK_GONGJUNG.Name = "objSTOCK_GONGJUNG"
        Me.objSTOCK_GONGJUNG.Size = New System.Drawing.Size(276, 27)
        Me.objSTOCK_GONGJUNG.TabIndex = 116
        Me.objSTOCK_GONGJUNG.TextBoxConnection = Nothing
        Me.objSTOCK_GONGJUNG.TextBoxSource = Nothing
        Me.objSTOCK_GONGJUNG.TextBoxSQL = Nothing
        Me.objSTOCK_GONGJUNG.TextForeColor = System.Drawing.Color.Empty
        '
        'OBJTMS_NO
        '
        Me.OBJTMS_NO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OBJTMS_NO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OBJTMS_NO.ButtonEnabled = True
        Me.OBJTMS_NO.ButtonTitle = "NO"
        Me.OBJTMS_NO.Location = New System.Drawing.Point(455, 41)
        Me.OBJTMS_NO.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJTMS_NO.Name = "OBJTMS_NO"
        Me.OBJTMS_NO.Size = New System.Drawing.Size(219, 26)
        Me.OBJTMS_NO.TabIndex = 117
        Me.OBJTMS_NO.TextBoxConnection = Nothing
        Me.OBJTMS_NO.TextBoxSource = Nothing
        Me.OBJTMS_NO.TextBoxSQL = Nothing
        Me.OBJTMS_NO.TextForeColor = System.Drawing.Color.Empty
        Me.OBJTMS_NO.Visible = False
        '
        'OBJTMS_STYLE
        '
        Me.OBJTMS_STYLE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OBJTMS_STYLE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OBJTMS_STYLE.ButtonEnabled = True
        Me.OBJTMS_STYLE.ButtonTitle = "S/#"
        Me.OBJTMS_STYLE.Location = New System.Drawing.Point(678, 15)
        Me.OBJTMS_STYLE.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJTMS_STYLE.Name = "OBJTMS_STYLE"
        Me.OBJTMS_STYLE.Size = New System.Drawing.Size(376, 25)
        Me.OBJTMS_STYLE.TabIndex = 118
        Me.OBJTMS_STYLE.TextBoxConnection = Nothing
        Me.OBJTMS_STYLE.TextBoxSource = Nothing
        Me.OBJTMS_STYLE.TextBoxSQL = Nothing
        Me.OBJTMS_STYLE.TextForeColor = System.Drawing.Color.Empty
        Me.OBJTMS_STYLE.Visible = False
        '
        'OBJTMS_YCODE
        '
        Me.OBJTMS_YCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OBJTMS_YCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OBJTMS_YCODE.ButtonEnabled = True
        Me.OBJTMS_YCODE.ButtonTitle = "원사명"
        Me.OBJTMS_YCODE.Location = New System.Drawing.Point(1054, 42)
        Me.OBJTMS_YCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJTMS_YCODE.Name = "OBJTMS_YCODE"
        Me.OBJTMS_YCODE.Size = New System.Drawing.Size(276, 25)
        Me.OBJTMS_YCODE.TabIndex = 119
        Me.OBJTMS_YCODE.TextBoxConnection = Nothing
        Me.OBJTMS_YCODE.TextBoxSource = Nothing
        Me.OBJTMS_YCODE.TextBoxSQL = Nothing
        Me.OBJTMS_YCODE.TextForeColor = System.Drawing.Color.Empty
        Me.OBJTMS_YCODE.Visible = False
        '
        'OBJTMS_GCODE
        '
        Me.OBJTMS_GCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OBJTMS_GCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OBJTMS_GCODE.ButtonEnabled = True
        Me.OBJTMS_GCODE.ButtonTitle = "업체"
        Me.OBJTMS_GCODE.Location = New System.Drawing.Point(1054, 70)
        Me.OBJTMS_GCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJTMS_GCODE.Name = "OBJTMS_GCODE"
        Me.OBJTMS_GCODE.Size = New System.Drawing.Size(274, 26)
        Me.OBJTMS_GCODE.TabIndex = 56
        Me.OBJTMS_GCODE.TextBoxConnection = Nothing
        Me.OBJTMS_GCODE.TextBoxSource = Nothing
        Me.OBJTMS_GCODE.TextBoxSQL = Nothing
        Me.OBJTMS_GCODE.TextForeColor = System.Drawing.Color.Empty
        Me.OBJTMS_GCODE.Visible = False
        '
        'OBJTMS_PART
        '
        Me.OBJTMS_PART.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OBJTMS_PART.ButtonTitle = "부서"
        Me.OBJTMS_PART.CausesValidation = False
        Me.OBJTMS_PART.Data = ""
        Me.OBJTMS_PART.Location = New System.Drawing.Point(21, 118)
        Me.OBJTMS_PART.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJTMS_PART.Name = "OBJTMS_PART"
        Me.OBJTMS_PART.Size = New System.Drawing.Size(301, 25)
        Me.OBJTMS_PART.TabIndex = 59
        Me.OBJTMS_PART.Visible = False
        '
        'OBJTMS_TEAM
        '
        Me.OBJTMS_TEAM.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OBJTMS_TEAM.ButtonTitle = "팀"
        Me.OBJTMS_TEAM.CausesValidation = False
        Me.OBJTMS_TEAM.Data = ""
        Me.OBJTMS_TEAM.Location = New System.Drawing.Point(19, 118)
        Me.OBJTMS_TEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJTMS_TEAM.Name = "OBJTMS_TEAM"
        Me.OBJTMS_TEAM.Size = New System.Drawing.Size(301, 25)
        Me.OBJTMS_TEAM.TabIndex = 60
        Me.OBJTMS_TEAM.Visible = False
        '
        'objPERSON
        '
        Me.objPERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPERSON.ButtonEnabled = True
        Me.objPERSON.ButtonTitle = "수주담당"
        Me.objPERSON.Location = New System.Drawing.Point(17, 97)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(303, 25)
        Me.objPERSON.TabIndex = 33
        Me.objPERSON.TextBoxConnection = Nothing
        Me.objPERSON.TextBoxSource = Nothing
        Me.objPERSON.TextBoxSQL = Nothing
        Me.objPERSON.TextForeColor = System.Drawing.Color.Empty
        '
        'objTEAM_combo
        '
        Me.objTEAM_combo.FormattingEnabled = True
        Me.objTEAM_combo.Location = New System.Drawing.Point(66, 71)
        Me.objTEAM_combo.Name = "objTEAM_combo"
        Me.objTEAM_combo.Size = New System.Drawing.Size(100, 20)
        Me.objTEAM_combo.TabIndex = 110
        Me.objTEAM_combo.Text = "팀"
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(17, 70)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(46, 23)
        Me.Button3.TabIndex = 109
        Me.Button3.Text = "팀"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(17, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(79, 23)
        Me.Button2.TabIndex = 108
        Me.Button2.Text = "사업부"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'objBu_combo
        '
        Me.objBu_combo.FormattingEnabled = True
        Me.objBu_combo.Location = New System.Drawing.Point(102, 19)
        Me.objBu_combo.Name = "objBu_combo"
        Me.objBu_combo.Size = New System.Drawing.Size(216, 20)
        Me.objBu_combo.TabIndex = 107
        Me.objBu_combo.Text = "사업부"
        '
        'OBJBUSEO
        '
        Me.OBJBUSEO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OBJBUSEO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OBJBUSEO.ButtonEnabled = True
        Me.OBJBUSEO.ButtonTitle = "부서"
        Me.OBJBUSEO.Location = New System.Drawing.Point(17, 41)
        Me.OBJBUSEO.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJBUSEO.Name = "OBJBUSEO"
        Me.OBJBUSEO.Size = New System.Drawing.Size(301, 25)
        Me.OBJBUSEO.TabIndex = 111
        Me.OBJBUSEO.TextBoxConnection = Nothing
        Me.OBJBUSEO.TextBoxSource = Nothing
        Me.OBJBUSEO.TextBoxSQL = Nothing
        Me.OBJBUSEO.TextForeColor = System.Drawing.Color.Empty
        '
        'objJBGU
        '
        Me.objJBGU.ButtonTitle = "자체.외주"
        Me.objJBGU.Data = "자체;외주;전체"
        Me.objJBGU.Location = New System.Drawing.Point(758, 70)
        Me.objJBGU.Margin = New System.Windows.Forms.Padding(1)
        Me.objJBGU.Name = "objJBGU"
        Me.objJBGU.SelectIndex = 3
        Me.objJBGU.Size = New System.Drawing.Size(294, 25)
        Me.objJBGU.TabIndex = 62
        '
        'OBJWCHK
        '
        Me.OBJWCHK.ButtonTitle = "진행.완료"
        Me.OBJWCHK.Data = "진행;완료;전체"
        Me.OBJWCHK.Location = New System.Drawing.Point(455, 97)
        Me.OBJWCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJWCHK.Name = "OBJWCHK"
        Me.OBJWCHK.SelectIndex = 3
        Me.OBJWCHK.Size = New System.Drawing.Size(301, 25)
        Me.OBJWCHK.TabIndex = 129
        '
        'objPsel
        '
        Me.objPsel.ButtonTitle = "작지구분"
        Me.objPsel.Data = "정작지;가작지;전체"
        Me.objPsel.Location = New System.Drawing.Point(455, 69)
        Me.objPsel.Margin = New System.Windows.Forms.Padding(1)
        Me.objPsel.Name = "objPsel"
        Me.objPsel.SelectIndex = 1
        Me.objPsel.Size = New System.Drawing.Size(301, 25)
        Me.objPsel.TabIndex = 130
        Me.objPsel.Visible = False
        '
        'OBJREPORT
        '
        Me.OBJREPORT.ButtonTitle = "레포트구분"
        Me.OBJREPORT.Data = "공정별;업체별;바이어별;부서별;벤더별"
        Me.OBJREPORT.Location = New System.Drawing.Point(758, 97)
        Me.OBJREPORT.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJREPORT.Name = "OBJREPORT"
        Me.OBJREPORT.SelectIndex = 1
        Me.OBJREPORT.Size = New System.Drawing.Size(747, 25)
        Me.OBJREPORT.TabIndex = 131
        '
        'OBJSALESDIVISION_COMBO
        '
        Me.OBJSALESDIVISION_COMBO.FormattingEnabled = True
        Me.OBJSALESDIVISION_COMBO.Location = New System.Drawing.Point(220, 72)
        Me.OBJSALESDIVISION_COMBO.Name = "OBJSALESDIVISION_COMBO"
        Me.OBJSALESDIVISION_COMBO.Size = New System.Drawing.Size(98, 20)
        Me.OBJSALESDIVISION_COMBO.TabIndex = 113
        Me.OBJSALESDIVISION_COMBO.Text = "과"
        '
        'BUTTON4
        '
        Me.BUTTON4.Enabled = False
        Me.BUTTON4.Location = New System.Drawing.Point(172, 70)
        Me.BUTTON4.Name = "BUTTON4"
        Me.BUTTON4.Size = New System.Drawing.Size(46, 23)
        Me.BUTTON4.TabIndex = 112
        Me.BUTTON4.Text = "과"
        Me.BUTTON4.UseVisualStyleBackColor = True
        '
        'P_RPT_REALSTOCK_NEW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1429, 566)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Name = "P_RPT_REALSTOCK_NEW"
        Me.Text = ""
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.grpCond, 0)
        Me.pnlTop.ResumeLayout(False)
        Me.grpCond.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.PanelP11.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
