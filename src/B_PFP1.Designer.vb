<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B_PFP1
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B_PFP1))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnSearch = New Calvenex.ButtonP1()
        Me.btnCond = New Calvenex.ButtonP1()
        Me.grpCond = New System.Windows.Forms.GroupBox()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.cmsMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.sfdMain1 = New System.Windows.Forms.SaveFileDialog()
        Me.tlsMain = New Calvenex.ToolStripP1()
        Me.tsbMain1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.tseSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMain2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.tseSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMain3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.tseSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMain4 = New System.Windows.Forms.ToolStripSplitButton()
        Me.tseSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMain5 = New System.Windows.Forms.ToolStripSplitButton()
        Me.tbuSub3 = New System.Windows.Forms.ToolStripButton()
        Me.tbuSub2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbSub1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsbSub11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSub111 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSub12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tseSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ttpMain = New Calvenex.ToolTipP1()
        Me.pnlTop.SuspendLayout()
        Me.tlsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlTop.Controls.Add(Me.btnSearch)
        Me.pnlTop.Controls.Add(Me.btnCond)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 28)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlTop.Size = New System.Drawing.Size(792, 32)
        Me.pnlTop.TabIndex = 1
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnSearch.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.ImageIndex = 9
        Me.btnSearch.ImageLink = True
        Me.btnSearch.Location = New System.Drawing.Point(703, 1)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(88, 30)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.TabStop = False
        Me.btnSearch.Text = "검 색  "
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnCond
        '
        Me.btnCond.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnCond.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnCond.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCond.ImageIndex = 17
        Me.btnCond.ImageLink = True
        Me.btnCond.Location = New System.Drawing.Point(1, 1)
        Me.btnCond.Name = "btnCond"
        Me.btnCond.Size = New System.Drawing.Size(95, 30)
        Me.btnCond.TabIndex = 0
        Me.btnCond.TabStop = False
        Me.btnCond.Text = "검색조건"
        Me.btnCond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCond.UseVisualStyleBackColor = True
        '
        'grpCond
        '
        Me.grpCond.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.grpCond.Location = New System.Drawing.Point(98, 29)
        Me.grpCond.Margin = New System.Windows.Forms.Padding(1)
        Me.grpCond.Name = "grpCond"
        Me.grpCond.Padding = New System.Windows.Forms.Padding(1)
        Me.grpCond.Size = New System.Drawing.Size(410, 200)
        Me.grpCond.TabIndex = 0
        Me.grpCond.TabStop = False
        '
        'pnlMain
        '
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 60)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(792, 506)
        Me.pnlMain.TabIndex = 2
        '
        'cmsMain
        '
        Me.cmsMain.Name = "cmsMain"
        Me.cmsMain.Size = New System.Drawing.Size(61, 4)
        '
        'tlsMain
        '
        Me.tlsMain.ImageLink = True
        Me.tlsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbMain1, Me.tseSep1, Me.tsbMain2, Me.tseSep2, Me.tsbMain3, Me.tseSep3, Me.tsbMain4, Me.tseSep4, Me.tsbMain5, Me.tbuSub3, Me.tbuSub2, Me.tsbSub1, Me.tseSep5})
        Me.tlsMain.Location = New System.Drawing.Point(0, 0)
        Me.tlsMain.Name = "tlsMain"
        Me.tlsMain.Size = New System.Drawing.Size(792, 28)
        Me.tlsMain.TabIndex = 3
        Me.tlsMain.TabStop = True
        '
        'tsbMain1
        '
        Me.tsbMain1.Image = My.Resources.Resources.riB_INSERT
        Me.tsbMain1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbMain1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMain1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMain1.Name = "tsbMain1"
        Me.tsbMain1.Size = New System.Drawing.Size(93, 25)
        Me.tsbMain1.Text = "입력(F5)"
        Me.tsbMain1.ToolTipText = "새로운 데이터를 입력합니다 [F5]"
        '
        'tseSep1
        '
        Me.tseSep1.Name = "tseSep1"
        Me.tseSep1.Size = New System.Drawing.Size(6, 28)
        '
        'tsbMain2
        '
        Me.tsbMain2.Image = My.Resources.Resources.riB_SEARCH
        Me.tsbMain2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbMain2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMain2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMain2.Name = "tsbMain2"
        Me.tsbMain2.Size = New System.Drawing.Size(93, 25)
        Me.tsbMain2.Text = "조회(F6)"
        Me.tsbMain2.ToolTipText = "데이터를 조회합니다 [F6]"
        '
        'tseSep2
        '
        Me.tseSep2.Name = "tseSep2"
        Me.tseSep2.Size = New System.Drawing.Size(6, 28)
        '
        'tsbMain3
        '
        Me.tsbMain3.Image = My.Resources.Resources.riB_UPDATE
        Me.tsbMain3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMain3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMain3.Name = "tsbMain3"
        Me.tsbMain3.Size = New System.Drawing.Size(93, 25)
        Me.tsbMain3.Text = "변경(F7)"
        Me.tsbMain3.ToolTipText = "선택된 데이터를 변경합니다 [F7]"
        '
        'tseSep3
        '
        Me.tseSep3.Name = "tseSep3"
        Me.tseSep3.Size = New System.Drawing.Size(6, 28)
        '
        'tsbMain4
        '
        Me.tsbMain4.Image = My.Resources.Resources.riB_DELETE
        Me.tsbMain4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMain4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMain4.Name = "tsbMain4"
        Me.tsbMain4.Size = New System.Drawing.Size(93, 25)
        Me.tsbMain4.Text = "삭제(F8)"
        Me.tsbMain4.ToolTipText = "선택된 데이터를 삭제합니다 [F8]"
        '
        'tseSep4
        '
        Me.tseSep4.Name = "tseSep4"
        Me.tseSep4.Size = New System.Drawing.Size(6, 28)
        '
        'tsbMain5
        '
        Me.tsbMain5.Image = My.Resources.Resources.riB_PRINT
        Me.tsbMain5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMain5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMain5.Name = "tsbMain5"
        Me.tsbMain5.Size = New System.Drawing.Size(93, 25)
        Me.tsbMain5.Text = "인쇄(F9)"
        Me.tsbMain5.ToolTipText = "검색한 데이터를 인쇄합니다 [F9]"
        '
        'tbuSub3
        '
        Me.tbuSub3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbuSub3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbuSub3.Image = My.Resources.Resources.riB_EXIT
        Me.tbuSub3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbuSub3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbuSub3.Name = "tbuSub3"
        Me.tbuSub3.Size = New System.Drawing.Size(29, 25)
        Me.tbuSub3.Text = "종료(&X)"
        Me.tbuSub3.ToolTipText = "현재창을 닫습니다 [Alt + X]"
        '
        'tbuSub2
        '
        Me.tbuSub2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbuSub2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbuSub2.Image = My.Resources.Resources.riB_HELP
        Me.tbuSub2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbuSub2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbuSub2.Name = "tbuSub2"
        Me.tbuSub2.Size = New System.Drawing.Size(29, 25)
        Me.tbuSub2.Text = "도움말(F1)"
        Me.tbuSub2.ToolTipText = "도움말을 표시합니다 [F1]"
        '
        'tsbSub1
        '
        Me.tsbSub1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSub1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSub1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSub11, Me.tsbSub12})
        Me.tsbSub1.Image = My.Resources.Resources.riB_EXCEL
        Me.tsbSub1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSub1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSub1.Name = "tsbSub1"
        Me.tsbSub1.Size = New System.Drawing.Size(41, 25)
        Me.tsbSub1.Text = "변환"
        Me.tsbSub1.ToolTipText = "검색된 데이터를 Excel 파일로 변환합니다"
        '
        'tsbSub11
        '
        Me.tsbSub11.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSub111})
        Me.tsbSub11.Name = "tsbSub11"
        Me.tsbSub11.Size = New System.Drawing.Size(98, 22)
        Me.tsbSub11.Text = "변환"
        '
        'tsbSub111
        '
        Me.tsbSub111.Name = "tsbSub111"
        Me.tsbSub111.Size = New System.Drawing.Size(101, 22)
        Me.tsbSub111.Text = "Excel"
        '
        'tsbSub12
        '
        Me.tsbSub12.Name = "tsbSub12"
        Me.tsbSub12.Size = New System.Drawing.Size(98, 22)
        Me.tsbSub12.Text = "인쇄"
        '
        'tseSep5
        '
        Me.tseSep5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tseSep5.Name = "tseSep5"
        Me.tseSep5.Size = New System.Drawing.Size(6, 28)
        '
        'ttpMain
        '
        Me.ttpMain.AutoPopDelay = 5000
        Me.ttpMain.InitialDelay = 500
        Me.ttpMain.IsBalloon = True
        Me.ttpMain.ReshowDelay = 100
        Me.ttpMain.ShowAlways = True
        Me.ttpMain.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttpMain.ToolTipTitle = "Information"
        '
        'B_PFP1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.grpCond)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.tlsMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "B_PFP1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "B_PFP0"
        Me.pnlTop.ResumeLayout(False)
        Me.tlsMain.ResumeLayout(False)
        Me.tlsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents tlsMain As ToolStripP1
    Public WithEvents ttpMain As ToolTipP1
    Public WithEvents pnlTop As System.Windows.Forms.Panel
    Public WithEvents btnSearch As ButtonP1
    Public WithEvents btnCond As ButtonP1
    Public WithEvents grpCond As System.Windows.Forms.GroupBox
    Public WithEvents tsbMain1 As System.Windows.Forms.ToolStripSplitButton
    Public WithEvents tseSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsbMain2 As System.Windows.Forms.ToolStripSplitButton
    Public WithEvents tseSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsbMain3 As System.Windows.Forms.ToolStripSplitButton
    Public WithEvents tseSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsbMain4 As System.Windows.Forms.ToolStripSplitButton
    Public WithEvents tseSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsbMain5 As System.Windows.Forms.ToolStripSplitButton
    Public WithEvents tbuSub3 As System.Windows.Forms.ToolStripButton
    Public WithEvents tbuSub2 As System.Windows.Forms.ToolStripButton
    Public WithEvents tsbSub1 As System.Windows.Forms.ToolStripSplitButton
    Public WithEvents tseSep5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Public WithEvents cmsMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsbSub11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSub111 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSub12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents sfdMain1 As System.Windows.Forms.SaveFileDialog
End Class
