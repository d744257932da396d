<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B_HELP0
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B_HELP0))
        Me.ttpmain = New Calvenex.ToolTipP1()
        Me.pnlbottom = New System.Windows.Forms.Panel()
        Me.pnlbl = New System.Windows.Forms.Panel()
        Me.btnbr2 = New Calvenex.ButtonP1()
        Me.btnbr1 = New Calvenex.ButtonP1()
        Me.btnbL1 = New Calvenex.ButtonP1()
        Me.pnlmiddle = New System.Windows.Forms.Panel()
        Me.pnlbottom.SuspendLayout()
        Me.pnlbl.SuspendLayout()
        Me.SuspendLayout()
        '
        'ttpmain
        '
        Me.ttpmain.AutoPopDelay = 5000
        Me.ttpmain.InitialDelay = 500
        Me.ttpmain.IsBalloon = True
        Me.ttpmain.ReshowDelay = 100
        Me.ttpmain.ShowAlways = True
        Me.ttpmain.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttpmain.ToolTipTitle = "Information"
        '
        'pnlbottom
        '
        Me.pnlbottom.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlbottom.Controls.Add(Me.pnlbl)
        Me.pnlbottom.Controls.Add(Me.btnbL1)
        Me.pnlbottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlbottom.Location = New System.Drawing.Point(1, 435)
        Me.pnlbottom.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlbottom.Name = "pnlbottom"
        Me.pnlbottom.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlbottom.Size = New System.Drawing.Size(692, 32)
        Me.pnlbottom.TabIndex = 1
        '
        'pnlbl
        '
        Me.pnlbl.Controls.Add(Me.btnbr2)
        Me.pnlbl.Controls.Add(Me.btnbr1)
        Me.pnlbl.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlbl.Location = New System.Drawing.Point(505, 3)
        Me.pnlbl.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlbl.Name = "pnlbl"
        Me.pnlbl.Size = New System.Drawing.Size(184, 26)
        Me.pnlbl.TabIndex = 7
        '
        'btnbr2
        '
        Me.btnbr2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnbr2.Location = New System.Drawing.Point(109, -1)
        Me.btnbr2.Name = "btnbr2"
        Me.btnbr2.Size = New System.Drawing.Size(75, 28)
        Me.btnbr2.TabIndex = 2
        Me.btnbr2.Text = "닫기(&C)"
        Me.btnbr2.UseVisualStyleBackColor = True
        '
        'btnbr1
        '
        Me.btnbr1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnbr1.Location = New System.Drawing.Point(28, -1)
        Me.btnbr1.Name = "btnbr1"
        Me.btnbr1.Size = New System.Drawing.Size(75, 28)
        Me.btnbr1.TabIndex = 1
        Me.btnbr1.Text = "선택(&S)"
        Me.btnbr1.UseVisualStyleBackColor = True
        '
        'btnbL1
        '
        Me.btnbL1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnbL1.Location = New System.Drawing.Point(0, 2)
        Me.btnbL1.Name = "btnbL1"
        Me.btnbL1.Size = New System.Drawing.Size(75, 28)
        Me.btnbL1.TabIndex = 0
        Me.btnbL1.TabStop = False
        Me.btnbL1.Text = "추가(&I)"
        Me.btnbL1.UseVisualStyleBackColor = True
        '
        'pnlmiddle
        '
        Me.pnlmiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlmiddle.Location = New System.Drawing.Point(1, 1)
        Me.pnlmiddle.Name = "pnlmiddle"
        Me.pnlmiddle.Size = New System.Drawing.Size(692, 434)
        Me.pnlmiddle.TabIndex = 0
        '
        'B_HELP0
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 468)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlmiddle)
        Me.Controls.Add(Me.pnlbottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "B_HELP0"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "B_HELP0"
        Me.pnlbottom.ResumeLayout(False)
        Me.pnlbl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents ttpmain As ToolTipP1
    Public WithEvents pnlbottom As System.Windows.Forms.Panel
    Public WithEvents btnbL1 As ButtonP1
    Public WithEvents btnbr1 As ButtonP1
    Public WithEvents btnbr2 As ButtonP1
    Public WithEvents pnlmiddle As System.Windows.Forms.Panel
    Public WithEvents pnlbl As System.Windows.Forms.Panel
End Class
