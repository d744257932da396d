<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_RPT_NEW_STOCK2_MODIFY_YJ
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
    '코드 편집기는 사용하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelP11 = New Calvenex.PanelP1()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.objSTYLE = New Calvenex.TextSelect()
        Me.objJBGU = New Calvenex.RadioSelect()
        Me.objBSEL = New Calvenex.CheckSelect()
        Me.objDSEL = New Calvenex.CheckSelect()
        Me.objDTL = New Calvenex.CheckSelect()
        Me.objDATE = New Calvenex.TermSelect()
        Me.objOGcode = New Calvenex.TextSelect()
        Me.objRdExcept = New Calvenex.RadioButtonP1()
        Me.objRdEqual = New Calvenex.RadioButtonP1()
        Me.OBJDELI_STAN = New Calvenex.RadioSelect()
        Me.OBJDELI_COMBO = New Calvenex.ComboSelect()
        Me.objBUYER = New Calvenex.TextSelect()
        Me.OBJWCHK = New Calvenex.RadioSelect()
        Me.objPsel = New Calvenex.RadioSelect()
        Me.OBJREPORT = New Calvenex.RadioSelect()
        Me.objOCCUR2 = New Calvenex.RadioSelect()
        Me.objGCODE = New Calvenex.TextSelect()
        Me.objDEPT = New Calvenex.ComboSelect()
        Me.objPART = New Calvenex.ComboSelect()
        Me.objTEAM = New Calvenex.ComboSelect()
        Me.objPERSON = New Calvenex.TextSelect()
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
        Me.pnlTop.Controls.Add(Me.objOCCUR2)
        Me.pnlTop.Controls.Add(Me.OBJREPORT)
        Me.pnlTop.Controls.Add(Me.objPsel)
        Me.pnlTop.Controls.Add(Me.OBJWCHK)
        Me.pnlTop.Controls.Add(Me.objBUYER)
        Me.pnlTop.Controls.Add(Me.OBJDELI_STAN)
        Me.pnlTop.Controls.Add(Me.OBJDELI_COMBO)
        Me.pnlTop.Controls.Add(Me.objRdExcept)
        Me.pnlTop.Controls.Add(Me.objRdEqual)
        Me.pnlTop.Controls.Add(Me.objOGcode)
        Me.pnlTop.Controls.Add(Me.objSTYLE)
        Me.pnlTop.Controls.Add(Me.objDATE)
        Me.pnlTop.Controls.Add(Me.objDSEL)
        Me.pnlTop.Controls.Add(Me.objDTL)
        Me.pnlTop.Controls.Add(Me.objBSEL)
        Me.pnlTop.Controls.Add(Me.objJBGU)
        Me.pnlTop.Size = New System.Drawing.Size(1723, 141)
        Me.pnlTop.Controls.SetChildIndex(Me.objJBGU, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objBSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objDTL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objDSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objDATE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTYLE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objOGcode, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objRdEqual, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objRdExcept, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJDELI_COMBO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJDELI_STAN, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objBUYER, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJWCHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPsel, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJREPORT, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objOCCUR2, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1632, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 135)
        Me.btnSearch.TabIndex = 21
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 135)
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.objGCODE)
        Me.grpCond.Controls.Add(Me.objDEPT)
        Me.grpCond.Controls.Add(Me.objPART)
        Me.grpCond.Controls.Add(Me.objTEAM)
        Me.grpCond.Controls.Add(Me.objPERSON)
        Me.grpCond.Location = New System.Drawing.Point(98, 137)
        Me.grpCond.Size = New System.Drawing.Size(316, 165)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 169)
        Me.pnlMain.Size = New System.Drawing.Size(1723, 397)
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
        Me.vS1.Size = New System.Drawing.Size(1723, 397)
        Me.vS1.TabIndex = 9
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'objSTYLE
        '
        Me.objSTYLE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTYLE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTYLE.ButtonEnabled = True
        Me.objSTYLE.ButtonTitle = "S/#"
        Me.objSTYLE.Location = New System.Drawing.Point(717, 75)
        Me.objSTYLE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTYLE.Name = "objSTYLE"
        Me.objSTYLE.Size = New System.Drawing.Size(301, 25)
        Me.objSTYLE.TabIndex = 10
        Me.objSTYLE.TextBoxConnection = Nothing
        Me.objSTYLE.TextBoxSource = Nothing
        Me.objSTYLE.TextBoxSQL = Nothing
        Me.objSTYLE.TextForeColor = System.Drawing.Color.Empty
        '
        'objJBGU
        '
        Me.objJBGU.ButtonTitle = "자체.외주"
        Me.objJBGU.Data = "자체;외주;전체"
        Me.objJBGU.Location = New System.Drawing.Point(1024, 45)
        Me.objJBGU.Margin = New System.Windows.Forms.Padding(1)
        Me.objJBGU.Name = "objJBGU"
        Me.objJBGU.SelectIndex = 3
        Me.objJBGU.Size = New System.Drawing.Size(342, 25)
        Me.objJBGU.TabIndex = 18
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
        Me.objBSEL.TabIndex = 4
        '
        'objDSEL
        '
        Me.objDSEL.AllChecked = False
        Me.objDSEL.ButtonTitle = "세부구분"
        Me.objDSEL.Data = "세부"
        Me.objDSEL.Location = New System.Drawing.Point(1196, 13)
        Me.objDSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objDSEL.Name = "objDSEL"
        Me.objDSEL.Size = New System.Drawing.Size(170, 25)
        Me.objDSEL.TabIndex = 17
        '
        'objDTL
        '
        Me.objDTL.AllChecked = False
        Me.objDTL.ButtonTitle = "디테일"
        Me.objDTL.Data = "디테일"
        Me.objDTL.Location = New System.Drawing.Point(1024, 14)
        Me.objDTL.Margin = New System.Windows.Forms.Padding(1)
        Me.objDTL.Name = "objDTL"
        Me.objDTL.Size = New System.Drawing.Size(170, 25)
        Me.objDTL.TabIndex = 16
        '
        'objDATE
        '
        Me.objDATE.ButtonEnabled = False
        Me.objDATE.ButtonTitle = "검색기간"
        Me.objDATE.EDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Location = New System.Drawing.Point(107, 14)
        Me.objDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDATE.Name = "objDATE"
        Me.objDATE.SDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Size = New System.Drawing.Size(183, 25)
        Me.objDATE.TabIndex = 1
        '
        'objOGcode
        '
        Me.objOGcode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objOGcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objOGcode.ButtonEnabled = True
        Me.objOGcode.ButtonTitle = "출고처"
        Me.objOGcode.Location = New System.Drawing.Point(412, 46)
        Me.objOGcode.Margin = New System.Windows.Forms.Padding(1)
        Me.objOGcode.Name = "objOGcode"
        Me.objOGcode.Size = New System.Drawing.Size(301, 25)
        Me.objOGcode.TabIndex = 9
        Me.objOGcode.TextBoxConnection = Nothing
        Me.objOGcode.TextBoxSource = Nothing
        Me.objOGcode.TextBoxSQL = Nothing
        Me.objOGcode.TextForeColor = System.Drawing.Color.Empty
        '
        'objRdExcept
        '
        Me.objRdExcept.AutoSize = True
        Me.objRdExcept.Checked = True
        Me.objRdExcept.Location = New System.Drawing.Point(717, 44)
        Me.objRdExcept.Name = "objRdExcept"
        Me.objRdExcept.Size = New System.Drawing.Size(39, 16)
        Me.objRdExcept.TabIndex = 14
        Me.objRdExcept.TabStop = True
        Me.objRdExcept.Text = "<>"
        Me.objRdExcept.UseVisualStyleBackColor = True
        '
        'objRdEqual
        '
        Me.objRdEqual.AutoSize = True
        Me.objRdEqual.Location = New System.Drawing.Point(717, 59)
        Me.objRdEqual.Name = "objRdEqual"
        Me.objRdEqual.Size = New System.Drawing.Size(29, 16)
        Me.objRdEqual.TabIndex = 15
        Me.objRdEqual.Text = "="
        Me.objRdEqual.UseVisualStyleBackColor = True
        '
        'OBJDELI_STAN
        '
        Me.OBJDELI_STAN.ButtonTitle = "날짜기준"
        Me.OBJDELI_STAN.Data = "주별;전체"
        Me.OBJDELI_STAN.Location = New System.Drawing.Point(412, 14)
        Me.OBJDELI_STAN.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJDELI_STAN.Name = "OBJDELI_STAN"
        Me.OBJDELI_STAN.SelectIndex = 3
        Me.OBJDELI_STAN.Size = New System.Drawing.Size(390, 26)
        Me.OBJDELI_STAN.TabIndex = 2
        Me.OBJDELI_STAN.Visible = False
        '
        'OBJDELI_COMBO
        '
        Me.OBJDELI_COMBO.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OBJDELI_COMBO.ButtonTitle = "주별"
        Me.OBJDELI_COMBO.CausesValidation = False
        Me.OBJDELI_COMBO.Data = ""
        Me.OBJDELI_COMBO.Location = New System.Drawing.Point(726, 14)
        Me.OBJDELI_COMBO.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJDELI_COMBO.Name = "OBJDELI_COMBO"
        Me.OBJDELI_COMBO.Size = New System.Drawing.Size(296, 26)
        Me.OBJDELI_COMBO.TabIndex = 3
        Me.OBJDELI_COMBO.Visible = False
        '
        'objBUYER
        '
        Me.objBUYER.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objBUYER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objBUYER.ButtonEnabled = True
        Me.objBUYER.ButtonTitle = "BUYER"
        Me.objBUYER.Location = New System.Drawing.Point(412, 75)
        Me.objBUYER.Margin = New System.Windows.Forms.Padding(1)
        Me.objBUYER.Name = "objBUYER"
        Me.objBUYER.Size = New System.Drawing.Size(301, 25)
        Me.objBUYER.TabIndex = 11
        Me.objBUYER.TextBoxConnection = Nothing
        Me.objBUYER.TextBoxSource = Nothing
        Me.objBUYER.TextBoxSQL = Nothing
        Me.objBUYER.TextForeColor = System.Drawing.Color.Empty
        '
        'OBJWCHK
        '
        Me.OBJWCHK.ButtonTitle = "진행.완료"
        Me.OBJWCHK.Data = "진행;완료;전체"
        Me.OBJWCHK.Location = New System.Drawing.Point(1024, 74)
        Me.OBJWCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJWCHK.Name = "OBJWCHK"
        Me.OBJWCHK.SelectIndex = 3
        Me.OBJWCHK.Size = New System.Drawing.Size(342, 25)
        Me.OBJWCHK.TabIndex = 19
        '
        'objPsel
        '
        Me.objPsel.ButtonTitle = "작지구분"
        Me.objPsel.Data = "정작지;가작지;전체"
        Me.objPsel.Location = New System.Drawing.Point(107, 75)
        Me.objPsel.Margin = New System.Windows.Forms.Padding(1)
        Me.objPsel.Name = "objPsel"
        Me.objPsel.SelectIndex = 1
        Me.objPsel.Size = New System.Drawing.Size(301, 25)
        Me.objPsel.TabIndex = 7
        Me.objPsel.Visible = False
        '
        'OBJREPORT
        '
        Me.OBJREPORT.ButtonTitle = "레포트구분"
        Me.OBJREPORT.Data = "부서별;업체별;벤더별;바이어별"
        Me.OBJREPORT.Location = New System.Drawing.Point(107, 109)
        Me.OBJREPORT.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJREPORT.Name = "OBJREPORT"
        Me.OBJREPORT.SelectIndex = 1
        Me.OBJREPORT.Size = New System.Drawing.Size(747, 25)
        Me.OBJREPORT.TabIndex = 13
        Me.OBJREPORT.Visible = False
        '
        'objOCCUR2
        '
        Me.objOCCUR2.ButtonTitle = "발생"
        Me.objOCCUR2.Data = "유;무;전체"
        Me.objOCCUR2.Location = New System.Drawing.Point(1024, 104)
        Me.objOCCUR2.Margin = New System.Windows.Forms.Padding(1)
        Me.objOCCUR2.Name = "objOCCUR2"
        Me.objOCCUR2.SelectIndex = 3
        Me.objOCCUR2.Size = New System.Drawing.Size(342, 25)
        Me.objOCCUR2.TabIndex = 20
        '
        'objGCODE
        '
        Me.objGCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objGCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objGCODE.ButtonEnabled = True
        Me.objGCODE.ButtonTitle = "업체"
        Me.objGCODE.Location = New System.Drawing.Point(9, 16)
        Me.objGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE.Name = "objGCODE"
        Me.objGCODE.Size = New System.Drawing.Size(301, 25)
        Me.objGCODE.TabIndex = 17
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
        Me.objDEPT.Location = New System.Drawing.Point(9, 43)
        Me.objDEPT.Margin = New System.Windows.Forms.Padding(1)
        Me.objDEPT.Name = "objDEPT"
        Me.objDEPT.Size = New System.Drawing.Size(301, 25)
        Me.objDEPT.TabIndex = 18
        '
        'objPART
        '
        Me.objPART.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objPART.ButtonTitle = "부서"
        Me.objPART.CausesValidation = False
        Me.objPART.Data = ""
        Me.objPART.Location = New System.Drawing.Point(9, 70)
        Me.objPART.Margin = New System.Windows.Forms.Padding(1)
        Me.objPART.Name = "objPART"
        Me.objPART.Size = New System.Drawing.Size(301, 25)
        Me.objPART.TabIndex = 19
        '
        'objTEAM
        '
        Me.objTEAM.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objTEAM.ButtonTitle = "팀"
        Me.objTEAM.CausesValidation = False
        Me.objTEAM.Data = ""
        Me.objTEAM.Location = New System.Drawing.Point(9, 97)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(301, 25)
        Me.objTEAM.TabIndex = 20
        '
        'objPERSON
        '
        Me.objPERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPERSON.ButtonEnabled = True
        Me.objPERSON.ButtonTitle = "담당자"
        Me.objPERSON.Location = New System.Drawing.Point(9, 124)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(301, 25)
        Me.objPERSON.TabIndex = 21
        Me.objPERSON.TextBoxConnection = Nothing
        Me.objPERSON.TextBoxSource = Nothing
        Me.objPERSON.TextBoxSQL = Nothing
        Me.objPERSON.TextForeColor = System.Drawing.Color.Empty
        '
        'P_RPT_NEW_STOCK2_MODIFY_YJ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1723, 566)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Name = "P_RPT_NEW_STOCK2_MODIFY_YJ"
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
    Friend WithEvents vS2 As Calvenex.SpreadP1
    Friend WithEvents objSTYLE As Calvenex.TextSelect
    Friend WithEvents PanelP11 As Calvenex.PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objJBGU As Calvenex.RadioSelect
    Friend WithEvents objBSEL As Calvenex.CheckSelect
    Friend WithEvents objDSEL As Calvenex.CheckSelect
    Friend WithEvents objDTL As Calvenex.CheckSelect
    Friend WithEvents objDATE As Calvenex.TermSelect
    Friend WithEvents objOGcode As TextSelect
    Friend WithEvents objRdExcept As RadioButtonP1
    Friend WithEvents objRdEqual As RadioButtonP1
    Friend WithEvents OBJDELI_STAN As RadioSelect
    Friend WithEvents OBJDELI_COMBO As ComboSelect
    Friend WithEvents objBUYER As TextSelect
    Friend WithEvents OBJWCHK As RadioSelect
    Friend WithEvents objPsel As RadioSelect
    Friend WithEvents OBJREPORT As RadioSelect
    Friend WithEvents objOCCUR2 As RadioSelect
    Friend WithEvents objGCODE As TextSelect
    Friend WithEvents objDEPT As ComboSelect
    Friend WithEvents objPART As ComboSelect
    Friend WithEvents objTEAM As ComboSelect
    Friend WithEvents objPERSON As TextSelect
End Class
