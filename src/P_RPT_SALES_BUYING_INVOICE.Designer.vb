<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_RPT_SALES_BUYING_INVOICE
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
        Me.PanelP11 = New Calvenex.PanelP1()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.objGCODE = New Calvenex.TextSelect()
        Me.objDEPT = New Calvenex.ComboSelect()
        Me.objPART = New Calvenex.ComboSelect()
        Me.objTEAM = New Calvenex.ComboSelect()
        Me.Panel_Master = New Calvenex.PanelP1()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Sub_Panel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.objOccur = New Calvenex.RadioSelect()
        Me.OBJVAT = New Calvenex.RadioSelect()
        Me.objPRI = New Calvenex.RadioSelect()
        Me.TIMER_PANEL = New System.Windows.Forms.FlowLayoutPanel()
        Me.Sub_Panel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.objNU = New Calvenex.RadioSelect()
        Me.objPERIOD = New Calvenex.RadioSelect()
        Me.objAMTSEL = New Calvenex.RadioSelect()
        Me.OBJPRCCD = New Calvenex.RadioSelect()
        Me.objPROCESSING = New Calvenex.TextSelect()
        Me.objPRCCD2 = New Calvenex.CheckSelect()
        Me.Sub_Panel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.objRdExcept = New Calvenex.RadioButtonP1()
        Me.objRdEqual = New Calvenex.RadioButtonP1()
        Me.objOGcode = New Calvenex.TextSelect()
        Me.objBUYER = New Calvenex.TextSelect()
        Me.objOUTGCODE = New Calvenex.TextSelect()
        Me.objSTYLE = New Calvenex.TextSelect()
        Me.Sub_Panel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.objDATE = New Calvenex.TermSelect()
        Me.objPSEL = New Calvenex.CheckSelect()
        Me.objWCHK = New Calvenex.RadioSelect()
        Me.objJBGU = New Calvenex.RadioSelect()
        Me.CALVENEX_PANEL = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.objGUBUN1 = New Calvenex.RadioSelect()
        Me.objGUBUN2 = New Calvenex.RadioSelect()
        Me.objGUBUN3 = New Calvenex.RadioSelect()
        Me.objGUBUN4 = New Calvenex.RadioSelect()
        Me.objGUBUN5 = New Calvenex.RadioSelect()
        Me.objGUBUN5_1 = New Calvenex.RadioSelect()
        Me.objGUBUN6 = New Calvenex.RadioSelect()
        Me.grpCond_MASTER_PANEL = New Calvenex.PanelP1()
        Me.grpCond_SUB_Panel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.objPERSON = New Calvenex.TextSelect()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Me.pnlTop.SuspendLayout()
        Me.grpCond.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.PanelP11.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Master.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Sub_Panel4.SuspendLayout()
        Me.Sub_Panel3.SuspendLayout()
        Me.Sub_Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Sub_Panel1.SuspendLayout()
        Me.CALVENEX_PANEL.SuspendLayout()
        Me.grpCond_MASTER_PANEL.SuspendLayout()
        Me.grpCond_SUB_Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.AutoSize = True
        Me.pnlTop.Controls.Add(Me.CALVENEX_PANEL)
        Me.pnlTop.Controls.Add(Me.Panel_Master)
        Me.pnlTop.Size = New System.Drawing.Size(1487, 430)
        Me.pnlTop.Controls.SetChildIndex(Me.Panel_Master, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.CALVENEX_PANEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1396, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 424)
        Me.btnSearch.TabIndex = 29
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 424)
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.grpCond_MASTER_PANEL)
        Me.grpCond.Location = New System.Drawing.Point(98, 160)
        Me.grpCond.Size = New System.Drawing.Size(314, 207)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 458)
        Me.pnlMain.Size = New System.Drawing.Size(1487, 181)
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
        Me.vS1.Size = New System.Drawing.Size(1487, 181)
        Me.vS1.TabIndex = 9
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'objGCODE
        '
        Me.objGCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objGCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objGCODE.ButtonEnabled = True
        Me.objGCODE.ButtonTitle = "업체"
        Me.objGCODE.Location = New System.Drawing.Point(4, 4)
        Me.objGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE.Name = "objGCODE"
        Me.objGCODE.Size = New System.Drawing.Size(301, 25)
        Me.objGCODE.TabIndex = 1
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
        Me.objDEPT.Location = New System.Drawing.Point(4, 31)
        Me.objDEPT.Margin = New System.Windows.Forms.Padding(1)
        Me.objDEPT.Name = "objDEPT"
        Me.objDEPT.Size = New System.Drawing.Size(301, 25)
        Me.objDEPT.TabIndex = 2
        '
        'objPART
        '
        Me.objPART.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objPART.ButtonTitle = "부서"
        Me.objPART.CausesValidation = False
        Me.objPART.Data = ""
        Me.objPART.Location = New System.Drawing.Point(4, 58)
        Me.objPART.Margin = New System.Windows.Forms.Padding(1)
        Me.objPART.Name = "objPART"
        Me.objPART.Size = New System.Drawing.Size(301, 25)
        Me.objPART.TabIndex = 3
        '
        'objTEAM
        '
        Me.objTEAM.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objTEAM.ButtonTitle = "팀"
        Me.objTEAM.CausesValidation = False
        Me.objTEAM.Data = ""
        Me.objTEAM.Location = New System.Drawing.Point(4, 85)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(301, 25)
        Me.objTEAM.TabIndex = 4
        '
        'Panel_Master
        '
        Me.Panel_Master.AutoSize = True
        Me.Panel_Master.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel_Master.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Master.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel_Master.Controls.Add(Me.Sub_Panel4)
        Me.Panel_Master.Controls.Add(Me.Sub_Panel3)
        Me.Panel_Master.Controls.Add(Me.Sub_Panel2)
        Me.Panel_Master.Controls.Add(Me.Sub_Panel1)
        Me.Panel_Master.Location = New System.Drawing.Point(104, 6)
        Me.Panel_Master.Name = "Panel_Master"
        Me.Panel_Master.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel_Master.Size = New System.Drawing.Size(1461, 203)
        Me.Panel_Master.TabIndex = 99
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(1285, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(29, 195)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(6, 6)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(0, 0)
        Me.FlowLayoutPanel2.TabIndex = 117
        '
        'Sub_Panel4
        '
        Me.Sub_Panel4.Controls.Add(Me.objOccur)
        Me.Sub_Panel4.Controls.Add(Me.OBJVAT)
        Me.Sub_Panel4.Controls.Add(Me.objPRI)
        Me.Sub_Panel4.Controls.Add(Me.TIMER_PANEL)
        Me.Sub_Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Sub_Panel4.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Sub_Panel4.Location = New System.Drawing.Point(1040, 3)
        Me.Sub_Panel4.Name = "Sub_Panel4"
        Me.Sub_Panel4.Padding = New System.Windows.Forms.Padding(3)
        Me.Sub_Panel4.Size = New System.Drawing.Size(245, 195)
        Me.Sub_Panel4.TabIndex = 3
        '
        'objOccur
        '
        Me.objOccur.ButtonTitle = "발생기준"
        Me.objOccur.Data = "발생;전체"
        Me.objOccur.Dock = System.Windows.Forms.DockStyle.Left
        Me.objOccur.Location = New System.Drawing.Point(4, 4)
        Me.objOccur.Margin = New System.Windows.Forms.Padding(1)
        Me.objOccur.Name = "objOccur"
        Me.objOccur.SelectIndex = 1
        Me.objOccur.Size = New System.Drawing.Size(238, 25)
        Me.objOccur.TabIndex = 119
        Me.objOccur.Visible = False
        '
        'OBJVAT
        '
        Me.OBJVAT.ButtonTitle = "부가세"
        Me.OBJVAT.Data = "과세;비과세"
        Me.OBJVAT.Dock = System.Windows.Forms.DockStyle.Left
        Me.OBJVAT.Location = New System.Drawing.Point(4, 31)
        Me.OBJVAT.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJVAT.Name = "OBJVAT"
        Me.OBJVAT.SelectIndex = 2
        Me.OBJVAT.Size = New System.Drawing.Size(238, 25)
        Me.OBJVAT.TabIndex = 121
        Me.OBJVAT.Visible = False
        '
        'objPRI
        '
        Me.objPRI.ButtonTitle = "단가 유.무"
        Me.objPRI.Data = "단가 유;전체"
        Me.objPRI.Dock = System.Windows.Forms.DockStyle.Left
        Me.objPRI.Location = New System.Drawing.Point(4, 58)
        Me.objPRI.Margin = New System.Windows.Forms.Padding(1)
        Me.objPRI.Name = "objPRI"
        Me.objPRI.SelectIndex = 2
        Me.objPRI.Size = New System.Drawing.Size(238, 25)
        Me.objPRI.TabIndex = 120
        '
        'TIMER_PANEL
        '
        Me.TIMER_PANEL.AutoSize = True
        Me.TIMER_PANEL.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.TIMER_PANEL.Location = New System.Drawing.Point(6, 87)
        Me.TIMER_PANEL.Name = "TIMER_PANEL"
        Me.TIMER_PANEL.Size = New System.Drawing.Size(0, 0)
        Me.TIMER_PANEL.TabIndex = 117
        '
        'Sub_Panel3
        '
        Me.Sub_Panel3.AutoSize = True
        Me.Sub_Panel3.Controls.Add(Me.objNU)
        Me.Sub_Panel3.Controls.Add(Me.objPERIOD)
        Me.Sub_Panel3.Controls.Add(Me.objAMTSEL)
        Me.Sub_Panel3.Controls.Add(Me.OBJPRCCD)
        Me.Sub_Panel3.Controls.Add(Me.objPROCESSING)
        Me.Sub_Panel3.Controls.Add(Me.objPRCCD2)
        Me.Sub_Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Sub_Panel3.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Sub_Panel3.Location = New System.Drawing.Point(670, 3)
        Me.Sub_Panel3.Name = "Sub_Panel3"
        Me.Sub_Panel3.Padding = New System.Windows.Forms.Padding(3)
        Me.Sub_Panel3.Size = New System.Drawing.Size(370, 195)
        Me.Sub_Panel3.TabIndex = 2
        '
        'objNU
        '
        Me.objNU.ButtonTitle = "기준"
        Me.objNU.Data = "당월;누계"
        Me.objNU.Dock = System.Windows.Forms.DockStyle.Left
        Me.objNU.Location = New System.Drawing.Point(4, 4)
        Me.objNU.Margin = New System.Windows.Forms.Padding(1)
        Me.objNU.Name = "objNU"
        Me.objNU.SelectIndex = 2
        Me.objNU.Size = New System.Drawing.Size(362, 25)
        Me.objNU.TabIndex = 16
        '
        'objPERIOD
        '
        Me.objPERIOD.ButtonTitle = "조회기준"
        Me.objPERIOD.Data = "일별;월별;년별"
        Me.objPERIOD.Dock = System.Windows.Forms.DockStyle.Left
        Me.objPERIOD.Location = New System.Drawing.Point(4, 31)
        Me.objPERIOD.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERIOD.Name = "objPERIOD"
        Me.objPERIOD.SelectIndex = 1
        Me.objPERIOD.Size = New System.Drawing.Size(362, 25)
        Me.objPERIOD.TabIndex = 17
        Me.objPERIOD.Visible = False
        '
        'objAMTSEL
        '
        Me.objAMTSEL.ButtonTitle = "금액구분"
        Me.objAMTSEL.Data = "임가공;운송;기타;전체"
        Me.objAMTSEL.Dock = System.Windows.Forms.DockStyle.Left
        Me.objAMTSEL.Location = New System.Drawing.Point(4, 58)
        Me.objAMTSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objAMTSEL.Name = "objAMTSEL"
        Me.objAMTSEL.SelectIndex = 4
        Me.objAMTSEL.Size = New System.Drawing.Size(362, 25)
        Me.objAMTSEL.TabIndex = 21
        '
        'OBJPRCCD
        '
        Me.OBJPRCCD.ButtonTitle = "공정"
        Me.OBJPRCCD.Data = "염색;날염;전체"
        Me.OBJPRCCD.Dock = System.Windows.Forms.DockStyle.Left
        Me.OBJPRCCD.Location = New System.Drawing.Point(4, 85)
        Me.OBJPRCCD.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJPRCCD.Name = "OBJPRCCD"
        Me.OBJPRCCD.SelectIndex = 3
        Me.OBJPRCCD.Size = New System.Drawing.Size(362, 25)
        Me.OBJPRCCD.TabIndex = 14
        '
        'objPROCESSING
        '
        Me.objPROCESSING.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPROCESSING.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPROCESSING.ButtonEnabled = True
        Me.objPROCESSING.ButtonTitle = "공정"
        Me.objPROCESSING.Dock = System.Windows.Forms.DockStyle.Left
        Me.objPROCESSING.Location = New System.Drawing.Point(4, 112)
        Me.objPROCESSING.Margin = New System.Windows.Forms.Padding(1)
        Me.objPROCESSING.Name = "objPROCESSING"
        Me.objPROCESSING.Size = New System.Drawing.Size(362, 25)
        Me.objPROCESSING.TabIndex = 13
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
        Me.objPRCCD2.Dock = System.Windows.Forms.DockStyle.Left
        Me.objPRCCD2.Location = New System.Drawing.Point(4, 139)
        Me.objPRCCD2.Margin = New System.Windows.Forms.Padding(1)
        Me.objPRCCD2.Name = "objPRCCD2"
        Me.objPRCCD2.Size = New System.Drawing.Size(362, 25)
        Me.objPRCCD2.TabIndex = 15
        '
        'Sub_Panel2
        '
        Me.Sub_Panel2.AutoSize = True
        Me.Sub_Panel2.Controls.Add(Me.Panel1)
        Me.Sub_Panel2.Controls.Add(Me.objBUYER)
        Me.Sub_Panel2.Controls.Add(Me.objOUTGCODE)
        Me.Sub_Panel2.Controls.Add(Me.objSTYLE)
        Me.Sub_Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Sub_Panel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Sub_Panel2.Location = New System.Drawing.Point(312, 3)
        Me.Sub_Panel2.Name = "Sub_Panel2"
        Me.Sub_Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.Sub_Panel2.Size = New System.Drawing.Size(358, 195)
        Me.Sub_Panel2.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.objRdExcept)
        Me.Panel1.Controls.Add(Me.objRdEqual)
        Me.Panel1.Controls.Add(Me.objOGcode)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(350, 32)
        Me.Panel1.TabIndex = 114
        Me.Panel1.Visible = False
        '
        'objRdExcept
        '
        Me.objRdExcept.AutoSize = True
        Me.objRdExcept.Checked = True
        Me.objRdExcept.Location = New System.Drawing.Point(278, 8)
        Me.objRdExcept.Name = "objRdExcept"
        Me.objRdExcept.Size = New System.Drawing.Size(33, 16)
        Me.objRdExcept.TabIndex = 23
        Me.objRdExcept.TabStop = True
        Me.objRdExcept.Text = "≠"
        Me.objRdExcept.UseVisualStyleBackColor = True
        '
        'objRdEqual
        '
        Me.objRdEqual.AutoSize = True
        Me.objRdEqual.Location = New System.Drawing.Point(316, 8)
        Me.objRdEqual.Name = "objRdEqual"
        Me.objRdEqual.Size = New System.Drawing.Size(29, 16)
        Me.objRdEqual.TabIndex = 24
        Me.objRdEqual.Text = "="
        Me.objRdEqual.UseVisualStyleBackColor = True
        '
        'objOGcode
        '
        Me.objOGcode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objOGcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objOGcode.ButtonEnabled = True
        Me.objOGcode.ButtonTitle = "출고처"
        Me.objOGcode.Location = New System.Drawing.Point(1, 2)
        Me.objOGcode.Margin = New System.Windows.Forms.Padding(1)
        Me.objOGcode.Name = "objOGcode"
        Me.objOGcode.Size = New System.Drawing.Size(274, 27)
        Me.objOGcode.TabIndex = 10
        Me.objOGcode.TextBoxConnection = Nothing
        Me.objOGcode.TextBoxSource = Nothing
        Me.objOGcode.TextBoxSQL = Nothing
        Me.objOGcode.TextForeColor = System.Drawing.Color.Empty
        '
        'objBUYER
        '
        Me.objBUYER.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objBUYER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objBUYER.ButtonEnabled = True
        Me.objBUYER.ButtonTitle = "BUYER"
        Me.objBUYER.Dock = System.Windows.Forms.DockStyle.Left
        Me.objBUYER.Location = New System.Drawing.Point(4, 36)
        Me.objBUYER.Margin = New System.Windows.Forms.Padding(1)
        Me.objBUYER.Name = "objBUYER"
        Me.objBUYER.Size = New System.Drawing.Size(350, 25)
        Me.objBUYER.TabIndex = 11
        Me.objBUYER.TextBoxConnection = Nothing
        Me.objBUYER.TextBoxSource = Nothing
        Me.objBUYER.TextBoxSQL = Nothing
        Me.objBUYER.TextForeColor = System.Drawing.Color.Empty
        '
        'objOUTGCODE
        '
        Me.objOUTGCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objOUTGCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objOUTGCODE.ButtonEnabled = True
        Me.objOUTGCODE.ButtonTitle = "매입처"
        Me.objOUTGCODE.Location = New System.Drawing.Point(4, 63)
        Me.objOUTGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objOUTGCODE.Name = "objOUTGCODE"
        Me.objOUTGCODE.Size = New System.Drawing.Size(350, 25)
        Me.objOUTGCODE.TabIndex = 115
        Me.objOUTGCODE.TextBoxConnection = Nothing
        Me.objOUTGCODE.TextBoxSource = Nothing
        Me.objOUTGCODE.TextBoxSQL = Nothing
        Me.objOUTGCODE.TextForeColor = System.Drawing.Color.Empty
        '
        'objSTYLE
        '
        Me.objSTYLE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTYLE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTYLE.ButtonEnabled = True
        Me.objSTYLE.ButtonTitle = "S/#"
        Me.objSTYLE.Dock = System.Windows.Forms.DockStyle.Left
        Me.objSTYLE.Location = New System.Drawing.Point(4, 90)
        Me.objSTYLE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTYLE.Name = "objSTYLE"
        Me.objSTYLE.Size = New System.Drawing.Size(350, 25)
        Me.objSTYLE.TabIndex = 7
        Me.objSTYLE.TextBoxConnection = Nothing
        Me.objSTYLE.TextBoxSource = Nothing
        Me.objSTYLE.TextBoxSQL = Nothing
        Me.objSTYLE.TextForeColor = System.Drawing.Color.Empty
        '
        'Sub_Panel1
        '
        Me.Sub_Panel1.AutoSize = True
        Me.Sub_Panel1.Controls.Add(Me.objDATE)
        Me.Sub_Panel1.Controls.Add(Me.objPSEL)
        Me.Sub_Panel1.Controls.Add(Me.objWCHK)
        Me.Sub_Panel1.Controls.Add(Me.objJBGU)
        Me.Sub_Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Sub_Panel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Sub_Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Sub_Panel1.Name = "Sub_Panel1"
        Me.Sub_Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Sub_Panel1.Size = New System.Drawing.Size(309, 195)
        Me.Sub_Panel1.TabIndex = 0
        '
        'objDATE
        '
        Me.objDATE.ButtonEnabled = False
        Me.objDATE.ButtonTitle = "검색기간"
        Me.objDATE.Dock = System.Windows.Forms.DockStyle.Left
        Me.objDATE.EDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Location = New System.Drawing.Point(4, 4)
        Me.objDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDATE.Name = "objDATE"
        Me.objDATE.SDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Size = New System.Drawing.Size(300, 25)
        Me.objDATE.TabIndex = 2
        '
        'objPSEL
        '
        Me.objPSEL.AllChecked = False
        Me.objPSEL.ButtonTitle = "작업구분"
        Me.objPSEL.Data = "본작업;샘플;반품"
        Me.objPSEL.Dock = System.Windows.Forms.DockStyle.Left
        Me.objPSEL.Location = New System.Drawing.Point(4, 31)
        Me.objPSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objPSEL.Name = "objPSEL"
        Me.objPSEL.Size = New System.Drawing.Size(301, 25)
        Me.objPSEL.TabIndex = 3
        '
        'objWCHK
        '
        Me.objWCHK.ButtonTitle = "진행.완료"
        Me.objWCHK.Data = "진행;완료;전체"
        Me.objWCHK.Dock = System.Windows.Forms.DockStyle.Left
        Me.objWCHK.Location = New System.Drawing.Point(4, 58)
        Me.objWCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objWCHK.Name = "objWCHK"
        Me.objWCHK.SelectIndex = 3
        Me.objWCHK.Size = New System.Drawing.Size(301, 25)
        Me.objWCHK.TabIndex = 5
        '
        'objJBGU
        '
        Me.objJBGU.ButtonTitle = "자체.외주"
        Me.objJBGU.Data = "자체;외주;전체"
        Me.objJBGU.Dock = System.Windows.Forms.DockStyle.Left
        Me.objJBGU.Location = New System.Drawing.Point(4, 85)
        Me.objJBGU.Margin = New System.Windows.Forms.Padding(1)
        Me.objJBGU.Name = "objJBGU"
        Me.objJBGU.SelectIndex = 3
        Me.objJBGU.Size = New System.Drawing.Size(301, 25)
        Me.objJBGU.TabIndex = 6
        '
        'CALVENEX_PANEL
        '
        Me.CALVENEX_PANEL.AutoSize = True
        Me.CALVENEX_PANEL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CALVENEX_PANEL.Controls.Add(Me.Label4)
        Me.CALVENEX_PANEL.Controls.Add(Me.objGUBUN1)
        Me.CALVENEX_PANEL.Controls.Add(Me.objGUBUN2)
        Me.CALVENEX_PANEL.Controls.Add(Me.objGUBUN3)
        Me.CALVENEX_PANEL.Controls.Add(Me.objGUBUN4)
        Me.CALVENEX_PANEL.Controls.Add(Me.objGUBUN5)
        Me.CALVENEX_PANEL.Controls.Add(Me.objGUBUN5_1)
        Me.CALVENEX_PANEL.Controls.Add(Me.objGUBUN6)
        Me.CALVENEX_PANEL.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.CALVENEX_PANEL.Location = New System.Drawing.Point(104, 209)
        Me.CALVENEX_PANEL.Name = "CALVENEX_PANEL"
        Me.CALVENEX_PANEL.Padding = New System.Windows.Forms.Padding(3)
        Me.CALVENEX_PANEL.Size = New System.Drawing.Size(1292, 215)
        Me.CALVENEX_PANEL.TabIndex = 100
        Me.ttpMain.SetToolTip(Me.CALVENEX_PANEL, "CALVENEX 계정만 보이는 검색조건입니다.")
        Me.CALVENEX_PANEL.Visible = False
        '
        'Label4
        '
        Me.Label4.AllowDrop = True
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(6, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1278, 18)
        Me.Label4.TabIndex = 118
        Me.Label4.Text = "<CALVENEX 전용 검색조건>"
        Me.ttpMain.SetToolTip(Me.Label4, "CALVENEX 계정만 보이는 검색조건입니다.")
        '
        'objGUBUN1
        '
        Me.objGUBUN1.ButtonTitle = "구분1"
        Me.objGUBUN1.Data = "매출;매입;차이"
        Me.objGUBUN1.Dock = System.Windows.Forms.DockStyle.Top
        Me.objGUBUN1.Location = New System.Drawing.Point(4, 22)
        Me.objGUBUN1.Margin = New System.Windows.Forms.Padding(1)
        Me.objGUBUN1.Name = "objGUBUN1"
        Me.objGUBUN1.SelectIndex = 1
        Me.objGUBUN1.Size = New System.Drawing.Size(1282, 25)
        Me.objGUBUN1.TabIndex = 119
        '
        'objGUBUN2
        '
        Me.objGUBUN2.ButtonTitle = "구분2"
        Me.objGUBUN2.Data = "부서별;바이어별;벤더별;매입업체;매출업체;송장"
        Me.objGUBUN2.Dock = System.Windows.Forms.DockStyle.Left
        Me.objGUBUN2.Location = New System.Drawing.Point(4, 49)
        Me.objGUBUN2.Margin = New System.Windows.Forms.Padding(1)
        Me.objGUBUN2.Name = "objGUBUN2"
        Me.objGUBUN2.SelectIndex = 1
        Me.objGUBUN2.Size = New System.Drawing.Size(1282, 25)
        Me.objGUBUN2.TabIndex = 123
        '
        'objGUBUN3
        '
        Me.objGUBUN3.ButtonTitle = "구분3"
        Me.objGUBUN3.Data = "현황;내역"
        Me.objGUBUN3.Dock = System.Windows.Forms.DockStyle.Top
        Me.objGUBUN3.Location = New System.Drawing.Point(4, 76)
        Me.objGUBUN3.Margin = New System.Windows.Forms.Padding(1)
        Me.objGUBUN3.Name = "objGUBUN3"
        Me.objGUBUN3.SelectIndex = 1
        Me.objGUBUN3.Size = New System.Drawing.Size(1282, 25)
        Me.objGUBUN3.TabIndex = 124
        '
        'objGUBUN4
        '
        Me.objGUBUN4.ButtonTitle = "구분4"
        Me.objGUBUN4.Data = "편직부;염색부;날염부;가공부;검사부;완성부;생산부"
        Me.objGUBUN4.Dock = System.Windows.Forms.DockStyle.Top
        Me.objGUBUN4.Location = New System.Drawing.Point(4, 103)
        Me.objGUBUN4.Margin = New System.Windows.Forms.Padding(1)
        Me.objGUBUN4.Name = "objGUBUN4"
        Me.objGUBUN4.SelectIndex = 1
        Me.objGUBUN4.Size = New System.Drawing.Size(1282, 25)
        Me.objGUBUN4.TabIndex = 122
        '
        'objGUBUN5
        '
        Me.objGUBUN5.ButtonTitle = "구분5"
        Me.objGUBUN5.Data = "수주;필요;입고;생산;출고;미출고;재고;청구;미청구;결제;미결제;처리;미처리"
        Me.objGUBUN5.Dock = System.Windows.Forms.DockStyle.Top
        Me.objGUBUN5.Location = New System.Drawing.Point(4, 130)
        Me.objGUBUN5.Margin = New System.Windows.Forms.Padding(1)
        Me.objGUBUN5.Name = "objGUBUN5"
        Me.objGUBUN5.SelectIndex = 1
        Me.objGUBUN5.Size = New System.Drawing.Size(1282, 25)
        Me.objGUBUN5.TabIndex = 121
        '
        'objGUBUN5_1
        '
        Me.objGUBUN5_1.ButtonTitle = "구분5_1"
        Me.objGUBUN5_1.Data = "작지;필요;입고;생산;출고;미출고;재고;청구;미청구;결제;미결제;처리;미처리"
        Me.objGUBUN5_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.objGUBUN5_1.Location = New System.Drawing.Point(4, 157)
        Me.objGUBUN5_1.Margin = New System.Windows.Forms.Padding(1)
        Me.objGUBUN5_1.Name = "objGUBUN5_1"
        Me.objGUBUN5_1.SelectIndex = 1
        Me.objGUBUN5_1.Size = New System.Drawing.Size(1282, 25)
        Me.objGUBUN5_1.TabIndex = 126
        '
        'objGUBUN6
        '
        Me.objGUBUN6.ButtonTitle = "구분6"
        Me.objGUBUN6.Data = "원사팀;제직팀;검단출고팀;생산팀;배색팀;검사팀;완성팀;전체"
        Me.objGUBUN6.Dock = System.Windows.Forms.DockStyle.Top
        Me.objGUBUN6.Location = New System.Drawing.Point(4, 184)
        Me.objGUBUN6.Margin = New System.Windows.Forms.Padding(1)
        Me.objGUBUN6.Name = "objGUBUN6"
        Me.objGUBUN6.SelectIndex = 8
        Me.objGUBUN6.Size = New System.Drawing.Size(1282, 25)
        Me.objGUBUN6.TabIndex = 127
        Me.ttpMain.SetToolTip(Me.objGUBUN6, "편직부 : 원사팀,제직팀,검단출고팀" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "염색부 : 생산팀,배색팀" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "날염부 : " &
        "생산팀,배색팀" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "")
        '
        'grpCond_MASTER_PANEL
        '
        Me.grpCond_MASTER_PANEL.AutoSize = True
        Me.grpCond_MASTER_PANEL.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.grpCond_MASTER_PANEL.Controls.Add(Me.grpCond_SUB_Panel2)
        Me.grpCond_MASTER_PANEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCond_MASTER_PANEL.Location = New System.Drawing.Point(1, 15)
        Me.grpCond_MASTER_PANEL.Name = "grpCond_MASTER_PANEL"
        Me.grpCond_MASTER_PANEL.Padding = New System.Windows.Forms.Padding(3)
        Me.grpCond_MASTER_PANEL.Size = New System.Drawing.Size(312, 191)
        Me.grpCond_MASTER_PANEL.TabIndex = 105
        '
        'grpCond_SUB_Panel2
        '
        Me.grpCond_SUB_Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grpCond_SUB_Panel2.Controls.Add(Me.objGCODE)
        Me.grpCond_SUB_Panel2.Controls.Add(Me.objDEPT)
        Me.grpCond_SUB_Panel2.Controls.Add(Me.objPART)
        Me.grpCond_SUB_Panel2.Controls.Add(Me.objTEAM)
        Me.grpCond_SUB_Panel2.Controls.Add(Me.objPERSON)
        Me.grpCond_SUB_Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpCond_SUB_Panel2.Location = New System.Drawing.Point(3, 3)
        Me.grpCond_SUB_Panel2.Name = "grpCond_SUB_Panel2"
        Me.grpCond_SUB_Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.grpCond_SUB_Panel2.Size = New System.Drawing.Size(306, 141)
        Me.grpCond_SUB_Panel2.TabIndex = 1
        '
        'objPERSON
        '
        Me.objPERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPERSON.ButtonEnabled = True
        Me.objPERSON.ButtonTitle = "담당자"
        Me.objPERSON.Location = New System.Drawing.Point(4, 112)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(306, 25)
        Me.objPERSON.TabIndex = 6
        Me.objPERSON.TextBoxConnection = Nothing
        Me.objPERSON.TextBoxSource = Nothing
        Me.objPERSON.TextBoxSQL = Nothing
        Me.objPERSON.TextForeColor = System.Drawing.Color.Empty
        '
        'P_RPT_SALES_BUYING_INVOICE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1487, 639)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Name = "P_RPT_SALES_BUYING_INVOICE"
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
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Master.ResumeLayout(False)
        Me.Panel_Master.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.Sub_Panel4.ResumeLayout(False)
        Me.Sub_Panel4.PerformLayout()
        Me.Sub_Panel3.ResumeLayout(False)
        Me.Sub_Panel2.ResumeLayout(False)
        Me.Sub_Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Sub_Panel1.ResumeLayout(False)
        Me.CALVENEX_PANEL.ResumeLayout(False)
        Me.grpCond_MASTER_PANEL.ResumeLayout(False)
        Me.grpCond_SUB_Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents vS2 As SpreadP1
    Friend WithEvents PanelP11 As PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As SpreadP1
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objGCODE As Calvenex.TextSelect
    Friend WithEvents objDEPT As Calvenex.ComboSelect
    Friend WithEvents objPART As Calvenex.ComboSelect
    Friend WithEvents objTEAM As Calvenex.ComboSelect
    Friend WithEvents Panel_Master As Calvenex.PanelP1
    Friend WithEvents Sub_Panel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Sub_Panel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Sub_Panel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Sub_Panel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents objDATE As Calvenex.TermSelect
    Friend WithEvents objPSEL As Calvenex.CheckSelect
    Friend WithEvents objSTYLE As Calvenex.TextSelect
    Friend WithEvents objWCHK As Calvenex.RadioSelect
    Friend WithEvents objJBGU As Calvenex.RadioSelect
    Friend WithEvents objOGcode As Calvenex.TextSelect
    Friend WithEvents objBUYER As Calvenex.TextSelect
    Friend WithEvents objPROCESSING As Calvenex.TextSelect
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents objRdExcept As Calvenex.RadioButtonP1
    Friend WithEvents objRdEqual As Calvenex.RadioButtonP1
    Friend WithEvents TIMER_PANEL As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CALVENEX_PANEL As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents objGUBUN1 As Calvenex.RadioSelect
    Friend WithEvents objGUBUN2 As Calvenex.RadioSelect
    Friend WithEvents objGUBUN4 As Calvenex.RadioSelect
    Friend WithEvents objGUBUN5 As Calvenex.RadioSelect
    Friend WithEvents objGUBUN5_1 As Calvenex.RadioSelect
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents objGUBUN3 As Calvenex.RadioSelect
    Friend WithEvents grpCond_MASTER_PANEL As PanelP1
    Friend WithEvents grpCond_SUB_Panel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents objPERSON As Calvenex.TextSelect
    Friend WithEvents objOUTGCODE As Calvenex.TextSelect
    Friend WithEvents objGUBUN6 As RadioSelect
    Friend WithEvents objPRI As Calvenex.RadioSelect
    Friend WithEvents objNU As Calvenex.RadioSelect
    Friend WithEvents objPERIOD As Calvenex.RadioSelect
    Friend WithEvents objAMTSEL As Calvenex.RadioSelect
    Friend WithEvents OBJPRCCD As Calvenex.RadioSelect
    Friend WithEvents objPRCCD2 As Calvenex.CheckSelect
    Friend WithEvents objOccur As RadioSelect
    Friend WithEvents OBJVAT As RadioSelect
End Class
