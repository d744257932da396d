<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_PE_FINISH_REPORT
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
        Me.objGCODE = New Calvenex.TextSelect
        Me.objBSEL = New Calvenex.CheckSelect
        Me.objSTNO = New Calvenex.TextSelect
        Me.objDEPT = New Calvenex.ComboSelect
        Me.objPART = New Calvenex.ComboSelect
        Me.objTEAM = New Calvenex.ComboSelect
        Me.objJBGU = New Calvenex.RadioSelect
        Me.objDATE = New Calvenex.TermSelect
        Dim resources_2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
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
        Me.pnlTop.Controls.Add(Me.objDATE)
        Me.pnlTop.Controls.Add(Me.objJBGU)
        Me.pnlTop.Controls.Add(Me.objSTNO)
        Me.pnlTop.Controls.Add(Me.objBSEL)
        Me.pnlTop.Size = New System.Drawing.Size(1429, 111)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objBSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTNO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objJBGU, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objDATE, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1338, 4)
        Me.btnSearch.Size = New System.Drawing.Size(88, 103)
        Me.btnSearch.TabIndex = 5
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 4)
        Me.btnCond.Size = New System.Drawing.Size(95, 103)
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.objDEPT)
        Me.grpCond.Controls.Add(Me.objPART)
        Me.grpCond.Controls.Add(Me.objTEAM)
        Me.grpCond.Controls.Add(Me.objGCODE)
        Me.grpCond.Location = New System.Drawing.Point(98, 137)
        Me.grpCond.Size = New System.Drawing.Size(50, 26)
        Me.grpCond.Visible = False
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 139)
        Me.pnlMain.Size = New System.Drawing.Size(1429, 427)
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
        Me.vS1.Size = New System.Drawing.Size(1429, 427)
        Me.vS1.TabIndex = 9
        resources_2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        resources_2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        resources_2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, resources_2)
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
        Me.objGCODE.Location = New System.Drawing.Point(9, 17)
        Me.objGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE.Name = "objGCODE"
        Me.objGCODE.Size = New System.Drawing.Size(301, 26)
        Me.objGCODE.TabIndex = 48
        Me.objGCODE.TextBoxConnection = Nothing
        Me.objGCODE.TextBoxSource = Nothing
        Me.objGCODE.TextBoxSQL = Nothing
        Me.objGCODE.TextForeColor = System.Drawing.Color.Empty
        Me.objGCODE.Visible = False
        '
        'objBSEL
        '
        Me.objBSEL.AllChecked = False
        Me.objBSEL.ButtonTitle = "작업구분"
        Me.objBSEL.Data = "본작업;샘플"
        Me.objBSEL.Location = New System.Drawing.Point(471, 42)
        Me.objBSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objBSEL.Name = "objBSEL"
        Me.objBSEL.Size = New System.Drawing.Size(244, 25)
        Me.objBSEL.TabIndex = 4
        Me.objBSEL.Visible = False
        '
        'objSTNO
        '
        Me.objSTNO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTNO.ButtonEnabled = True
        Me.objSTNO.ButtonTitle = "S/#"
        Me.objSTNO.Location = New System.Drawing.Point(106, 42)
        Me.objSTNO.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTNO.Name = "objSTNO"
        Me.objSTNO.Size = New System.Drawing.Size(363, 25)
        Me.objSTNO.TabIndex = 3
        Me.objSTNO.TextBoxConnection = Nothing
        Me.objSTNO.TextBoxSource = Nothing
        Me.objSTNO.TextBoxSQL = Nothing
        Me.objSTNO.TextForeColor = System.Drawing.Color.Empty
        '
        'objDEPT
        '
        Me.objDEPT.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objDEPT.ButtonTitle = "사업본부"
        Me.objDEPT.CausesValidation = False
        Me.objDEPT.Data = ""
        Me.objDEPT.Location = New System.Drawing.Point(9, 45)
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
        Me.objPART.Location = New System.Drawing.Point(9, 74)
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
        Me.objTEAM.Location = New System.Drawing.Point(9, 101)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(301, 25)
        Me.objTEAM.TabIndex = 55
        Me.objTEAM.Visible = False
        '
        'objJBGU
        '
        Me.objJBGU.ButtonTitle = "자체.외주"
        Me.objJBGU.Data = "자체;외주;전체"
        Me.objJBGU.Location = New System.Drawing.Point(410, 15)
        Me.objJBGU.Margin = New System.Windows.Forms.Padding(1)
        Me.objJBGU.Name = "objJBGU"
        Me.objJBGU.SelectIndex = 3
        Me.objJBGU.Size = New System.Drawing.Size(274, 25)
        Me.objJBGU.TabIndex = 2
        Me.objJBGU.Visible = False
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
        Me.objDATE.TabIndex = 1
        '
        'P_PE_FINISH_REPORT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1429, 566)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Name = "P_PE_FINISH_REPORT"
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
    Friend WithEvents vS2 As Calvenex.SpreadP1
    Friend WithEvents PanelP11 As Calvenex.PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objGCODE As Calvenex.TextSelect
    Friend WithEvents objBSEL As Calvenex.CheckSelect
    Friend WithEvents objSTNO As Calvenex.TextSelect
    Friend WithEvents objDEPT As Calvenex.ComboSelect
    Friend WithEvents objPART As Calvenex.ComboSelect
    Friend WithEvents objTEAM As Calvenex.ComboSelect
    Friend WithEvents objJBGU As Calvenex.RadioSelect
    Friend WithEvents objDATE As Calvenex.TermSelect
End Class
