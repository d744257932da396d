<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_RPT_PROFIT_LOSS_PROD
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
        Me.Panel_Master = New Calvenex.PanelP1()
        Me.CALVENEX_PANEL = New System.Windows.Forms.FlowLayoutPanel()
        Me.OBJPSEL = New Calvenex.CheckSelect()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.OBJGUBUN = New Calvenex.RadioSelect()
        Me.OBJYEAR = New Calvenex.ComboSelect()
        Me.OBJMONTH = New Calvenex.ComboSelect()
        Me.OBJQTYAMT = New Calvenex.RadioSelect()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Me.pnlTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.PanelP11.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Master.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.AutoSize = True
        Me.pnlTop.Controls.Add(Me.Panel_Master)
        Me.pnlTop.Size = New System.Drawing.Size(1487, 215)
        Me.pnlTop.Controls.SetChildIndex(Me.Panel_Master, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1396, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 209)
        Me.btnSearch.TabIndex = 29
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 209)
        '
        'grpCond
        '
        Me.grpCond.Location = New System.Drawing.Point(98, 160)
        Me.grpCond.Size = New System.Drawing.Size(10, 10)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 243)
        Me.pnlMain.Size = New System.Drawing.Size(1487, 396)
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
        Me.vS1.Size = New System.Drawing.Size(1487, 396)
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
        'Panel_Master
        '
        Me.Panel_Master.AutoSize = True
        Me.Panel_Master.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel_Master.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Master.Controls.Add(Me.CALVENEX_PANEL)
        Me.Panel_Master.Controls.Add(Me.OBJPSEL)
        Me.Panel_Master.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel_Master.Location = New System.Drawing.Point(104, 6)
        Me.Panel_Master.Name = "Panel_Master"
        Me.Panel_Master.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel_Master.Size = New System.Drawing.Size(1461, 203)
        Me.Panel_Master.TabIndex = 99
        '
        'CALVENEX_PANEL
        '
        Me.CALVENEX_PANEL.AutoSize = True
        Me.CALVENEX_PANEL.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.CALVENEX_PANEL.Location = New System.Drawing.Point(316, 3)
        Me.CALVENEX_PANEL.Name = "CALVENEX_PANEL"
        Me.CALVENEX_PANEL.Padding = New System.Windows.Forms.Padding(3)
        Me.CALVENEX_PANEL.Size = New System.Drawing.Size(633, 114)
        Me.CALVENEX_PANEL.TabIndex = 83
        '
        'OBJPSEL
        '
        Me.OBJPSEL.AllChecked = False
        Me.OBJPSEL.ButtonTitle = "작업구분"
        Me.OBJPSEL.Data = "본작업;샘플"
        Me.OBJPSEL.Location = New System.Drawing.Point(316, 34)
        Me.OBJPSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJPSEL.Name = "OBJPSEL"
        Me.OBJPSEL.Size = New System.Drawing.Size(301, 25)
        Me.OBJPSEL.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.OBJGUBUN)
        Me.FlowLayoutPanel1.Controls.Add(Me.OBJYEAR)
        Me.FlowLayoutPanel1.Controls.Add(Me.OBJMONTH)
        Me.FlowLayoutPanel1.Controls.Add(Me.OBJQTYAMT)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(309, 195)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'OBJGUBUN
        '
        Me.OBJGUBUN.ButtonTitle = "조회기준"
        Me.OBJGUBUN.Data = "월;분기;반기;년"
        Me.OBJGUBUN.Dock = System.Windows.Forms.DockStyle.Left
        Me.OBJGUBUN.Location = New System.Drawing.Point(4, 4)
        Me.OBJGUBUN.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJGUBUN.Name = "OBJGUBUN"
        Me.OBJGUBUN.SelectIndex = 1
        Me.OBJGUBUN.Size = New System.Drawing.Size(301, 25)
        Me.OBJGUBUN.TabIndex = 77
        '
        'OBJYEAR
        '
        Me.OBJYEAR.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OBJYEAR.ButtonTitle = "년"
        Me.OBJYEAR.CausesValidation = False
        Me.OBJYEAR.Data = ""
        Me.OBJYEAR.Location = New System.Drawing.Point(4, 31)
        Me.OBJYEAR.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJYEAR.Name = "OBJYEAR"
        Me.OBJYEAR.Size = New System.Drawing.Size(301, 25)
        Me.OBJYEAR.TabIndex = 80
        '
        'OBJMONTH
        '
        Me.OBJMONTH.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OBJMONTH.ButtonTitle = "월"
        Me.OBJMONTH.CausesValidation = False
        Me.OBJMONTH.Data = ""
        Me.OBJMONTH.Location = New System.Drawing.Point(4, 58)
        Me.OBJMONTH.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJMONTH.Name = "OBJMONTH"
        Me.OBJMONTH.Size = New System.Drawing.Size(301, 25)
        Me.OBJMONTH.TabIndex = 81
        '
        'OBJQTYAMT
        '
        Me.OBJQTYAMT.ButtonTitle = "수량/금액"
        Me.OBJQTYAMT.Data = "수량;금액"
        Me.OBJQTYAMT.Dock = System.Windows.Forms.DockStyle.Left
        Me.OBJQTYAMT.Location = New System.Drawing.Point(4, 85)
        Me.OBJQTYAMT.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJQTYAMT.Name = "OBJQTYAMT"
        Me.OBJQTYAMT.SelectIndex = 1
        Me.OBJQTYAMT.Size = New System.Drawing.Size(301, 25)
        Me.OBJQTYAMT.TabIndex = 78
        '
        'P_RPT_PROFIT_LOSS_PROD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1487, 639)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Name = "P_RPT_PROFIT_LOSS_PROD"
        Me.Text = ""
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.grpCond, 0)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.PanelP11.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Master.ResumeLayout(False)
        Me.Panel_Master.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents vS2 As Calvenex.SpreadP1
    Friend WithEvents PanelP11 As Calvenex.PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel_Master As Calvenex.PanelP1
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents OBJGUBUN As Calvenex.RadioSelect
    Friend WithEvents OBJYEAR As Calvenex.ComboSelect
    Friend WithEvents OBJMONTH As Calvenex.ComboSelect
    Friend WithEvents OBJQTYAMT As Calvenex.RadioSelect
    Friend WithEvents OBJPSEL As Calvenex.CheckSelect
    Friend WithEvents CALVENEX_PANEL As System.Windows.Forms.FlowLayoutPanel
End Class
