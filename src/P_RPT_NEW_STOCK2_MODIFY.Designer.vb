Partial Class P_RPT_NEW_STOCK2_MODIFY
    Inherits Calvenex.B_PFP1

    Friend WithEvents vS2 As SpreadP1

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelP11 = New Calvenex.PanelP1()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.objSTYLE = New Calvenex.TextSelect()
        Me.objJBGU = New Calvenex.RadioSelect()
        Me.objBSEL = New Calvenex.CheckSelect()
        Me.objGCODE = New Calvenex.TextSelect()
        Me.objDEPT = New Calvenex.ComboSelect()
        Me.objPART = New Calvenex.ComboSelect()
        Me.objTEAM = New Calvenex.ComboSelect()
        Me.objGCODE2 = New Calvenex.TextSelect()
        Me.objBUYER = New Calvenex.TextSelect()
        Me.objDSEL = New Calvenex.CheckSelect()
        Me.objPERIOD = New Calvenex.RadioSelect()
        Me.objWCHK = New Calvenex.RadioSelect()
        Me.objVATSEL = New Calvenex.CheckSelect()
        Me.objAMTSEL = New Calvenex.RadioSelect()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.objSJGU = New System.Windows.Forms.ComboBox()
        Me.objDTL = New Calvenex.CheckSelect()
        Me.OBJBUSEO = New Calvenex.TextSelect()
        Me.objPROCESSING = New Calvenex.TextSelect()
        Me.objPRCCD2 = New Calvenex.CheckSelect()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.objBu_combo = New System.Windows.Forms.ComboBox()
        Me.objDATE = New Calvenex.TermSelect()
        Me.OBJPRCCD = New Calvenex.RadioSelect()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.objTEAM_combo = New System.Windows.Forms.ComboBox()
        Me.objOGcode = New Calvenex.TextSelect()
        Me.objRdExcept = New Calvenex.RadioButtonP1()
        Me.objRdEqual = New Calvenex.RadioButtonP1()
        Me.objNU = New Calvenex.RadioSelect()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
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
        Me.pnlTop.Controls.Add(Me.Button6)
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Controls.Add(Me.Button5)
        Me.pnlTop.Controls.Add(Me.Button4)
        Me.pnlTop.Controls.Add(Me.Label2)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.objNU)
        Me.pnlTop.Controls.Add(Me.objRdExcept)
        Me.pnlTop.Controls.Add(Me.objRdEqual)
        Me.pnlTop.Controls.Add(Me.objOGcode)
        Me.pnlTop.Controls.Add(Me.OBJPRCCD)
        Me.pnlTop.Controls.Add(Me.objDATE)
        Me.pnlTop.Controls.Add(Me.objPRCCD2)
        Me.pnlTop.Controls.Add(Me.Button1)
        Me.pnlTop.Controls.Add(Me.objPROCESSING)
        Me.pnlTop.Controls.Add(Me.objDTL)
        Me.pnlTop.Controls.Add(Me.objSJGU)
        Me.pnlTop.Controls.Add(Me.objVATSEL)
        Me.pnlTop.Controls.Add(Me.objAMTSEL)
        Me.pnlTop.Controls.Add(Me.objDSEL)
        Me.pnlTop.Controls.Add(Me.objPERIOD)
        Me.pnlTop.Controls.Add(Me.objWCHK)
        Me.pnlTop.Controls.Add(Me.objBUYER)
        Me.pnlTop.Controls.Add(Me.objGCODE2)
        Me.pnlTop.Controls.Add(Me.objBSEL)
        Me.pnlTop.Controls.Add(Me.objJBGU)
        Me.pnlTop.Controls.Add(Me.objSTYLE)
        Me.pnlTop.Size = New System.Drawing.Size(1723, 111)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTYLE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objJBGU, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objBSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objGCODE2, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objBUYER, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objWCHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPERIOD, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objDSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objAMTSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objVATSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSJGU, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objDTL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPROCESSING, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button1, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPRCCD2, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objDATE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJPRCCD, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objOGcode, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objRdEqual, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objRdExcept, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objNU, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Label1, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Label2, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button4, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button5, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Label3, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button6, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1632, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 105)
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 105)
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.objTEAM_combo)
        Me.grpCond.Controls.Add(Me.Button3)
        Me.grpCond.Controls.Add(Me.Button2)
        Me.grpCond.Controls.Add(Me.objGCODE)
        Me.grpCond.Controls.Add(Me.objDEPT)
        Me.grpCond.Controls.Add(Me.objBu_combo)
        Me.grpCond.Controls.Add(Me.objPART)
        Me.grpCond.Controls.Add(Me.objTEAM)
        Me.grpCond.Controls.Add(Me.OBJBUSEO)
        Me.grpCond.Location = New System.Drawing.Point(98, 137)
        Me.grpCond.Size = New System.Drawing.Size(337, 191)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 139)
        Me.pnlMain.Size = New System.Drawing.Size(1723, 427)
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
        Me.vS1.Size = New System.Drawing.Size(1723, 427)
        Me.vS1.TabIndex = 9
        '
        'SheetView1
        '
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'objSTYLE
        '
        Me.objSTYLE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTYLE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTYLE.ButtonEnabled = True
        Me.objSTYLE.ButtonTitle = "S/#"
        Me.objSTYLE.Location = New System.Drawing.Point(412, 15)
        Me.objSTYLE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTYLE.Name = "objSTYLE"
        Me.objSTYLE.Size = New System.Drawing.Size(301, 25)
        Me.objSTYLE.TabIndex = 59
        Me.objSTYLE.TextBoxConnection = Nothing
        Me.objSTYLE.TextBoxSource = Nothing
        Me.objSTYLE.TextBoxSQL = Nothing
        Me.objSTYLE.TextForeColor = System.Drawing.Color.Empty
        '
        'objJBGU
        '
        Me.objJBGU.ButtonTitle = "자체.외주"
        Me.objJBGU.Data = "자체;외주;전체"
        Me.objJBGU.Location = New System.Drawing.Point(717, 15)
        Me.objJBGU.Margin = New System.Windows.Forms.Padding(1)
        Me.objJBGU.Name = "objJBGU"
        Me.objJBGU.SelectIndex = 3
        Me.objJBGU.Size = New System.Drawing.Size(274, 25)
        Me.objJBGU.TabIndex = 61
        '
        'objBSEL
        '
        Me.objBSEL.AllChecked = False
        Me.objBSEL.ButtonTitle = "작업구분"
        Me.objBSEL.Data = "본작업;샘플;반품"
        Me.objBSEL.Location = New System.Drawing.Point(107, 46)
        Me.objBSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objBSEL.Name = "objBSEL"
        Me.objBSEL.Size = New System.Drawing.Size(301, 25)
        Me.objBSEL.TabIndex = 66
        '
        'objGCODE
        '
        Me.objGCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objGCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objGCODE.ButtonEnabled = True
        Me.objGCODE.ButtonTitle = "업체"
        Me.objGCODE.Location = New System.Drawing.Point(18, 69)
        Me.objGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE.Name = "objGCODE"
        Me.objGCODE.Size = New System.Drawing.Size(301, 25)
        Me.objGCODE.TabIndex = 48
        Me.objGCODE.TextBoxConnection = Nothing
        Me.objGCODE.TextBoxSource = Nothing
        Me.objGCODE.TextBoxSQL = Nothing
        Me.objGCODE.TextForeColor = System.Drawing.Color.Empty
        '
        'objDEPT
        '
        Me.objDEPT.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objDEPT.ButtonTitle = "사업부"
        Me.objDEPT.CausesValidation = False
        Me.objDEPT.Data = ""
        Me.objDEPT.Location = New System.Drawing.Point(18, 96)
        Me.objDEPT.Margin = New System.Windows.Forms.Padding(1)
        Me.objDEPT.Name = "objDEPT"
        Me.objDEPT.Size = New System.Drawing.Size(301, 25)
        Me.objDEPT.TabIndex = 49
        '
        'objPART
        '
        Me.objPART.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objPART.ButtonTitle = "부서"
        Me.objPART.CausesValidation = False
        Me.objPART.Data = ""
        Me.objPART.Location = New System.Drawing.Point(18, 125)
        Me.objPART.Margin = New System.Windows.Forms.Padding(1)
        Me.objPART.Name = "objPART"
        Me.objPART.Size = New System.Drawing.Size(301, 25)
        Me.objPART.TabIndex = 50
        '
        'objTEAM
        '
        Me.objTEAM.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objTEAM.ButtonTitle = "팀"
        Me.objTEAM.CausesValidation = False
        Me.objTEAM.Data = ""
        Me.objTEAM.Location = New System.Drawing.Point(18, 152)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(301, 25)
        Me.objTEAM.TabIndex = 51
        '
        'objGCODE2
        '
        Me.objGCODE2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objGCODE2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objGCODE2.ButtonEnabled = True
        Me.objGCODE2.ButtonTitle = "VENDOR"
        Me.objGCODE2.Location = New System.Drawing.Point(107, 76)
        Me.objGCODE2.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE2.Name = "objGCODE2"
        Me.objGCODE2.Size = New System.Drawing.Size(301, 25)
        Me.objGCODE2.TabIndex = 52
        Me.objGCODE2.TextBoxConnection = Nothing
        Me.objGCODE2.TextBoxSource = Nothing
        Me.objGCODE2.TextBoxSQL = Nothing
        Me.objGCODE2.TextForeColor = System.Drawing.Color.Empty
        '
        'objBUYER
        '
        Me.objBUYER.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objBUYER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objBUYER.ButtonEnabled = True
        Me.objBUYER.ButtonTitle = "BUYER"
        Me.objBUYER.Location = New System.Drawing.Point(412, 76)
        Me.objBUYER.Margin = New System.Windows.Forms.Padding(1)
        Me.objBUYER.Name = "objBUYER"
        Me.objBUYER.Size = New System.Drawing.Size(301, 25)
        Me.objBUYER.TabIndex = 53
        Me.objBUYER.TextBoxConnection = Nothing
        Me.objBUYER.TextBoxSource = Nothing
        Me.objBUYER.TextBoxSQL = Nothing
        Me.objBUYER.TextForeColor = System.Drawing.Color.Empty
        '
        'objDSEL
        '
        Me.objDSEL.AllChecked = False
        Me.objDSEL.ButtonTitle = "세부구분"
        Me.objDSEL.Data = "세부"
        Me.objDSEL.Location = New System.Drawing.Point(993, 46)
        Me.objDSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objDSEL.Name = "objDSEL"
        Me.objDSEL.Size = New System.Drawing.Size(170, 25)
        Me.objDSEL.TabIndex = 77
        '
        'objPERIOD
        '
        Me.objPERIOD.ButtonTitle = "조회기준"
        Me.objPERIOD.Data = "일별;월별;년별"
        Me.objPERIOD.Location = New System.Drawing.Point(717, 76)
        Me.objPERIOD.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERIOD.Name = "objPERIOD"
        Me.objPERIOD.SelectIndex = 1
        Me.objPERIOD.Size = New System.Drawing.Size(274, 25)
        Me.objPERIOD.TabIndex = 76
        Me.objPERIOD.Visible = False
        '
        'objWCHK
        '
        Me.objWCHK.ButtonTitle = "진행.완료"
        Me.objWCHK.Data = "진행;완료;전체"
        Me.objWCHK.Location = New System.Drawing.Point(717, 46)
        Me.objWCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objWCHK.Name = "objWCHK"
        Me.objWCHK.SelectIndex = 3
        Me.objWCHK.Size = New System.Drawing.Size(274, 25)
        Me.objWCHK.TabIndex = 73
        '
        'objVATSEL
        '
        Me.objVATSEL.AllChecked = False
        Me.objVATSEL.ButtonTitle = "부가세"
        Me.objVATSEL.Data = "포함"
        Me.objVATSEL.Location = New System.Drawing.Point(1430, 46)
        Me.objVATSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objVATSEL.Name = "objVATSEL"
        Me.objVATSEL.Size = New System.Drawing.Size(155, 25)
        Me.objVATSEL.TabIndex = 91
        '
        'objAMTSEL
        '
        Me.objAMTSEL.ButtonTitle = "금액구분"
        Me.objAMTSEL.Data = "임가공;운송;기타;전체"
        Me.objAMTSEL.Location = New System.Drawing.Point(995, 46)
        Me.objAMTSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objAMTSEL.Name = "objAMTSEL"
        Me.objAMTSEL.SelectIndex = 4
        Me.objAMTSEL.Size = New System.Drawing.Size(345, 25)
        Me.objAMTSEL.TabIndex = 90
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(412, 48)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 23)
        Me.Button1.TabIndex = 97
        Me.Button1.Text = "작업기준"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'objSJGU
        '
        Me.objSJGU.FormattingEnabled = True
        Me.objSJGU.Location = New System.Drawing.Point(494, 51)
        Me.objSJGU.Name = "objSJGU"
        Me.objSJGU.Size = New System.Drawing.Size(219, 20)
        Me.objSJGU.TabIndex = 96
        Me.objSJGU.Text = "전체"
        '
        'objDTL
        '
        Me.objDTL.AllChecked = False
        Me.objDTL.ButtonTitle = "디테일"
        Me.objDTL.Data = "디테일"
        Me.objDTL.Location = New System.Drawing.Point(995, 76)
        Me.objDTL.Margin = New System.Windows.Forms.Padding(1)
        Me.objDTL.Name = "objDTL"
        Me.objDTL.Size = New System.Drawing.Size(170, 25)
        Me.objDTL.TabIndex = 100
        '
        'OBJBUSEO
        '
        Me.OBJBUSEO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OBJBUSEO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OBJBUSEO.ButtonEnabled = True
        Me.OBJBUSEO.ButtonTitle = "부서"
        Me.OBJBUSEO.Location = New System.Drawing.Point(18, 41)
        Me.OBJBUSEO.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJBUSEO.Name = "OBJBUSEO"
        Me.OBJBUSEO.Size = New System.Drawing.Size(194, 25)
        Me.OBJBUSEO.TabIndex = 101
        Me.OBJBUSEO.TextBoxConnection = Nothing
        Me.OBJBUSEO.TextBoxSource = Nothing
        Me.OBJBUSEO.TextBoxSQL = Nothing
        Me.OBJBUSEO.TextForeColor = System.Drawing.Color.Empty
        Me.OBJBUSEO.Visible = False
        '
        'objPROCESSING
        '
        Me.objPROCESSING.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPROCESSING.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPROCESSING.ButtonEnabled = True
        Me.objPROCESSING.ButtonTitle = "공정"
        Me.objPROCESSING.Location = New System.Drawing.Point(1167, 76)
        Me.objPROCESSING.Margin = New System.Windows.Forms.Padding(1)
        Me.objPROCESSING.Name = "objPROCESSING"
        Me.objPROCESSING.Size = New System.Drawing.Size(261, 25)
        Me.objPROCESSING.TabIndex = 102
        Me.objPROCESSING.TextBoxConnection = Nothing
        Me.objPROCESSING.TextBoxSource = Nothing
        Me.objPROCESSING.TextBoxSQL = Nothing
        Me.objPROCESSING.TextForeColor = System.Drawing.Color.Empty
        '
        'objPRCCD2
        '
        Me.objPRCCD2.AllChecked = False
        Me.objPRCCD2.ButtonTitle = "염색"
        Me.objPRCCD2.Data = "염색"
        Me.objPRCCD2.Location = New System.Drawing.Point(1430, 76)
        Me.objPRCCD2.Margin = New System.Windows.Forms.Padding(1)
        Me.objPRCCD2.Name = "objPRCCD2"
        Me.objPRCCD2.Size = New System.Drawing.Size(155, 25)
        Me.objPRCCD2.TabIndex = 103
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(18, 15)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(79, 23)
        Me.Button2.TabIndex = 103
        Me.Button2.Text = "사업부"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'objBu_combo
        '
        Me.objBu_combo.FormattingEnabled = True
        Me.objBu_combo.Location = New System.Drawing.Point(103, 17)
        Me.objBu_combo.Name = "objBu_combo"
        Me.objBu_combo.Size = New System.Drawing.Size(216, 20)
        Me.objBu_combo.TabIndex = 102
        Me.objBu_combo.Text = "사업부"
        '
        'objDATE
        '
        Me.objDATE.ButtonEnabled = False
        Me.objDATE.ButtonTitle = "검색기간"
        Me.objDATE.EDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Location = New System.Drawing.Point(106, 15)
        Me.objDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDATE.Name = "objDATE"
        Me.objDATE.SDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Size = New System.Drawing.Size(302, 25)
        Me.objDATE.TabIndex = 104
        '
        'OBJPRCCD
        '
        Me.OBJPRCCD.ButtonTitle = "공정"
        Me.OBJPRCCD.Data = "염색;날염;전체"
        Me.OBJPRCCD.Location = New System.Drawing.Point(1167, 46)
        Me.OBJPRCCD.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJPRCCD.Name = "OBJPRCCD"
        Me.OBJPRCCD.Size = New System.Drawing.Size(261, 25)
        Me.OBJPRCCD.TabIndex = 107
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(216, 42)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 23)
        Me.Button3.TabIndex = 104
        Me.Button3.Text = "팀"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'objTEAM_combo
        '
        Me.objTEAM_combo.FormattingEnabled = True
        Me.objTEAM_combo.Location = New System.Drawing.Point(245, 44)
        Me.objTEAM_combo.Name = "objTEAM_combo"
        Me.objTEAM_combo.Size = New System.Drawing.Size(74, 20)
        Me.objTEAM_combo.TabIndex = 105
        Me.objTEAM_combo.Text = "팀"
        '
        'objOGcode
        '
        Me.objOGcode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objOGcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objOGcode.ButtonEnabled = True
        Me.objOGcode.ButtonTitle = "출고처"
        Me.objOGcode.Location = New System.Drawing.Point(993, 15)
        Me.objOGcode.Margin = New System.Windows.Forms.Padding(1)
        Me.objOGcode.Name = "objOGcode"
        Me.objOGcode.Size = New System.Drawing.Size(301, 25)
        Me.objOGcode.TabIndex = 108
        Me.objOGcode.TextBoxConnection = Nothing
        Me.objOGcode.TextBoxSource = Nothing
        Me.objOGcode.TextBoxSQL = Nothing
        Me.objOGcode.TextForeColor = System.Drawing.Color.Empty
        '
        'objRdExcept
        '
        Me.objRdExcept.AutoSize = True
        Me.objRdExcept.Checked = True
        Me.objRdExcept.Location = New System.Drawing.Point(1298, 12)
        Me.objRdExcept.Name = "objRdExcept"
        Me.objRdExcept.Size = New System.Drawing.Size(39, 16)
        Me.objRdExcept.TabIndex = 110
        Me.objRdExcept.TabStop = True
        Me.objRdExcept.Text = "<>"
        Me.objRdExcept.UseVisualStyleBackColor = True
        '
        'objRdEqual
        '
        Me.objRdEqual.AutoSize = True
        Me.objRdEqual.Location = New System.Drawing.Point(1298, 27)
        Me.objRdEqual.Name = "objRdEqual"
        Me.objRdEqual.Size = New System.Drawing.Size(29, 16)
        Me.objRdEqual.TabIndex = 109
        Me.objRdEqual.Text = "="
        Me.objRdEqual.UseVisualStyleBackColor = True
        '
        'objNU
        '
        Me.objNU.ButtonTitle = "기준"
        Me.objNU.Data = "당월;누계"
        Me.objNU.Location = New System.Drawing.Point(1341, 15)
        Me.objNU.Margin = New System.Windows.Forms.Padding(1)
        Me.objNU.Name = "objNU"
        Me.objNU.SelectIndex = 2
        Me.objNU.Size = New System.Drawing.Size(244, 25)
        Me.objNU.TabIndex = 111
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1504, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 12)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "00:00:00"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1504, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 12)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "00:00:00"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(1430, 40)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 114
        Me.Button4.Text = "시작시간"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(1430, 62)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 115
        Me.Button5.Text = "종료시간"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(1430, 82)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 117
        Me.Button6.Text = "소요시간"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1504, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 12)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "00:00:00"
        '
        'P_RPT_NEW_STOCK2_MODIFY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1723, 566)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Name = "P_RPT_NEW_STOCK2_MODIFY"
        Me.Text = ""
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.grpCond, 0)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.grpCond.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.PanelP11.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelP11 As Calvenex.PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As Calvenex.SpreadP1
End Class
