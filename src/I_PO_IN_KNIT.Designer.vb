<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I_PO_IN_KNIT
    Inherits B_ISUD0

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
        Me.pnlMain2 = New Calvenex.PanelP1()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.MK_TEXTILE_GROUP = New Calvenex.TextSelect()
        Me.MK_FORMATION = New Calvenex.TextSelect()
        Me.MK_TEXTILE_FORMATION = New Calvenex.TextSelect()
        Me.MK_TEXTILE_INFO = New Calvenex.TextSelect()
        Me.objETC = New Calvenex.TextSelect()
        Me.objFNAME = New Calvenex.TextSelect()
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.pnlMain2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.pnlMain2)
        Me.pnlMiddle.Size = New System.Drawing.Size(329, 249)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(0, 249)
        Me.pnlBottom.Size = New System.Drawing.Size(329, 32)
        '
        'btnBL1
        '
        Me.btnBL1.Visible = False
        '
        'pnlBL
        '
        Me.pnlBL.Location = New System.Drawing.Point(142, 3)
        '
        'pnlMain2
        '
        Me.pnlMain2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain2.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlMain2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain2.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain2.Name = "pnlMain2"
        Me.pnlMain2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain2.Size = New System.Drawing.Size(323, 243)
        Me.pnlMain2.TabIndex = 1
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.MK_TEXTILE_GROUP)
        Me.FlowLayoutPanel1.Controls.Add(Me.MK_FORMATION)
        Me.FlowLayoutPanel1.Controls.Add(Me.MK_TEXTILE_FORMATION)
        Me.FlowLayoutPanel1.Controls.Add(Me.MK_TEXTILE_INFO)
        Me.FlowLayoutPanel1.Controls.Add(Me.objETC)
        Me.FlowLayoutPanel1.Controls.Add(Me.objFNAME)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(5)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(321, 241)
        Me.FlowLayoutPanel1.TabIndex = 3
        '
        'MK_TEXTILE_GROUP
        '
        Me.MK_TEXTILE_GROUP.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MK_TEXTILE_GROUP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MK_TEXTILE_GROUP.ButtonEnabled = True
        Me.MK_TEXTILE_GROUP.ButtonTitle = "기종분류"
        Me.MK_TEXTILE_GROUP.Dock = System.Windows.Forms.DockStyle.Top
        Me.MK_TEXTILE_GROUP.Location = New System.Drawing.Point(6, 6)
        Me.MK_TEXTILE_GROUP.Margin = New System.Windows.Forms.Padding(1)
        Me.MK_TEXTILE_GROUP.Name = "MK_TEXTILE_GROUP"
        Me.MK_TEXTILE_GROUP.Size = New System.Drawing.Size(309, 26)
        Me.MK_TEXTILE_GROUP.TabIndex = 1
        Me.MK_TEXTILE_GROUP.TextBoxConnection = Nothing
        Me.MK_TEXTILE_GROUP.TextBoxSource = Nothing
        Me.MK_TEXTILE_GROUP.TextBoxSQL = Nothing
        Me.MK_TEXTILE_GROUP.TextForeColor = System.Drawing.Color.Empty
        Me.MK_TEXTILE_GROUP.TextMaxLength = 50
        '
        'MK_FORMATION
        '
        Me.MK_FORMATION.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MK_FORMATION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MK_FORMATION.ButtonEnabled = True
        Me.MK_FORMATION.ButtonTitle = "조직분류"
        Me.MK_FORMATION.Dock = System.Windows.Forms.DockStyle.Top
        Me.MK_FORMATION.Location = New System.Drawing.Point(6, 34)
        Me.MK_FORMATION.Margin = New System.Windows.Forms.Padding(1)
        Me.MK_FORMATION.Name = "MK_FORMATION"
        Me.MK_FORMATION.Size = New System.Drawing.Size(309, 25)
        Me.MK_FORMATION.TabIndex = 2
        Me.MK_FORMATION.TextBoxConnection = Nothing
        Me.MK_FORMATION.TextBoxSource = Nothing
        Me.MK_FORMATION.TextBoxSQL = Nothing
        Me.MK_FORMATION.TextForeColor = System.Drawing.Color.Empty
        '
        'MK_TEXTILE_FORMATION
        '
        Me.MK_TEXTILE_FORMATION.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MK_TEXTILE_FORMATION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MK_TEXTILE_FORMATION.ButtonEnabled = True
        Me.MK_TEXTILE_FORMATION.ButtonTitle = "조직소분류"
        Me.MK_TEXTILE_FORMATION.Dock = System.Windows.Forms.DockStyle.Top
        Me.MK_TEXTILE_FORMATION.Location = New System.Drawing.Point(6, 61)
        Me.MK_TEXTILE_FORMATION.Margin = New System.Windows.Forms.Padding(1)
        Me.MK_TEXTILE_FORMATION.Name = "MK_TEXTILE_FORMATION"
        Me.MK_TEXTILE_FORMATION.Size = New System.Drawing.Size(309, 25)
        Me.MK_TEXTILE_FORMATION.TabIndex = 3
        Me.MK_TEXTILE_FORMATION.TextBoxConnection = Nothing
        Me.MK_TEXTILE_FORMATION.TextBoxSource = Nothing
        Me.MK_TEXTILE_FORMATION.TextBoxSQL = Nothing
        Me.MK_TEXTILE_FORMATION.TextForeColor = System.Drawing.Color.Empty
        '
        'MK_TEXTILE_INFO
        '
        Me.MK_TEXTILE_INFO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MK_TEXTILE_INFO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MK_TEXTILE_INFO.ButtonEnabled = True
        Me.MK_TEXTILE_INFO.ButtonTitle = "사종분류"
        Me.MK_TEXTILE_INFO.Location = New System.Drawing.Point(6, 88)
        Me.MK_TEXTILE_INFO.Margin = New System.Windows.Forms.Padding(1)
        Me.MK_TEXTILE_INFO.Name = "MK_TEXTILE_INFO"
        Me.MK_TEXTILE_INFO.Size = New System.Drawing.Size(309, 26)
        Me.MK_TEXTILE_INFO.TabIndex = 4
        Me.MK_TEXTILE_INFO.TextBoxConnection = Nothing
        Me.MK_TEXTILE_INFO.TextBoxSource = Nothing
        Me.MK_TEXTILE_INFO.TextBoxSQL = Nothing
        Me.MK_TEXTILE_INFO.TextForeColor = System.Drawing.Color.Empty
        Me.MK_TEXTILE_INFO.TextMaxLength = 50
        '
        'objETC
        '
        Me.objETC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objETC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objETC.ButtonTitle = "부가명칭"
        Me.objETC.Location = New System.Drawing.Point(6, 116)
        Me.objETC.Margin = New System.Windows.Forms.Padding(1)
        Me.objETC.Name = "objETC"
        Me.objETC.Size = New System.Drawing.Size(309, 25)
        Me.objETC.TabIndex = 5
        Me.objETC.TextBoxConnection = Nothing
        Me.objETC.TextBoxSource = Nothing
        Me.objETC.TextBoxSQL = Nothing
        Me.objETC.TextForeColor = System.Drawing.Color.Empty
        '
        'objFNAME
        '
        Me.objFNAME.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objFNAME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objFNAME.ButtonTitle = "원단명"
        Me.objFNAME.Enabled = False
        Me.objFNAME.Location = New System.Drawing.Point(6, 143)
        Me.objFNAME.Margin = New System.Windows.Forms.Padding(1)
        Me.objFNAME.Name = "objFNAME"
        Me.objFNAME.Size = New System.Drawing.Size(309, 25)
        Me.objFNAME.TabIndex = 77
        Me.objFNAME.TextBoxConnection = Nothing
        Me.objFNAME.TextBoxSource = Nothing
        Me.objFNAME.TextBoxSQL = Nothing
        Me.objFNAME.TextForeColor = System.Drawing.Color.Empty
        '
        'I_PO_IN_KNIT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(329, 281)
        Me.Name = "I_PO_IN_KNIT"
        Me.Text = "   "
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlMiddle, 0)
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.pnlMain2.ResumeLayout(False)
        Me.pnlMain2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#Disable Warning BC42105 ' 함수가 모든 경로에 값을 반환하지는 않습니다.
#Disable Warning BC42105 ' 함수가 모든 경로에 값을 반환하지는 않습니다.
#Disable Warning BC42105 ' 함수가 모든 경로에 값을 반환하지는 않습니다.
    Friend WithEvents SpreadP11 As SpreadP1
    Friend WithEvents pnlMain2 As PanelP1
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents MK_FORMATION As TextSelect
    Friend WithEvents MK_TEXTILE_FORMATION As TextSelect
    Friend WithEvents MK_TEXTILE_INFO As TextSelect
    Friend WithEvents objETC As TextSelect
    Friend WithEvents objFNAME As TextSelect
    Friend WithEvents MK_TEXTILE_GROUP As TextSelect
End Class
#Enable Warning BC42105 ' 함수가 모든 경로에 값을 반환하지는 않습니다.
#Enable Warning BC42105 ' 함수가 모든 경로에 값을 반환하지는 않습니다.
#Enable Warning BC42105 ' 함수가 모든 경로에 값을 반환하지는 않습니다.
