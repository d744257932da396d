<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class B_PFP0
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B_PFP0))
        Me.pnlMain = New System.Windows.Forms.Panel()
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
        Me.tseSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ttpMain = New Calvenex.ToolTipP1()
        Me.tlsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 28)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(792, 538)
        Me.pnlMain.TabIndex = 0
        '
        'tlsMain
        '
        Me.tlsMain.ImageLink = True
        Me.tlsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbMain1, Me.tseSep1, Me.tsbMain2, Me.tseSep2, Me.tsbMain3, Me.tseSep3, Me.tsbMain4, Me.tseSep4, Me.tsbMain5, Me.tbuSub3, Me.tbuSub2, Me.tsbSub1, Me.tseSep5})
        Me.tlsMain.Location = New System.Drawing.Point(0, 0)
        Me.tlsMain.Name = "tlsMain"
        Me.tlsMain.Size = New System.Drawing.Size(792, 28)
        Me.tlsMain.TabIndex = 1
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
        Me.tsbSub1.Image = My.Resources.Resources.riB_EXCEL
        Me.tsbSub1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSub1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSub1.Name = "tsbSub1"
        Me.tsbSub1.Size = New System.Drawing.Size(41, 25)
        Me.tsbSub1.Text = "변환"
        Me.tsbSub1.ToolTipText = "검색된 데이터를 Excel 파일로 변환합니다"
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
        'B_PFP0
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.tlsMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "B_PFP0"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "B_PFP0"
        Me.tlsMain.ResumeLayout(False)
        Me.tlsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents tlsMain As ToolStripP1
    Public WithEvents ttpMain As ToolTipP1
    Public WithEvents pnlMain As Panel
    Public WithEvents tsbMain1 As ToolStripSplitButton
    Public WithEvents tseSep1 As ToolStripSeparator
    Public WithEvents tsbMain2 As ToolStripSplitButton
    Public WithEvents tseSep2 As ToolStripSeparator
    Public WithEvents tsbMain3 As ToolStripSplitButton
    Public WithEvents tseSep3 As ToolStripSeparator
    Public WithEvents tsbMain4 As ToolStripSplitButton
    Public WithEvents tseSep4 As ToolStripSeparator
    Public WithEvents tsbMain5 As ToolStripSplitButton
    Public WithEvents tbuSub3 As ToolStripButton
    Public WithEvents tbuSub2 As ToolStripButton
    Public WithEvents tsbSub1 As ToolStripSplitButton
    Public WithEvents tseSep5 As ToolStripSeparator
End Class
