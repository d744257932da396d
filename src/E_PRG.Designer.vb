<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class E_PRG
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
        Me.prgMain = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'prgMain
        '
        Me.prgMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.prgMain.Location = New System.Drawing.Point(5, 5)
        Me.prgMain.Name = "prgMain"
        Me.prgMain.Size = New System.Drawing.Size(374, 26)
        Me.prgMain.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgMain.TabIndex = 0
        '
        'E_PRG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(384, 36)
        Me.ControlBox = False
        Me.Controls.Add(Me.prgMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "E_PRG"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "조회중..."
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents prgMain As System.Windows.Forms.ProgressBar
End Class
