<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_REPORT_FORMAT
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
        Me.PanelP11 = New Calvenex.PanelP1
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.vS1 = New Calvenex.SpreadP1
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView
        Me.objSTYLE = New Calvenex.TextSelect
        Me.objDATE = New Calvenex.TermSelect
        Me.objJBGU = New Calvenex.RadioSelect
        Me.objBSEL = New Calvenex.CheckSelect
        Me.objSJGU = New Calvenex.RadioSelect
        Me.objGCODE = New Calvenex.TextSelect
        Me.objDEPT = New Calvenex.ComboSelect
        Me.objPART = New Calvenex.ComboSelect
        Me.objTEAM = New Calvenex.ComboSelect
        Me.objGCODE2 = New Calvenex.TextSelect
        Me.objWCHK = New Calvenex.RadioSelect
        Dim SpreadActionMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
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
        Me.pnlTop.Controls.Add(Me.objWCHK)
        Me.pnlTop.Controls.Add(Me.objBSEL)
        Me.pnlTop.Controls.Add(Me.objSJGU)
        Me.pnlTop.Controls.Add(Me.objJBGU)
        Me.pnlTop.Controls.Add(Me.objDATE)
        Me.pnlTop.Controls.Add(Me.objSTYLE)
        Me.pnlTop.Size = New System.Drawing.Size(1184, 84)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTYLE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objDATE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objJBGU, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSJGU, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objBSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objWCHK, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1093, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 78)
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 78)
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.objGCODE2)
        Me.grpCond.Controls.Add(Me.objGCODE)
        Me.grpCond.Controls.Add(Me.objDEPT)
        Me.grpCond.Controls.Add(Me.objPART)
        Me.grpCond.Controls.Add(Me.objTEAM)
        Me.grpCond.Location = New System.Drawing.Point(98, 110)
        Me.grpCond.Size = New System.Drawing.Size(337, 168)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 112)
        Me.pnlMain.Size = New System.Drawing.Size(1184, 454)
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
        Me.vS1.Size = New System.Drawing.Size(1184, 454)
        Me.vS1.TabIndex = 9
        SpreadActionMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        SpreadActionMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        SpreadActionMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, SpreadActionMap1)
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
        Me.objSTYLE.Location = New System.Drawing.Point(421, 15)
        Me.objSTYLE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTYLE.Name = "objSTYLE"
        Me.objSTYLE.Size = New System.Drawing.Size(301, 25)
        Me.objSTYLE.TabIndex = 59
        Me.objSTYLE.TextBoxConnection = Nothing
        Me.objSTYLE.TextBoxSource = Nothing
        Me.objSTYLE.TextBoxSQL = Nothing
        Me.objSTYLE.TextForeColor = System.Drawing.Color.Empty
        '
        'objDATE
        '
        Me.objDATE.ButtonEnabled = False
        Me.objDATE.ButtonTitle = "검색기간"
        Me.objDATE.EDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Location = New System.Drawing.Point(116, 15)
        Me.objDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDATE.Name = "objDATE"
        Me.objDATE.SDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Size = New System.Drawing.Size(301, 25)
        Me.objDATE.TabIndex = 60
        '
        'objJBGU
        '
        Me.objJBGU.ButtonTitle = "구분"
        Me.objJBGU.Data = "자체;외주;전체"
        Me.objJBGU.Location = New System.Drawing.Point(726, 15)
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
        Me.objBSEL.Location = New System.Drawing.Point(116, 46)
        Me.objBSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objBSEL.Name = "objBSEL"
        Me.objBSEL.Size = New System.Drawing.Size(301, 25)
        Me.objBSEL.TabIndex = 66
        '
        'objSJGU
        '
        Me.objSJGU.ButtonTitle = "작업기준"
        Me.objSJGU.Data = "임가공; 수출용; 전체"
        Me.objSJGU.Location = New System.Drawing.Point(421, 46)
        Me.objSJGU.Margin = New System.Windows.Forms.Padding(1)
        Me.objSJGU.Name = "objSJGU"
        Me.objSJGU.SelectIndex = 3
        Me.objSJGU.Size = New System.Drawing.Size(301, 25)
        Me.objSJGU.TabIndex = 65
        '
        'objGCODE
        '
        Me.objGCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objGCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objGCODE.ButtonEnabled = True
        Me.objGCODE.ButtonTitle = M_G_FILE.WORDCONV_LAN("거래처")
        Me.objGCODE.Location = New System.Drawing.Point(18, 45)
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
        Me.objDEPT.ButtonTitle = M_G_FILE.WORDCONV_LAN("사업본부")
        Me.objDEPT.CausesValidation = False
        Me.objDEPT.Data = ""
        Me.objDEPT.Location = New System.Drawing.Point(18, 73)
        Me.objDEPT.Margin = New System.Windows.Forms.Padding(1)
        Me.objDEPT.Name = "objDEPT"
        Me.objDEPT.Size = New System.Drawing.Size(301, 25)
        Me.objDEPT.TabIndex = 49
        '
        'objPART
        '
        Me.objPART.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objPART.ButtonTitle = M_G_FILE.WORDCONV_LAN("사업부")
        Me.objPART.CausesValidation = False
        Me.objPART.Data = ""
        Me.objPART.Location = New System.Drawing.Point(18, 102)
        Me.objPART.Margin = New System.Windows.Forms.Padding(1)
        Me.objPART.Name = "objPART"
        Me.objPART.Size = New System.Drawing.Size(301, 25)
        Me.objPART.TabIndex = 50
        '
        'objTEAM
        '
        Me.objTEAM.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objTEAM.ButtonTitle = M_G_FILE.WORDCONV_LAN("팀")
        Me.objTEAM.CausesValidation = False
        Me.objTEAM.Data = ""
        Me.objTEAM.Location = New System.Drawing.Point(18, 129)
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
        Me.objGCODE2.ButtonTitle = M_G_FILE.WORDCONV_LAN("업체")
        Me.objGCODE2.Location = New System.Drawing.Point(18, 16)
        Me.objGCODE2.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE2.Name = "objGCODE2"
        Me.objGCODE2.Size = New System.Drawing.Size(301, 25)
        Me.objGCODE2.TabIndex = 52
        Me.objGCODE2.TextBoxConnection = Nothing
        Me.objGCODE2.TextBoxSource = Nothing
        Me.objGCODE2.TextBoxSQL = Nothing
        Me.objGCODE2.TextForeColor = System.Drawing.Color.Empty
        '
        'objWCHK
        '
        Me.objWCHK.ButtonTitle = "구분"
        Me.objWCHK.Data = "진행;완결;전체"
        Me.objWCHK.Location = New System.Drawing.Point(726, 46)
        Me.objWCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objWCHK.Name = "objWCHK"
        Me.objWCHK.SelectIndex = 3
        Me.objWCHK.Size = New System.Drawing.Size(274, 25)
        Me.objWCHK.TabIndex = 67
        '
        'P_REPORT_FORMAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1184, 566)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Name = "P_REPORT_FORMAT"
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
    Friend WithEvents vS2 As SpreadP1
    Friend WithEvents PanelP11 As PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As SpreadP1
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objSTYLE As TextSelect
    Friend WithEvents objDATE As TermSelect
    Friend WithEvents objJBGU As RadioSelect
    Friend WithEvents objBSEL As CheckSelect
    Friend WithEvents objSJGU As RadioSelect
    Friend WithEvents objWCHK As RadioSelect
    Friend WithEvents objGCODE2 As TextSelect
    Friend WithEvents objGCODE As TextSelect
    Friend WithEvents objDEPT As ComboSelect
    Friend WithEvents objPART As ComboSelect
    Friend WithEvents objTEAM As ComboSelect

End Class
