Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.NODE5_RPTNO_0523_KNIT_BUYER = New System.Windows.Forms.ToolStripMenuItem()
        Me.NODE5_RPTNO_0523_KNIT_VENDOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.NODE5_RPTNO_0523_KNIT_SALESOUTBOUND = New System.Windows.Forms.ToolStripMenuItem()
        Me.NODE2_RPT25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NODE2_RPT26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NODE2_RPT27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NODE2_RPT28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NODE2_RPT29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NODE2_RPT30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NODE1_MANAGE = New System.Windows.Forms.ToolStripMenuItem()
        Me.PROFIT_LOSS_MANAGE = New System.Windows.Forms.ToolStripMenuItem()
        Me.REALSTOCK_MAGAM = New System.Windows.Forms.ToolStripMenuItem()
        Me.COMPUTER_MAGAM = New System.Windows.Forms.ToolStripMenuItem()
        Me.M_PO_MANAGEMENT = New System.Windows.Forms.ToolStripMenuItem()
        Me.COMPETENCE_MANAGE = New System.Windows.Forms.ToolStripMenuItem()
        Me.PGLIST_MANAGE = New System.Windows.Forms.ToolStripMenuItem()
        Me.RPTNO_0317_PURCHASEORD_MI_DEPT = New System.Windows.Forms.ToolStripMenuItem()
        Me.RPTNO_0317_PURCHASEORD_MI_OUTBOUND = New System.Windows.Forms.ToolStripMenuItem()
        Me.RPTNO_0317_PURCHASEORD_MI_ITEM = New System.Windows.Forms.ToolStripMenuItem()
        Me.RPTNO_0318_ORDERED_MI_DEPT = New System.Windows.Forms.ToolStripMenuItem()
        Me.RPTNO_0318_ORDERED_MI_OUTBOUND = New System.Windows.Forms.ToolStripMenuItem()
        Me.RPTNO_0318_ORDERED_MI_ITEM = New System.Windows.Forms.ToolStripMenuItem()
        Me.RPTNO_0268 = New System.Windows.Forms.ToolStripMenuItem()
        Dim NODE2_RPT32 As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'NODE2_RPT32
        '
        NODE2_RPT32.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE03_RPTNO_0323, Me.NODE03_RPTNO_0331, Me.NODE03_RPTNO_0334, Me.NODE03_RPTNO_0336, Me.NODE03_RPTNO_0337, Me.NODE03_RPTNO_0339})
        NODE2_RPT32.Name = "NODE2_RPT32"
        NODE2_RPT32.Size = New System.Drawing.Size(249, 22)
        NODE2_RPT32.Text = "14. 매입송장관리"
        '
        'NODE03_RPTNO_0323
        '
        Me.NODE03_RPTNO_0323.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0323_KNIT})
        Me.NODE03_RPTNO_0323.Name = "NODE03_RPTNO_0323"
        Me.NODE03_RPTNO_0323.Size = New System.Drawing.Size(209, 22)
        Me.NODE03_RPTNO_0323.Text = "1. 작업 지시서 송장(323)"
        '
        'RPTNO_0323_KNIT
        '
        Me.RPTNO_0323_KNIT.Name = "RPTNO_0323_KNIT"
        Me.RPTNO_0323_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0323_KNIT.Text = "편직부"
        '
        'NODE03_RPTNO_0331
        '
        Me.NODE03_RPTNO_0331.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0331_KNIT})
        Me.NODE03_RPTNO_0331.Name = "NODE03_RPTNO_0331"
        Me.NODE03_RPTNO_0331.Size = New System.Drawing.Size(209, 22)
        Me.NODE03_RPTNO_0331.Text = "9. 입고 송장(331)"
        '
        'RPTNO_0331_KNIT
        '
        Me.RPTNO_0331_KNIT.Name = "RPTNO_0331_KNIT"
        Me.RPTNO_0331_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0331_KNIT.Text = "편직부"
        '
        'NODE03_RPTNO_0334
        '
        Me.NODE03_RPTNO_0334.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0334_KNIT})
        Me.NODE03_RPTNO_0334.Name = "NODE03_RPTNO_0334"
        Me.NODE03_RPTNO_0334.Size = New System.Drawing.Size(209, 22)
        Me.NODE03_RPTNO_0334.Text = "12. 출고 송장(334)"
        '
        'RPTNO_0334_KNIT
        '
        Me.RPTNO_0334_KNIT.Name = "RPTNO_0334_KNIT"
        Me.RPTNO_0334_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0334_KNIT.Text = "편직부"
        '
        'NODE03_RPTNO_0336
        '
        Me.NODE03_RPTNO_0336.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0336_KNIT})
        Me.NODE03_RPTNO_0336.Name = "NODE03_RPTNO_0336"
        Me.NODE03_RPTNO_0336.Size = New System.Drawing.Size(209, 22)
        Me.NODE03_RPTNO_0336.Text = "14. 재고 송장(336)"
        '
        'RPTNO_0336_KNIT
        '
        Me.RPTNO_0336_KNIT.Name = "RPTNO_0336_KNIT"
        Me.RPTNO_0336_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0336_KNIT.Text = "편직부"
        '
        'NODE03_RPTNO_0337
        '
        Me.NODE03_RPTNO_0337.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0337_KNIT})
        Me.NODE03_RPTNO_0337.Name = "NODE03_RPTNO_0337"
        Me.NODE03_RPTNO_0337.Size = New System.Drawing.Size(209, 22)
        Me.NODE03_RPTNO_0337.Text = "15. 지급청구 송장(337)"
        '
        'RPTNO_0337_KNIT
        '
        Me.RPTNO_0337_KNIT.Name = "RPTNO_0337_KNIT"
        Me.RPTNO_0337_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0337_KNIT.Text = "편직부"
        '
        'NODE03_RPTNO_0339
        '
        Me.NODE03_RPTNO_0339.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0339_KNIT})
        Me.NODE03_RPTNO_0339.Name = "NODE03_RPTNO_0339"
        Me.NODE03_RPTNO_0339.Size = New System.Drawing.Size(209, 22)
        Me.NODE03_RPTNO_0339.Text = "17. 지급결제 송장(339)"
        '
        'RPTNO_0339_KNIT
        '
        Me.RPTNO_0339_KNIT.Name = "RPTNO_0339_KNIT"
        Me.RPTNO_0339_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0339_KNIT.Text = "편직부"
        '
        'mnuMain
        '
        Me.mnuMain.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mitFile, Me.mitWindow, Me.NODE1_REPORT, Me.NODE1_MANAGE})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.MdiWindowListItem = Me.mitWindow
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.mnuMain.Size = New System.Drawing.Size(966, 24)
        Me.mnuMain.TabIndex = 3
        Me.mnuMain.Text = "                                                     "
        Me.mnuMain.Visible = False
        '
        'mitFile
        '
        Me.mitFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mitFileExit, Me.BTN_LOGOUT})
        Me.mitFile.Name = "mitFile"
        Me.mitFile.Size = New System.Drawing.Size(57, 20)
        Me.mitFile.Text = "파일(&F)"
        '
        'mitFileExit
        '
        Me.mitFileExit.Name = "mitFileExit"
        Me.mitFileExit.Size = New System.Drawing.Size(125, 22)
        Me.mitFileExit.Text = "끝내기(&X)"
        '
        'BTN_LOGOUT
        '
        Me.BTN_LOGOUT.Name = "BTN_LOGOUT"
        Me.BTN_LOGOUT.Size = New System.Drawing.Size(125, 22)
        Me.BTN_LOGOUT.Text = "로그아웃"
        '
        'mitWindow
        '
        Me.mitWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mitWindowC, Me.mitWindowH, Me.mitWindowV})
        Me.mitWindow.Name = "mitWindow"
        Me.mitWindow.Size = New System.Drawing.Size(50, 20)
        Me.mitWindow.Text = "창(&W)"
        '
        'mitWindowC
        '
        Me.mitWindowC.Name = "mitWindowC"
        Me.mitWindowC.Size = New System.Drawing.Size(139, 22)
        Me.mitWindowC.Text = "계단식(&C)"
        '
        'mitWindowH
        '
        Me.mitWindowH.Name = "mitWindowH"
        Me.mitWindowH.Size = New System.Drawing.Size(139, 22)
        Me.mitWindowH.Text = "수평배열(&H)"
        '
        'mitWindowV
        '
        Me.mitWindowV.Name = "mitWindowV"
        Me.mitWindowV.Size = New System.Drawing.Size(139, 22)
        Me.mitWindowV.Text = "수직배열(&V)"
        '
        'NODE1_REPORT
        '
        Me.NODE1_REPORT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE2_RPT01, Me.NODE2_RPT02, Me.NODE2_RPT03, Me.NODE2_RPT04, Me.NODE2_RPT05, Me.NODE2_RPT06, Me.NODE2_RPT07, Me.NODE2_RPT08, Me.NODE2_RPT09, Me.NODE2_RPT10, Me.NODE2_RPT11, Me.NODE2_RPT12, Me.NODE2_RPT31, NODE2_RPT32, Me.NODE2_RPT13, Me.NODE2_RPT14, Me.NODE2_RPT15, Me.NODE2_RPT16, Me.NODE2_RPT17, Me.NODE2_RPT18, Me.NODE2_RPT19, Me.NODE2_RPT20, Me.NODE2_RPT21, Me.NODE2_RPT22, Me.NODE2_RPT23, Me.NODE2_RPT24, Me.NODE2_RPT25, Me.NODE2_RPT26, Me.NODE2_RPT27, Me.NODE2_RPT28, Me.NODE2_RPT29, Me.NODE2_RPT30})
        Me.NODE1_REPORT.Name = "NODE1_REPORT"
        Me.NODE1_REPORT.Size = New System.Drawing.Size(79, 20)
        Me.NODE1_REPORT.Text = "추가레포트"
        '
        'NODE2_RPT01
        '
        Me.NODE2_RPT01.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE3_RPTNO_0001, Me.NODE3_RPTNO_0002, Me.NODE3_RPTNO_0003, Me.RPTNO_0001, Me.RPTNO_0005, Me.RPTNO_0006, Me.RPTNO_0007, Me.RPTNO_0008, Me.RPTNO_0009, Me.RPTNO_0010})
        Me.NODE2_RPT01.Name = "NODE2_RPT01"
        Me.NODE2_RPT01.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT01.Text = "1. 수주관리"
        '
        'NODE3_RPTNO_0001
        '
        Me.NODE3_RPTNO_0001.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE4_RPTNO_0001_KNIT})
        Me.NODE3_RPTNO_0001.Name = "NODE3_RPTNO_0001"
        Me.NODE3_RPTNO_0001.Size = New System.Drawing.Size(314, 22)
        Me.NODE3_RPTNO_0001.Text = "1. 작지접수(1)"
        '
        'NODE4_RPTNO_0001_KNIT
        '
        Me.NODE4_RPTNO_0001_KNIT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE5_RPTNO_0001_KNIT_GCODE_SALES, Me.NODE5_RPTNO_0001_KNIT_POTCD, Me.NODE5_RPTNO_0001_KNIT_VENDOR, Me.NODE5_RPTNO_0001_KNIT_BUYER})
        Me.NODE4_RPTNO_0001_KNIT.Name = "NODE4_RPTNO_0001_KNIT"
        Me.NODE4_RPTNO_0001_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.NODE4_RPTNO_0001_KNIT.Text = "편직부"
        '
        'NODE5_RPTNO_0001_KNIT_GCODE_SALES
        '
        Me.NODE5_RPTNO_0001_KNIT_GCODE_SALES.Name = "NODE5_RPTNO_0001_KNIT_GCODE_SALES"
        Me.NODE5_RPTNO_0001_KNIT_GCODE_SALES.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0001_KNIT_GCODE_SALES.Text = "매출업체별"
        '
        'NODE5_RPTNO_0001_KNIT_POTCD
        '
        Me.NODE5_RPTNO_0001_KNIT_POTCD.Enabled = False
        Me.NODE5_RPTNO_0001_KNIT_POTCD.Name = "NODE5_RPTNO_0001_KNIT_POTCD"
        Me.NODE5_RPTNO_0001_KNIT_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0001_KNIT_POTCD.Text = "부서별"
        '
        'NODE5_RPTNO_0001_KNIT_VENDOR
        '
        Me.NODE5_RPTNO_0001_KNIT_VENDOR.Name = "NODE5_RPTNO_0001_KNIT_VENDOR"
        Me.NODE5_RPTNO_0001_KNIT_VENDOR.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0001_KNIT_VENDOR.Text = "벤더별"
        '
        'NODE5_RPTNO_0001_KNIT_BUYER
        '
        Me.NODE5_RPTNO_0001_KNIT_BUYER.Name = "NODE5_RPTNO_0001_KNIT_BUYER"
        Me.NODE5_RPTNO_0001_KNIT_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0001_KNIT_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0002
        '
        Me.NODE3_RPTNO_0002.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE4_RPTNO_0002_KNIT})
        Me.NODE3_RPTNO_0002.Name = "NODE3_RPTNO_0002"
        Me.NODE3_RPTNO_0002.Size = New System.Drawing.Size(314, 22)
        Me.NODE3_RPTNO_0002.Text = "2. 작지오더(2)"
        '
        'NODE4_RPTNO_0002_KNIT
        '
        Me.NODE4_RPTNO_0002_KNIT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE5_RPTNO_0002_KNIT_GCODE_SALES, Me.NODE5_RPTNO_0002_KNIT_POTCD, Me.NODE5_RPTNO_0002_KNIT_VENDOR, Me.NODE5_RPTNO_0002_KNIT_BUYER})
        Me.NODE4_RPTNO_0002_KNIT.Name = "NODE4_RPTNO_0002_KNIT"
        Me.NODE4_RPTNO_0002_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.NODE4_RPTNO_0002_KNIT.Text = "편직부"
        '
        'NODE5_RPTNO_0002_KNIT_GCODE_SALES
        '
        Me.NODE5_RPTNO_0002_KNIT_GCODE_SALES.Name = "NODE5_RPTNO_0002_KNIT_GCODE_SALES"
        Me.NODE5_RPTNO_0002_KNIT_GCODE_SALES.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0002_KNIT_GCODE_SALES.Text = "매출업체별"
        '
        'NODE5_RPTNO_0002_KNIT_POTCD
        '
        Me.NODE5_RPTNO_0002_KNIT_POTCD.Enabled = False
        Me.NODE5_RPTNO_0002_KNIT_POTCD.Name = "NODE5_RPTNO_0002_KNIT_POTCD"
        Me.NODE5_RPTNO_0002_KNIT_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0002_KNIT_POTCD.Text = "부서별"
        '
        'NODE5_RPTNO_0002_KNIT_VENDOR
        '
        Me.NODE5_RPTNO_0002_KNIT_VENDOR.Name = "NODE5_RPTNO_0002_KNIT_VENDOR"
        Me.NODE5_RPTNO_0002_KNIT_VENDOR.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0002_KNIT_VENDOR.Text = "벤더별"
        '
        'NODE5_RPTNO_0002_KNIT_BUYER
        '
        Me.NODE5_RPTNO_0002_KNIT_BUYER.Name = "NODE5_RPTNO_0002_KNIT_BUYER"
        Me.NODE5_RPTNO_0002_KNIT_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0002_KNIT_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0003
        '
        Me.NODE3_RPTNO_0003.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE4_RPTNO_0003_KNIT})
        Me.NODE3_RPTNO_0003.Name = "NODE3_RPTNO_0003"
        Me.NODE3_RPTNO_0003.Size = New System.Drawing.Size(314, 22)
        Me.NODE3_RPTNO_0003.Text = "3. 작지접수 작지오더 차이(3)"
        '
        'NODE4_RPTNO_0003_KNIT
        '
        Me.NODE4_RPTNO_0003_KNIT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE5_RPTNO_0003_KNIT_GCODE_SALES, Me.NODE5_RPTNO_0003_KNIT_POTCD, Me.NODE5_RPTNO_0003_KNIT_VENDOR, Me.NODE5_RPTNO_0003_KNIT_BUYER})
        Me.NODE4_RPTNO_0003_KNIT.Name = "NODE4_RPTNO_0003_KNIT"
        Me.NODE4_RPTNO_0003_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.NODE4_RPTNO_0003_KNIT.Text = "편직부"
        '
        'NODE5_RPTNO_0003_KNIT_GCODE_SALES
        '
        Me.NODE5_RPTNO_0003_KNIT_GCODE_SALES.Name = "NODE5_RPTNO_0003_KNIT_GCODE_SALES"
        Me.NODE5_RPTNO_0003_KNIT_GCODE_SALES.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0003_KNIT_GCODE_SALES.Text = "매출업체별"
        '
        'NODE5_RPTNO_0003_KNIT_POTCD
        '
        Me.NODE5_RPTNO_0003_KNIT_POTCD.Enabled = False
        Me.NODE5_RPTNO_0003_KNIT_POTCD.Name = "NODE5_RPTNO_0003_KNIT_POTCD"
        Me.NODE5_RPTNO_0003_KNIT_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0003_KNIT_POTCD.Text = "부서별"
        '
        'NODE5_RPTNO_0003_KNIT_VENDOR
        '
        Me.NODE5_RPTNO_0003_KNIT_VENDOR.Name = "NODE5_RPTNO_0003_KNIT_VENDOR"
        Me.NODE5_RPTNO_0003_KNIT_VENDOR.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0003_KNIT_VENDOR.Text = "벤더별"
        '
        'NODE5_RPTNO_0003_KNIT_BUYER
        '
        Me.NODE5_RPTNO_0003_KNIT_BUYER.Name = "NODE5_RPTNO_0003_KNIT_BUYER"
        Me.NODE5_RPTNO_0003_KNIT_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.NODE5_RPTNO_0003_KNIT_BUYER.Text = "바이어별"
        '
        'RPTNO_0001
        '
        Me.RPTNO_0001.Name = "RPTNO_0001"
        Me.RPTNO_0001.Size = New System.Drawing.Size(314, 22)
        Me.RPTNO_0001.Text = "1. 작업지시서(1)"
        '
        'RPTNO_0005
        '
        Me.RPTNO_0005.Enabled = False
        Me.RPTNO_0005.Name = "RPTNO_0005"
        Me.RPTNO_0005.Size = New System.Drawing.Size(314, 22)
        Me.RPTNO_0005.Text = "5. 부서별 접수 준비.진행 필수체크 리스트(5)"
        '
        'RPTNO_0006
        '
        Me.RPTNO_0006.Enabled = False
        Me.RPTNO_0006.Name = "RPTNO_0006"
        Me.RPTNO_0006.Size = New System.Drawing.Size(314, 22)
        Me.RPTNO_0006.Text = "6. 톨로런스 관리(6)"
        '
        'RPTNO_0007
        '
        Me.RPTNO_0007.Name = "RPTNO_0007"
        Me.RPTNO_0007.Size = New System.Drawing.Size(314, 22)
        Me.RPTNO_0007.Text = "7. 작지LOSS.실제LOSS 차이 전체체크(7)"
        '
        'RPTNO_0008
        '
        Me.RPTNO_0008.Name = "RPTNO_0008"
        Me.RPTNO_0008.Size = New System.Drawing.Size(314, 22)
        Me.RPTNO_0008.Text = "8. 작지LOSS.실제LOSS 차이 주체크(8)"
        '
        'RPTNO_0009
        '
        Me.RPTNO_0009.Enabled = False
        Me.RPTNO_0009.Name = "RPTNO_0009"
        Me.RPTNO_0009.Size = New System.Drawing.Size(314, 22)
        Me.RPTNO_0009.Text = "9. 오더시트(9)"
        '
        'RPTNO_0010
        '
        Me.RPTNO_0010.Enabled = False
        Me.RPTNO_0010.Name = "RPTNO_0010"
        Me.RPTNO_0010.Size = New System.Drawing.Size(314, 22)
        Me.RPTNO_0010.Text = "10. 워크시트(10)"
        '
        'NODE2_RPT02
        '
        Me.NODE2_RPT02.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0011, Me.RPTNO_0012, Me.RPTNO_0013, Me.RPTNO_0014, Me.RPTNO_0015, Me.RPTNO_0016, Me.NODE3_RPTNO_0017, Me.NODE3_RPTNO_0018, Me.NODE3_RPTNO_0019, Me.NODE3_RPTNO_0020, Me.NODE3_RPTNO_0021, Me.NODE3_RPTNO_0022, Me.NODE3_RPTNO_0023, Me.NODE3_RPTNO_0024, Me.NODE3_RPTNO_0025, Me.NODE3_RPTNO_0026, Me.NODE3_RPTNO_0027, Me.NODE3_RPTNO_0028, Me.NODE3_RPTNO_0029, Me.NODE3_RPTNO_0030, Me.NODE3_RPTNO_0031, Me.NODE3_RPTNO_0032, Me.NODE3_RPTNO_0033, Me.NODE3_RPTNO_0034, Me.NODE3_RPTNO_0035, Me.NODE3_RPTNO_0036, Me.NODE3_RPTNO_0037, Me.NODE3_RPTNO_0038, Me.NODE3_RPTNO_0039, Me.NODE3_RPTNO_0040, Me.NODE3_RPTNO_0041, Me.NODE3_RPTNO_0042, Me.NODE3_RPTNO_0043, Me.NODE3_RPTNO_0044, Me.NODE3_RPTNO_0045})
        Me.NODE2_RPT02.Name = "NODE2_RPT02"
        Me.NODE2_RPT02.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT02.Text = "2. 납기관리"
        '
        'RPTNO_0011
        '
        Me.RPTNO_0011.Enabled = False
        Me.RPTNO_0011.Name = "RPTNO_0011"
        Me.RPTNO_0011.Size = New System.Drawing.Size(348, 22)
        Me.RPTNO_0011.Text = "1. 원사 전환출고 내역(11)"
        '
        'RPTNO_0012
        '
        Me.RPTNO_0012.Enabled = False
        Me.RPTNO_0012.Name = "RPTNO_0012"
        Me.RPTNO_0012.Size = New System.Drawing.Size(348, 22)
        Me.RPTNO_0012.Text = "2. 원사 전환입고 내역(12)"
        '
        'RPTNO_0013
        '
        Me.RPTNO_0013.Enabled = False
        Me.RPTNO_0013.Name = "RPTNO_0013"
        Me.RPTNO_0013.Size = New System.Drawing.Size(348, 22)
        Me.RPTNO_0013.Text = "3. 원사 전환출고.전환입고 차이 내역(13)"
        '
        'RPTNO_0014
        '
        Me.RPTNO_0014.Enabled = False
        Me.RPTNO_0014.Name = "RPTNO_0014"
        Me.RPTNO_0014.Size = New System.Drawing.Size(348, 22)
        Me.RPTNO_0014.Text = "4. 구분별 원사 전환출고 내역(14)"
        '
        'RPTNO_0015
        '
        Me.RPTNO_0015.Enabled = False
        Me.RPTNO_0015.Name = "RPTNO_0015"
        Me.RPTNO_0015.Size = New System.Drawing.Size(348, 22)
        Me.RPTNO_0015.Text = "5. 구분별 원사 전환입고 내역(15)"
        '
        'RPTNO_0016
        '
        Me.RPTNO_0016.Enabled = False
        Me.RPTNO_0016.Name = "RPTNO_0016"
        Me.RPTNO_0016.Size = New System.Drawing.Size(348, 22)
        Me.RPTNO_0016.Text = "6. 구분별 원사 전환출고.전환입고 차이 내역(16)"
        '
        'NODE3_RPTNO_0017
        '
        Me.NODE3_RPTNO_0017.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0017_PRCCD, Me.RPTNO_0017_POTCD})
        Me.NODE3_RPTNO_0017.Name = "NODE3_RPTNO_0017"
        Me.NODE3_RPTNO_0017.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0017.Text = "7. 예비오더.작지오더 과부족 전체체크(17)"
        '
        'RPTNO_0017_POTCD
        '
        Me.RPTNO_0017_POTCD.Enabled = False
        Me.RPTNO_0017_POTCD.Name = "RPTNO_0017_POTCD"
        Me.RPTNO_0017_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0017_POTCD.Text = "부서별"
        '
        'RPTNO_0017_PRCCD
        '
        Me.RPTNO_0017_PRCCD.Name = "RPTNO_0017_PRCCD"
        Me.RPTNO_0017_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0017_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0018
        '
        Me.NODE3_RPTNO_0018.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0018_PRCCD, Me.RPTNO_0018_POTCD})
        Me.NODE3_RPTNO_0018.Name = "NODE3_RPTNO_0018"
        Me.NODE3_RPTNO_0018.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0018.Text = "8. 예비오더 과부족 전체체크(18)"
        '
        'RPTNO_0018_POTCD
        '
        Me.RPTNO_0018_POTCD.Enabled = False
        Me.RPTNO_0018_POTCD.Name = "RPTNO_0018_POTCD"
        Me.RPTNO_0018_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0018_POTCD.Text = "부서별"
        '
        'RPTNO_0018_PRCCD
        '
        Me.RPTNO_0018_PRCCD.Name = "RPTNO_0018_PRCCD"
        Me.RPTNO_0018_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0018_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0019
        '
        Me.NODE3_RPTNO_0019.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0019_PRCCD, Me.RPTNO_0019_POTCD})
        Me.NODE3_RPTNO_0019.Name = "NODE3_RPTNO_0019"
        Me.NODE3_RPTNO_0019.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0019.Text = "9. 작지오더 과부족 전체체크(19)"
        '
        'RPTNO_0019_POTCD
        '
        Me.RPTNO_0019_POTCD.Enabled = False
        Me.RPTNO_0019_POTCD.Name = "RPTNO_0019_POTCD"
        Me.RPTNO_0019_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0019_POTCD.Text = "부서별"
        '
        'RPTNO_0019_PRCCD
        '
        Me.RPTNO_0019_PRCCD.Name = "RPTNO_0019_PRCCD"
        Me.RPTNO_0019_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0019_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0020
        '
        Me.NODE3_RPTNO_0020.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0020_PRCCD, Me.RPTNO_0020_POTCD})
        Me.NODE3_RPTNO_0020.Name = "NODE3_RPTNO_0020"
        Me.NODE3_RPTNO_0020.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0020.Text = "10. 작지오더 변경요청 전체체크(20)"
        '
        'RPTNO_0020_POTCD
        '
        Me.RPTNO_0020_POTCD.Enabled = False
        Me.RPTNO_0020_POTCD.Name = "RPTNO_0020_POTCD"
        Me.RPTNO_0020_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0020_POTCD.Text = "부서별"
        '
        'RPTNO_0020_PRCCD
        '
        Me.RPTNO_0020_PRCCD.Name = "RPTNO_0020_PRCCD"
        Me.RPTNO_0020_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0020_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0021
        '
        Me.NODE3_RPTNO_0021.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0021_PRCCD, Me.RPTNO_0021_POTCD})
        Me.NODE3_RPTNO_0021.Name = "NODE3_RPTNO_0021"
        Me.NODE3_RPTNO_0021.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0021.Text = "11. 작지오더 생산S/#작지정보 전체체크(21)"
        '
        'RPTNO_0021_POTCD
        '
        Me.RPTNO_0021_POTCD.Enabled = False
        Me.RPTNO_0021_POTCD.Name = "RPTNO_0021_POTCD"
        Me.RPTNO_0021_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0021_POTCD.Text = "부서별"
        '
        'RPTNO_0021_PRCCD
        '
        Me.RPTNO_0021_PRCCD.Name = "RPTNO_0021_PRCCD"
        Me.RPTNO_0021_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0021_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0022
        '
        Me.NODE3_RPTNO_0022.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0022_PRCCD, Me.RPTNO_0022_POTCD})
        Me.NODE3_RPTNO_0022.Name = "NODE3_RPTNO_0022"
        Me.NODE3_RPTNO_0022.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0022.Text = "12. 작지오더 생산S/#작지정보 주체크(22)"
        '
        'RPTNO_0022_POTCD
        '
        Me.RPTNO_0022_POTCD.Enabled = False
        Me.RPTNO_0022_POTCD.Name = "RPTNO_0022_POTCD"
        Me.RPTNO_0022_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0022_POTCD.Text = "부서별"
        '
        'RPTNO_0022_PRCCD
        '
        Me.RPTNO_0022_PRCCD.Name = "RPTNO_0022_PRCCD"
        Me.RPTNO_0022_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0022_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0023
        '
        Me.NODE3_RPTNO_0023.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0023_POTCD, Me.RPTNO_0023_VENDER, Me.RPTNO_0023_BUYER})
        Me.NODE3_RPTNO_0023.Name = "NODE3_RPTNO_0023"
        Me.NODE3_RPTNO_0023.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0023.Text = "13. 작지오더 생산S/#공정정보 전체체크(23)"
        '
        'RPTNO_0023_POTCD
        '
        Me.RPTNO_0023_POTCD.Name = "RPTNO_0023_POTCD"
        Me.RPTNO_0023_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0023_POTCD.Text = "업체별"
        '
        'RPTNO_0023_VENDER
        '
        Me.RPTNO_0023_VENDER.Name = "RPTNO_0023_VENDER"
        Me.RPTNO_0023_VENDER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0023_VENDER.Text = "벤더별"
        '
        'RPTNO_0023_BUYER
        '
        Me.RPTNO_0023_BUYER.Name = "RPTNO_0023_BUYER"
        Me.RPTNO_0023_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0023_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0024
        '
        Me.NODE3_RPTNO_0024.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0024_POTCD, Me.RPTNO_0024_VENDER, Me.RPTNO_0024_BUYER})
        Me.NODE3_RPTNO_0024.Name = "NODE3_RPTNO_0024"
        Me.NODE3_RPTNO_0024.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0024.Text = "14. 작지오더 생산S/#공정정보 주체크(24)"
        '
        'RPTNO_0024_POTCD
        '
        Me.RPTNO_0024_POTCD.Name = "RPTNO_0024_POTCD"
        Me.RPTNO_0024_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0024_POTCD.Text = "업체별"
        '
        'RPTNO_0024_VENDER
        '
        Me.RPTNO_0024_VENDER.Name = "RPTNO_0024_VENDER"
        Me.RPTNO_0024_VENDER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0024_VENDER.Text = "벤더별"
        '
        'RPTNO_0024_BUYER
        '
        Me.RPTNO_0024_BUYER.Name = "RPTNO_0024_BUYER"
        Me.RPTNO_0024_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0024_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0025
        '
        Me.NODE3_RPTNO_0025.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0025_POTCD, Me.RPTNO_0025_VENDER, Me.RPTNO_0025_BUYER})
        Me.NODE3_RPTNO_0025.Name = "NODE3_RPTNO_0025"
        Me.NODE3_RPTNO_0025.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0025.Text = "15. 작지오더 생산S/#납기정보 전체체크(25)"
        '
        'RPTNO_0025_POTCD
        '
        Me.RPTNO_0025_POTCD.Name = "RPTNO_0025_POTCD"
        Me.RPTNO_0025_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0025_POTCD.Text = "업체별"
        '
        'RPTNO_0025_VENDER
        '
        Me.RPTNO_0025_VENDER.Name = "RPTNO_0025_VENDER"
        Me.RPTNO_0025_VENDER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0025_VENDER.Text = "벤더별"
        '
        'RPTNO_0025_BUYER
        '
        Me.RPTNO_0025_BUYER.Name = "RPTNO_0025_BUYER"
        Me.RPTNO_0025_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0025_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0026
        '
        Me.NODE3_RPTNO_0026.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0026_POTCD, Me.RPTNO_0026_VENDER, Me.RPTNO_0026_BUYER})
        Me.NODE3_RPTNO_0026.Name = "NODE3_RPTNO_0026"
        Me.NODE3_RPTNO_0026.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0026.Text = "16. 작지오더 생산S/#납기정보 주체크(26)"
        '
        'RPTNO_0026_POTCD
        '
        Me.RPTNO_0026_POTCD.Name = "RPTNO_0026_POTCD"
        Me.RPTNO_0026_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0026_POTCD.Text = "업체별"
        '
        'RPTNO_0026_VENDER
        '
        Me.RPTNO_0026_VENDER.Name = "RPTNO_0026_VENDER"
        Me.RPTNO_0026_VENDER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0026_VENDER.Text = "벤더별"
        '
        'RPTNO_0026_BUYER
        '
        Me.RPTNO_0026_BUYER.Name = "RPTNO_0026_BUYER"
        Me.RPTNO_0026_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0026_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0027
        '
        Me.NODE3_RPTNO_0027.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0027_POTCD, Me.RPTNO_0027_VENDER, Me.RPTNO_0027_BUYER})
        Me.NODE3_RPTNO_0027.Name = "NODE3_RPTNO_0027"
        Me.NODE3_RPTNO_0027.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0027.Text = "17. 작지오더 생산S/#로스정보 전체체크(27)"
        '
        'RPTNO_0027_POTCD
        '
        Me.RPTNO_0027_POTCD.Name = "RPTNO_0027_POTCD"
        Me.RPTNO_0027_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0027_POTCD.Text = "업체별"
        '
        'RPTNO_0027_VENDER
        '
        Me.RPTNO_0027_VENDER.Name = "RPTNO_0027_VENDER"
        Me.RPTNO_0027_VENDER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0027_VENDER.Text = "벤더별"
        '
        'RPTNO_0027_BUYER
        '
        Me.RPTNO_0027_BUYER.Name = "RPTNO_0027_BUYER"
        Me.RPTNO_0027_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0027_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0028
        '
        Me.NODE3_RPTNO_0028.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0028_POTCD, Me.RPTNO_0028_VENDER, Me.RPTNO_0028_BUYER})
        Me.NODE3_RPTNO_0028.Name = "NODE3_RPTNO_0028"
        Me.NODE3_RPTNO_0028.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0028.Text = "18. 작지오더 생산S/#로스정보 주체크(28)"
        '
        'RPTNO_0028_POTCD
        '
        Me.RPTNO_0028_POTCD.Name = "RPTNO_0028_POTCD"
        Me.RPTNO_0028_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0028_POTCD.Text = "업체별"
        '
        'RPTNO_0028_VENDER
        '
        Me.RPTNO_0028_VENDER.Name = "RPTNO_0028_VENDER"
        Me.RPTNO_0028_VENDER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0028_VENDER.Text = "벤더별"
        '
        'RPTNO_0028_BUYER
        '
        Me.RPTNO_0028_BUYER.Name = "RPTNO_0028_BUYER"
        Me.RPTNO_0028_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0028_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0029
        '
        Me.NODE3_RPTNO_0029.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0029_POTCD, Me.RPTNO_0029_VENDER, Me.RPTNO_0029_BUYER})
        Me.NODE3_RPTNO_0029.Name = "NODE3_RPTNO_0029"
        Me.NODE3_RPTNO_0029.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0029.Text = "19. 작지오더 생산S/#임가공단가정보 전체체크(29)"
        '
        'RPTNO_0029_POTCD
        '
        Me.RPTNO_0029_POTCD.Name = "RPTNO_0029_POTCD"
        Me.RPTNO_0029_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0029_POTCD.Text = "업체별"
        '
        'RPTNO_0029_VENDER
        '
        Me.RPTNO_0029_VENDER.Name = "RPTNO_0029_VENDER"
        Me.RPTNO_0029_VENDER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0029_VENDER.Text = "벤더별"
        '
        'RPTNO_0029_BUYER
        '
        Me.RPTNO_0029_BUYER.Name = "RPTNO_0029_BUYER"
        Me.RPTNO_0029_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0029_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0030
        '
        Me.NODE3_RPTNO_0030.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0030_POTCD, Me.RPTNO_0030_VENDER, Me.RPTNO_0030_BUYER})
        Me.NODE3_RPTNO_0030.Name = "NODE3_RPTNO_0030"
        Me.NODE3_RPTNO_0030.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0030.Text = "20. 작지오더 생산S/#임가공단가정보 주체크(30)"
        '
        'RPTNO_0030_POTCD
        '
        Me.RPTNO_0030_POTCD.Name = "RPTNO_0030_POTCD"
        Me.RPTNO_0030_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0030_POTCD.Text = "업체별"
        '
        'RPTNO_0030_VENDER
        '
        Me.RPTNO_0030_VENDER.Name = "RPTNO_0030_VENDER"
        Me.RPTNO_0030_VENDER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0030_VENDER.Text = "벤더별"
        '
        'RPTNO_0030_BUYER
        '
        Me.RPTNO_0030_BUYER.Name = "RPTNO_0030_BUYER"
        Me.RPTNO_0030_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0030_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0031
        '
        Me.NODE3_RPTNO_0031.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0031_PRCCD, Me.RPTNO_0031_POTCD})
        Me.NODE3_RPTNO_0031.Name = "NODE3_RPTNO_0031"
        Me.NODE3_RPTNO_0031.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0031.Text = "21. 작지오더 잔량납기일 전체체크(31)"
        '
        'RPTNO_0031_POTCD
        '
        Me.RPTNO_0031_POTCD.Enabled = False
        Me.RPTNO_0031_POTCD.Name = "RPTNO_0031_POTCD"
        Me.RPTNO_0031_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0031_POTCD.Text = "부서별"
        '
        'RPTNO_0031_PRCCD
        '
        Me.RPTNO_0031_PRCCD.Name = "RPTNO_0031_PRCCD"
        Me.RPTNO_0031_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0031_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0032
        '
        Me.NODE3_RPTNO_0032.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0032_PRCCD, Me.RPTNO_0032_POTCD})
        Me.NODE3_RPTNO_0032.Name = "NODE3_RPTNO_0032"
        Me.NODE3_RPTNO_0032.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0032.Text = "22. 작지오더 잔량납기일 주체크(32)"
        '
        'RPTNO_0032_POTCD
        '
        Me.RPTNO_0032_POTCD.Enabled = False
        Me.RPTNO_0032_POTCD.Name = "RPTNO_0032_POTCD"
        Me.RPTNO_0032_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0032_POTCD.Text = "부서별"
        '
        'RPTNO_0032_PRCCD
        '
        Me.RPTNO_0032_PRCCD.Name = "RPTNO_0032_PRCCD"
        Me.RPTNO_0032_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0032_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0033
        '
        Me.NODE3_RPTNO_0033.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0033_PRCCD, Me.RPTNO_0033_POTCD})
        Me.NODE3_RPTNO_0033.Name = "NODE3_RPTNO_0033"
        Me.NODE3_RPTNO_0033.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0033.Text = "23. 작지오더 잔량납기일세부 전체체크(33)"
        '
        'RPTNO_0033_POTCD
        '
        Me.RPTNO_0033_POTCD.Enabled = False
        Me.RPTNO_0033_POTCD.Name = "RPTNO_0033_POTCD"
        Me.RPTNO_0033_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0033_POTCD.Text = "부서별"
        '
        'RPTNO_0033_PRCCD
        '
        Me.RPTNO_0033_PRCCD.Name = "RPTNO_0033_PRCCD"
        Me.RPTNO_0033_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0033_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0034
        '
        Me.NODE3_RPTNO_0034.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0034_PRCCD, Me.RPTNO_0034_POTCD})
        Me.NODE3_RPTNO_0034.Name = "NODE3_RPTNO_0034"
        Me.NODE3_RPTNO_0034.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0034.Text = "24. 작지오더 진행계획 전체체크(34)"
        '
        'RPTNO_0034_POTCD
        '
        Me.RPTNO_0034_POTCD.Enabled = False
        Me.RPTNO_0034_POTCD.Name = "RPTNO_0034_POTCD"
        Me.RPTNO_0034_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0034_POTCD.Text = "부서별"
        '
        'RPTNO_0034_PRCCD
        '
        Me.RPTNO_0034_PRCCD.Name = "RPTNO_0034_PRCCD"
        Me.RPTNO_0034_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0034_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0035
        '
        Me.NODE3_RPTNO_0035.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0035_PRCCD, Me.RPTNO_0035_POTCD})
        Me.NODE3_RPTNO_0035.Name = "NODE3_RPTNO_0035"
        Me.NODE3_RPTNO_0035.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0035.Text = "25. 작지오더 진행계획 주체크(35)"
        '
        'RPTNO_0035_POTCD
        '
        Me.RPTNO_0035_POTCD.Enabled = False
        Me.RPTNO_0035_POTCD.Name = "RPTNO_0035_POTCD"
        Me.RPTNO_0035_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0035_POTCD.Text = "부서별"
        '
        'RPTNO_0035_PRCCD
        '
        Me.RPTNO_0035_PRCCD.Name = "RPTNO_0035_PRCCD"
        Me.RPTNO_0035_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0035_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0036
        '
        Me.NODE3_RPTNO_0036.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0036_PRCCD, Me.RPTNO_0036_POTCD})
        Me.NODE3_RPTNO_0036.Name = "NODE3_RPTNO_0036"
        Me.NODE3_RPTNO_0036.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0036.Text = "26. 작지오더 진행계획세부 전체체크(36)"
        '
        'RPTNO_0036_POTCD
        '
        Me.RPTNO_0036_POTCD.Enabled = False
        Me.RPTNO_0036_POTCD.Name = "RPTNO_0036_POTCD"
        Me.RPTNO_0036_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0036_POTCD.Text = "부서별"
        '
        'RPTNO_0036_PRCCD
        '
        Me.RPTNO_0036_PRCCD.Name = "RPTNO_0036_PRCCD"
        Me.RPTNO_0036_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0036_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0037
        '
        Me.NODE3_RPTNO_0037.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0037_PRCCD, Me.RPTNO_0037_POTCD})
        Me.NODE3_RPTNO_0037.Name = "NODE3_RPTNO_0037"
        Me.NODE3_RPTNO_0037.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0037.Text = "27. 작지오더 진행여부 전체체크(37)"
        '
        'RPTNO_0037_POTCD
        '
        Me.RPTNO_0037_POTCD.Enabled = False
        Me.RPTNO_0037_POTCD.Name = "RPTNO_0037_POTCD"
        Me.RPTNO_0037_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0037_POTCD.Text = "부서별"
        '
        'RPTNO_0037_PRCCD
        '
        Me.RPTNO_0037_PRCCD.Name = "RPTNO_0037_PRCCD"
        Me.RPTNO_0037_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0037_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0038
        '
        Me.NODE3_RPTNO_0038.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0038_PRCCD, Me.RPTNO_0038_POTCD})
        Me.NODE3_RPTNO_0038.Name = "NODE3_RPTNO_0038"
        Me.NODE3_RPTNO_0038.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0038.Text = "28. 작지오더 진행여부 주체크(38)"
        '
        'RPTNO_0038_POTCD
        '
        Me.RPTNO_0038_POTCD.Enabled = False
        Me.RPTNO_0038_POTCD.Name = "RPTNO_0038_POTCD"
        Me.RPTNO_0038_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0038_POTCD.Text = "부서별"
        '
        'RPTNO_0038_PRCCD
        '
        Me.RPTNO_0038_PRCCD.Name = "RPTNO_0038_PRCCD"
        Me.RPTNO_0038_PRCCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0038_PRCCD.Text = "공정별"
        '
        'NODE3_RPTNO_0039
        '
        Me.NODE3_RPTNO_0039.Enabled = False
        Me.NODE3_RPTNO_0039.Name = "NODE3_RPTNO_0039"
        Me.NODE3_RPTNO_0039.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0039.Text = "29. 일 생산 잔량 관리(39)"
        '
        'NODE3_RPTNO_0040
        '
        Me.NODE3_RPTNO_0040.Enabled = False
        Me.NODE3_RPTNO_0040.Name = "NODE3_RPTNO_0040"
        Me.NODE3_RPTNO_0040.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0040.Text = "30. 일 생산 스케줄 관리(40)"
        '
        'NODE3_RPTNO_0041
        '
        Me.NODE3_RPTNO_0041.Enabled = False
        Me.NODE3_RPTNO_0041.Name = "NODE3_RPTNO_0041"
        Me.NODE3_RPTNO_0041.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0041.Text = "31. 일 입고,투입,생산,출고 잔량 현황(41)"
        '
        'NODE3_RPTNO_0042
        '
        Me.NODE3_RPTNO_0042.Enabled = False
        Me.NODE3_RPTNO_0042.Name = "NODE3_RPTNO_0042"
        Me.NODE3_RPTNO_0042.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0042.Text = "32. 후공정 대비 편직생산 스케줄 관리(42)"
        '
        'NODE3_RPTNO_0043
        '
        Me.NODE3_RPTNO_0043.Enabled = False
        Me.NODE3_RPTNO_0043.Name = "NODE3_RPTNO_0043"
        Me.NODE3_RPTNO_0043.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0043.Text = "33. 스타일 전환 내역서(43)"
        '
        'NODE3_RPTNO_0044
        '
        Me.NODE3_RPTNO_0044.Enabled = False
        Me.NODE3_RPTNO_0044.Name = "NODE3_RPTNO_0044"
        Me.NODE3_RPTNO_0044.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0044.Text = "34. 출고후 스타일 원사 입고,투입 수정 내역서(44)"
        '
        'NODE3_RPTNO_0045
        '
        Me.NODE3_RPTNO_0045.Enabled = False
        Me.NODE3_RPTNO_0045.Name = "NODE3_RPTNO_0045"
        Me.NODE3_RPTNO_0045.Size = New System.Drawing.Size(348, 22)
        Me.NODE3_RPTNO_0045.Text = "35. 출고후 스타일 원단 생산 수정 내역서(45)"
        '
        'NODE2_RPT03
        '
        Me.NODE2_RPT03.Name = "NODE2_RPT03"
        Me.NODE2_RPT03.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT03.Text = "3. 구매관리"
        '
        'NODE2_RPT04
        '
        Me.NODE2_RPT04.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE3_RPTNO_0116, Me.NODE3_RPTNO_0117, Me.RPTNO_0118, Me.NODE3_RPTNO_0126, Me.NODE3_RPTNO_0127, Me.NODE3_RPTNO_0128, Me.RPTNO_0122})
        Me.NODE2_RPT04.Name = "NODE2_RPT04"
        Me.NODE2_RPT04.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT04.Text = "4. 재고관리"
        '
        'NODE3_RPTNO_0116
        '
        Me.NODE3_RPTNO_0116.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0116_OUTBOUND, Me.RPTNO_0116_POTCD, Me.RPTNO_0116_BUYER})
        Me.NODE3_RPTNO_0116.Name = "NODE3_RPTNO_0116"
        Me.NODE3_RPTNO_0116.Size = New System.Drawing.Size(382, 22)
        Me.NODE3_RPTNO_0116.Text = "37. 공정 전산재고 전체체크(116)"
        '
        'RPTNO_0116_POTCD
        '
        Me.RPTNO_0116_POTCD.Enabled = False
        Me.RPTNO_0116_POTCD.Name = "RPTNO_0116_POTCD"
        Me.RPTNO_0116_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0116_POTCD.Text = "부서별"
        '
        'RPTNO_0116_OUTBOUND
        '
        Me.RPTNO_0116_OUTBOUND.Name = "RPTNO_0116_OUTBOUND"
        Me.RPTNO_0116_OUTBOUND.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0116_OUTBOUND.Text = "업체별"
        '
        'RPTNO_0116_BUYER
        '
        Me.RPTNO_0116_BUYER.Name = "RPTNO_0116_BUYER"
        Me.RPTNO_0116_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0116_BUYER.Text = "바이어별"
        '
        'NODE3_RPTNO_0117
        '
        Me.NODE3_RPTNO_0117.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0117_OUTBOUND, Me.RPTNO_0117_POTCD, Me.RPTNO_0117_BUYER})
        Me.NODE3_RPTNO_0117.Name = "NODE3_RPTNO_0117"
        Me.NODE3_RPTNO_0117.Size = New System.Drawing.Size(382, 22)
        Me.NODE3_RPTNO_0117.Text = "38. 공정 실물재고 전체체크(117)"
        '
        'RPTNO_0117_POTCD
        '
        Me.RPTNO_0117_POTCD.Enabled = False
        Me.RPTNO_0117_POTCD.Name = "RPTNO_0117_POTCD"
        Me.RPTNO_0117_POTCD.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0117_POTCD.Text = "부서별"
        '
        'RPTNO_0117_OUTBOUND
        '
        Me.RPTNO_0117_OUTBOUND.Name = "RPTNO_0117_OUTBOUND"
        Me.RPTNO_0117_OUTBOUND.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0117_OUTBOUND.Text = "업체별"
        '
        'RPTNO_0117_BUYER
        '
        Me.RPTNO_0117_BUYER.Name = "RPTNO_0117_BUYER"
        Me.RPTNO_0117_BUYER.Size = New System.Drawing.Size(180, 22)
        Me.RPTNO_0117_BUYER.Text = "바이어별"
        '
        'RPTNO_0118
        '
        Me.RPTNO_0118.Name = "RPTNO_0118"
        Me.RPTNO_0118.Size = New System.Drawing.Size(382, 22)
        Me.RPTNO_0118.Text = "39. 공정 전산재고.실물재고 차이재고 전체체크(118)"
        '
        'NODE3_RPTNO_0126
        '
        Me.NODE3_RPTNO_0126.Name = "NODE3_RPTNO_0126"
        Me.NODE3_RPTNO_0126.Size = New System.Drawing.Size(382, 22)
        Me.NODE3_RPTNO_0126.Text = "43. 자체부서전산재고.자체부서실물재고.차이재고(126)"
        '
        'NODE3_RPTNO_0127
        '
        Me.NODE3_RPTNO_0127.Name = "NODE3_RPTNO_0127"
        Me.NODE3_RPTNO_0127.Size = New System.Drawing.Size(382, 22)
        Me.NODE3_RPTNO_0127.Text = "44. 매출처부서전산재고.자체부서실물재고.차이재고(127)"
        '
        'NODE3_RPTNO_0128
        '
        Me.NODE3_RPTNO_0128.Name = "NODE3_RPTNO_0128"
        Me.NODE3_RPTNO_0128.Size = New System.Drawing.Size(382, 22)
        Me.NODE3_RPTNO_0128.Text = "45. 매출처부서전산재고.자체부서전산재고.차이재고(128)"
        '
        'RPTNO_0122
        '
        Me.RPTNO_0122.Name = "RPTNO_0122"
        Me.RPTNO_0122.Size = New System.Drawing.Size(382, 22)
        Me.RPTNO_0122.Text = "43. 공정필요.공정재고.차이 전체체크(122)"
        '
        'NODE2_RPT05
        '
        Me.NODE2_RPT05.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE3_RPTNO_0136, Me.RPTNO_0137, Me.RPTNO_0146, Me.RPTNO_0138, Me.NODE3_RPTNO_0139, Me.NODE3_RPTNO_0140, Me.NODE3_RPTNO_0141, Me.NODE3_RPTNO_0142, Me.NODE3_RPTNO_0143, Me.NODE3_RPTNO_0144, Me.RPTNO_0145})
        Me.NODE2_RPT05.Name = "NODE2_RPT05"
        Me.NODE2_RPT05.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT05.Text = "5. 품질관리"
        '
        'NODE3_RPTNO_0136
        '
        Me.NODE3_RPTNO_0136.Enabled = False
        Me.NODE3_RPTNO_0136.Name = "NODE3_RPTNO_0136"
        Me.NODE3_RPTNO_0136.Size = New System.Drawing.Size(302, 22)
        Me.NODE3_RPTNO_0136.Text = "13. 실험실 재연성 테스트 체크(136)"
        '
        'RPTNO_0137
        '
        Me.RPTNO_0137.Name = "RPTNO_0137"
        Me.RPTNO_0137.Size = New System.Drawing.Size(302, 22)
        Me.RPTNO_0137.Text = "14. 작지출고.실제출고.차이 전체체크(137)"
        '
        'RPTNO_0146
        '
        Me.RPTNO_0146.Name = "RPTNO_0146"
        Me.RPTNO_0146.Size = New System.Drawing.Size(302, 22)
        Me.RPTNO_0146.Text = "14. 작지출고.실제출고.차이 년체크(137)"
        '
        'RPTNO_0138
        '
        Me.RPTNO_0138.Name = "RPTNO_0138"
        Me.RPTNO_0138.Size = New System.Drawing.Size(302, 22)
        Me.RPTNO_0138.Text = "15. 작지출고.실제출고.차이 주체크(138)"
        '
        'NODE3_RPTNO_0139
        '
        Me.NODE3_RPTNO_0139.Enabled = False
        Me.NODE3_RPTNO_0139.Name = "NODE3_RPTNO_0139"
        Me.NODE3_RPTNO_0139.Size = New System.Drawing.Size(302, 22)
        Me.NODE3_RPTNO_0139.Text = "16. 신규 체크(139)"
        '
        'NODE3_RPTNO_0140
        '
        Me.NODE3_RPTNO_0140.Enabled = False
        Me.NODE3_RPTNO_0140.Name = "NODE3_RPTNO_0140"
        Me.NODE3_RPTNO_0140.Size = New System.Drawing.Size(302, 22)
        Me.NODE3_RPTNO_0140.Text = "17. 생지 생산체크(140)"
        '
        'NODE3_RPTNO_0141
        '
        Me.NODE3_RPTNO_0141.Enabled = False
        Me.NODE3_RPTNO_0141.Name = "NODE3_RPTNO_0141"
        Me.NODE3_RPTNO_0141.Size = New System.Drawing.Size(302, 22)
        Me.NODE3_RPTNO_0141.Text = "18. 공정 생산체크(141)"
        '
        'NODE3_RPTNO_0142
        '
        Me.NODE3_RPTNO_0142.Enabled = False
        Me.NODE3_RPTNO_0142.Name = "NODE3_RPTNO_0142"
        Me.NODE3_RPTNO_0142.Size = New System.Drawing.Size(302, 22)
        Me.NODE3_RPTNO_0142.Text = "19. 이화학테스트체크(142)"
        '
        'NODE3_RPTNO_0143
        '
        Me.NODE3_RPTNO_0143.Enabled = False
        Me.NODE3_RPTNO_0143.Name = "NODE3_RPTNO_0143"
        Me.NODE3_RPTNO_0143.Size = New System.Drawing.Size(302, 22)
        Me.NODE3_RPTNO_0143.Text = "20. 실험실 온도.습도.용수 체크(143)"
        '
        'NODE3_RPTNO_0144
        '
        Me.NODE3_RPTNO_0144.Enabled = False
        Me.NODE3_RPTNO_0144.Name = "NODE3_RPTNO_0144"
        Me.NODE3_RPTNO_0144.Size = New System.Drawing.Size(302, 22)
        Me.NODE3_RPTNO_0144.Text = "21. 항온항습실 온도.습도 체크(144)"
        '
        'RPTNO_0145
        '
        Me.RPTNO_0145.Enabled = False
        Me.RPTNO_0145.Name = "RPTNO_0145"
        Me.RPTNO_0145.Size = New System.Drawing.Size(302, 22)
        Me.RPTNO_0145.Text = "22. PE REPORT(145)"
        '
        'NODE2_RPT06
        '
        Me.NODE2_RPT06.Name = "NODE2_RPT06"
        Me.NODE2_RPT06.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT06.Text = "6. 생산관리"
        '
        'NODE2_RPT07
        '
        Me.NODE2_RPT07.Name = "NODE2_RPT07"
        Me.NODE2_RPT07.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT07.Text = "7. 출고관리"
        '
        'NODE2_RPT08
        '
        Me.NODE2_RPT08.Name = "NODE2_RPT08"
        Me.NODE2_RPT08.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT08.Text = "8. 청구관리"
        '
        'NODE2_RPT09
        '
        Me.NODE2_RPT09.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE3_RPTNO_0256, Me.NODE3_RPTNO_0257})
        Me.NODE2_RPT09.Name = "NODE2_RPT09"
        Me.NODE2_RPT09.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT09.Text = "9. 결제관리"
        '
        'NODE3_RPTNO_0256
        '
        Me.NODE3_RPTNO_0256.Name = "NODE3_RPTNO_0256"
        Me.NODE3_RPTNO_0256.Size = New System.Drawing.Size(180, 22)
        Me.NODE3_RPTNO_0256.Text = "23. 매출내역(256)"
        '
        'NODE3_RPTNO_0257
        '
        Me.NODE3_RPTNO_0257.Name = "NODE3_RPTNO_0257"
        Me.NODE3_RPTNO_0257.Size = New System.Drawing.Size(180, 22)
        Me.NODE3_RPTNO_0257.Text = "24. 매입내역(257)"
        '
        'NODE2_RPT10
        '
        Me.NODE2_RPT10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RPTNO_0249, Me.RPTNO_0261, Me.RPTNO_0262, Me.RPTNO_0263, Me.RPTNO_0264, Me.RPTNO_0265, Me.RPTNO_0268})
        Me.NODE2_RPT10.Name = "NODE2_RPT10"
        Me.NODE2_RPT10.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT10.Text = "10. 실적관리"
        '
        'RPTNO_0249
        '
        Me.RPTNO_0249.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE4_RPTNO_0249, Me.NODE4_RPTNO_0249_NEW})
        Me.RPTNO_0249.Name = "RPTNO_0249"
        Me.RPTNO_0249.Size = New System.Drawing.Size(248, 22)
        Me.RPTNO_0249.Text = "4. 회계 손익보고서(249)"
        '
        'NODE4_RPTNO_0249
        '
        Me.NODE4_RPTNO_0249.Name = "NODE4_RPTNO_0249"
        Me.NODE4_RPTNO_0249.Size = New System.Drawing.Size(202, 22)
        Me.NODE4_RPTNO_0249.Text = "회계 손익보고서"
        '
        'NODE4_RPTNO_0249_NEW
        '
        Me.NODE4_RPTNO_0249_NEW.Name = "NODE4_RPTNO_0249_NEW"
        Me.NODE4_RPTNO_0249_NEW.Size = New System.Drawing.Size(202, 22)
        Me.NODE4_RPTNO_0249_NEW.Text = "회계 손익보고서 집계표"
        '
        'RPTNO_0261
        '
        Me.RPTNO_0261.Name = "RPTNO_0261"
        Me.RPTNO_0261.Size = New System.Drawing.Size(248, 22)
        Me.RPTNO_0261.Text = "6.설비대비 가동비율(261)"
        '
        'RPTNO_0262
        '
        Me.RPTNO_0262.Name = "RPTNO_0262"
        Me.RPTNO_0262.Size = New System.Drawing.Size(248, 22)
        Me.RPTNO_0262.Text = "7.설비대비 목표수주 현황(262)"
        '
        'RPTNO_0263
        '
        Me.RPTNO_0263.Name = "RPTNO_0263"
        Me.RPTNO_0263.Size = New System.Drawing.Size(248, 22)
        Me.RPTNO_0263.Text = "8.설비대비 오더수주 현황(263)"
        '
        'RPTNO_0264
        '
        Me.RPTNO_0264.Name = "RPTNO_0264"
        Me.RPTNO_0264.Size = New System.Drawing.Size(248, 22)
        Me.RPTNO_0264.Text = "9.목표대비 오더수주 현황(264)"
        '
        'RPTNO_0265
        '
        Me.RPTNO_0265.Name = "RPTNO_0265"
        Me.RPTNO_0265.Size = New System.Drawing.Size(248, 22)
        Me.RPTNO_0265.Text = "10.전년대비 오더수주 현황(265)"
        '
        'NODE2_RPT11
        '
        Me.NODE2_RPT11.Name = "NODE2_RPT11"
        Me.NODE2_RPT11.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT11.Text = "11. 자산부채관리"
        '
        'NODE2_RPT12
        '
        Me.NODE2_RPT12.Name = "NODE2_RPT12"
        Me.NODE2_RPT12.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT12.Text = "12. 총무인사관리"
    End Sub

End Class
