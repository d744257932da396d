<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I_COMPUTER_MAGAM
    Inherits Calvenex.B_ISUD0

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
    '코드 편집기에서는 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblText = New Calvenex.LabelP1
        Me.objdate = New Calvenex.DateSelect
        Me.objMODIFY = New Calvenex.RadioSelect
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.objMODIFY)
        Me.pnlMiddle.Controls.Add(Me.objdate)
        Me.pnlMiddle.Controls.Add(Me.lblText)
        Me.pnlMiddle.Size = New System.Drawing.Size(328, 169)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(0, 169)
        Me.pnlBottom.Size = New System.Drawing.Size(328, 48)
        '
        'btnBL1
        '
        Me.btnBL1.Location = New System.Drawing.Point(8, 8)
        Me.btnBL1.Size = New System.Drawing.Size(80, 33)
        '
        'btnBR1
        '
        Me.btnBR1.Location = New System.Drawing.Point(20, 5)
        Me.btnBR1.Size = New System.Drawing.Size(80, 33)
        '
        'btnBR2
        '
        Me.btnBR2.Location = New System.Drawing.Point(101, 5)
        Me.btnBR2.Size = New System.Drawing.Size(80, 33)
        '
        'pnlBL
        '
        Me.pnlBL.Location = New System.Drawing.Point(133, 3)
        Me.pnlBL.Size = New System.Drawing.Size(192, 42)
        '
        'lblText
        '
        Me.lblText.BackColor = System.Drawing.Color.Gainsboro
        Me.lblText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblText.Location = New System.Drawing.Point(3, 3)
        Me.lblText.Margin = New System.Windows.Forms.Padding(0)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(322, 104)
        Me.lblText.TabIndex = 1
        Me.lblText.Text = "전산마감"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'objdate
        '
        Me.objdate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objdate.ButtonEnabled = False
        Me.objdate.ButtonTitle = "마감일자"
        Me.objdate.Dock = System.Windows.Forms.DockStyle.Top
        Me.objdate.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.objdate.Location = New System.Drawing.Point(3, 107)
        Me.objdate.Margin = New System.Windows.Forms.Padding(1)
        Me.objdate.Name = "objdate"
        Me.objdate.SDATE = New Date(2021, 9, 13, 0, 0, 0, 0)
        Me.objdate.Size = New System.Drawing.Size(322, 29)
        Me.objdate.TabIndex = 4
        '
        'objMODIFY
        '
        Me.objMODIFY.ButtonTitle = "수정전.후"
        Me.objMODIFY.Data = "수정 전;수정 후"
        Me.objMODIFY.Dock = System.Windows.Forms.DockStyle.Top
        Me.objMODIFY.Location = New System.Drawing.Point(3, 136)
        Me.objMODIFY.Margin = New System.Windows.Forms.Padding(1)
        Me.objMODIFY.Name = "objMODIFY"
        Me.objMODIFY.SelectIndex = 1
        Me.objMODIFY.Size = New System.Drawing.Size(322, 29)
        Me.objMODIFY.TabIndex = 5
        '
        'I_COMPUTER_MAGAM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(328, 217)
        Me.Name = "I_COMPUTER_MAGAM"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlMiddle, 0)
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblText As Calvenex.LabelP1
    Friend WithEvents objMODIFY As Calvenex.RadioSelect
    Friend WithEvents objdate As Calvenex.DateSelect
End Class
