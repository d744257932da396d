<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I_BASIC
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
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlMain2 = New Calvenex.PanelP1()
        Me.objSCODE = New Calvenex.TextSelect()
        Me.objMCODE = New Calvenex.TextSelect()
        Me.objLCODE = New Calvenex.TextSelect()
        Me.objENAME2 = New Calvenex.TextSelect()
        Me.objENAME1 = New Calvenex.TextSelect()
        Me.objKSNAME = New Calvenex.TextSelect()
        Me.objKNAME = New Calvenex.TextSelect()
        Me.pnlMain1 = New Calvenex.PanelP1()
        Me.objKSEL = New Calvenex.TextSelect()
        Me.objKCODE = New Calvenex.MaskSelect()
        Me.pnlMain3 = New Calvenex.PanelP1()
        Me.objKCHK5 = New Calvenex.TextSelect()
        Me.objKCHK4 = New Calvenex.TextSelect()
        Me.objKCHK3 = New Calvenex.TextSelect()
        Me.objKCHK2 = New Calvenex.TextSelect()
        Me.objKCHK1 = New Calvenex.TextSelect()
        Me.pnlMain4 = New Calvenex.PanelP1()
        Me.objREMK = New Calvenex.TextSelect()
        Me.objXCHK = New Calvenex.RadioSelect()
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.pnlMain2.SuspendLayout()
        Me.pnlMain1.SuspendLayout()
        Me.pnlMain3.SuspendLayout()
        Me.pnlMain4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.pnlMain4)
        Me.pnlMiddle.Controls.Add(Me.pnlMain3)
        Me.pnlMiddle.Controls.Add(Me.pnlMain2)
        Me.pnlMiddle.Controls.Add(Me.pnlMain1)
        Me.pnlMiddle.Size = New System.Drawing.Size(535, 261)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(0, 261)
        Me.pnlBottom.Size = New System.Drawing.Size(535, 32)
        '
        'pnlBL
        '
        Me.pnlBL.Location = New System.Drawing.Point(348, 3)
        '
        'pnlMain2
        '
        Me.pnlMain2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain2.Controls.Add(Me.objSCODE)
        Me.pnlMain2.Controls.Add(Me.objMCODE)
        Me.pnlMain2.Controls.Add(Me.objLCODE)
        Me.pnlMain2.Controls.Add(Me.objENAME2)
        Me.pnlMain2.Controls.Add(Me.objENAME1)
        Me.pnlMain2.Controls.Add(Me.objKSNAME)
        Me.pnlMain2.Controls.Add(Me.objKNAME)
        Me.pnlMain2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain2.Location = New System.Drawing.Point(3, 34)
        Me.pnlMain2.Name = "pnlMain2"
        Me.pnlMain2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain2.Size = New System.Drawing.Size(529, 112)
        Me.pnlMain2.TabIndex = 1
        '
        'objSCODE
        '
        Me.objSCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSCODE.ButtonEnabled = True
        Me.objSCODE.ButtonTitle = "세목"
        Me.objSCODE.Location = New System.Drawing.Point(3, 29)
        Me.objSCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSCODE.Name = "objSCODE"
        Me.objSCODE.Size = New System.Drawing.Size(524, 25)
        Me.objSCODE.TabIndex = 45
        Me.objSCODE.TextBoxConnection = Nothing
        Me.objSCODE.TextBoxSource = Nothing
        Me.objSCODE.TextBoxSQL = Nothing
        Me.objSCODE.TextForeColor = System.Drawing.Color.Empty
        Me.objSCODE.TextMaxLength = 50
        '
        'objMCODE
        '
        Me.objMCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objMCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objMCODE.ButtonEnabled = True
        Me.objMCODE.ButtonTitle = "중분류"
        Me.objMCODE.Location = New System.Drawing.Point(266, 2)
        Me.objMCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objMCODE.Name = "objMCODE"
        Me.objMCODE.Size = New System.Drawing.Size(261, 25)
        Me.objMCODE.TabIndex = 44
        Me.objMCODE.TextBoxConnection = Nothing
        Me.objMCODE.TextBoxSource = Nothing
        Me.objMCODE.TextBoxSQL = Nothing
        Me.objMCODE.TextForeColor = System.Drawing.Color.Empty
        Me.objMCODE.TextMaxLength = 50
        '
        'objLCODE
        '
        Me.objLCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objLCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objLCODE.ButtonEnabled = True
        Me.objLCODE.ButtonTitle = "대분류"
        Me.objLCODE.Location = New System.Drawing.Point(3, 2)
        Me.objLCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objLCODE.Name = "objLCODE"
        Me.objLCODE.Size = New System.Drawing.Size(261, 25)
        Me.objLCODE.TabIndex = 43
        Me.objLCODE.TextBoxConnection = Nothing
        Me.objLCODE.TextBoxSource = Nothing
        Me.objLCODE.TextBoxSQL = Nothing
        Me.objLCODE.TextForeColor = System.Drawing.Color.Empty
        Me.objLCODE.TextMaxLength = 50
        '
        'objENAME2
        '
        Me.objENAME2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objENAME2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objENAME2.ButtonTitle = "제2외국어"
        Me.objENAME2.Location = New System.Drawing.Point(265, 83)
        Me.objENAME2.Margin = New System.Windows.Forms.Padding(1)
        Me.objENAME2.Name = "objENAME2"
        Me.objENAME2.Size = New System.Drawing.Size(261, 25)
        Me.objENAME2.TabIndex = 3
        Me.objENAME2.TextBoxConnection = Nothing
        Me.objENAME2.TextBoxSource = Nothing
        Me.objENAME2.TextBoxSQL = Nothing
        Me.objENAME2.TextForeColor = System.Drawing.Color.Empty
        Me.objENAME2.TextMaxLength = 50
        '
        'objENAME1
        '
        Me.objENAME1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objENAME1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objENAME1.ButtonTitle = "제1외국어"
        Me.objENAME1.Location = New System.Drawing.Point(3, 83)
        Me.objENAME1.Margin = New System.Windows.Forms.Padding(1)
        Me.objENAME1.Name = "objENAME1"
        Me.objENAME1.Size = New System.Drawing.Size(261, 25)
        Me.objENAME1.TabIndex = 2
        Me.objENAME1.TextBoxConnection = Nothing
        Me.objENAME1.TextBoxSource = Nothing
        Me.objENAME1.TextBoxSQL = Nothing
        Me.objENAME1.TextForeColor = System.Drawing.Color.Empty
        Me.objENAME1.TextMaxLength = 50
        '
        'objKSNAME
        '
        Me.objKSNAME.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objKSNAME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objKSNAME.ButtonTitle = "약칭"
        Me.objKSNAME.Location = New System.Drawing.Point(265, 56)
        Me.objKSNAME.Margin = New System.Windows.Forms.Padding(1)
        Me.objKSNAME.Name = "objKSNAME"
        Me.objKSNAME.Size = New System.Drawing.Size(261, 25)
        Me.objKSNAME.TabIndex = 1
        Me.objKSNAME.TextBoxConnection = Nothing
        Me.objKSNAME.TextBoxSource = Nothing
        Me.objKSNAME.TextBoxSQL = Nothing
        Me.objKSNAME.TextForeColor = System.Drawing.Color.Empty
        Me.objKSNAME.TextMaxLength = 50
        '
        'objKNAME
        '
        Me.objKNAME.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objKNAME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objKNAME.ButtonTitle = "기초코드명"
        Me.objKNAME.Location = New System.Drawing.Point(3, 56)
        Me.objKNAME.Margin = New System.Windows.Forms.Padding(1)
        Me.objKNAME.Name = "objKNAME"
        Me.objKNAME.Size = New System.Drawing.Size(261, 25)
        Me.objKNAME.TabIndex = 0
        Me.objKNAME.TextBoxConnection = Nothing
        Me.objKNAME.TextBoxSource = Nothing
        Me.objKNAME.TextBoxSQL = Nothing
        Me.objKNAME.TextForeColor = System.Drawing.Color.Empty
        Me.objKNAME.TextMaxLength = 50
        '
        'pnlMain1
        '
        Me.pnlMain1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain1.Controls.Add(Me.objKSEL)
        Me.pnlMain1.Controls.Add(Me.objKCODE)
        Me.pnlMain1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain1.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain1.Name = "pnlMain1"
        Me.pnlMain1.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain1.Size = New System.Drawing.Size(529, 31)
        Me.pnlMain1.TabIndex = 0
        '
        'objKSEL
        '
        Me.objKSEL.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objKSEL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objKSEL.ButtonTitle = "코드구분"
        Me.objKSEL.Location = New System.Drawing.Point(2, 2)
        Me.objKSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objKSEL.Name = "objKSEL"
        Me.objKSEL.Size = New System.Drawing.Size(261, 25)
        Me.objKSEL.TabIndex = 0
        Me.objKSEL.TabStop = False
        Me.objKSEL.TextBoxConnection = Nothing
        Me.objKSEL.TextBoxSource = Nothing
        Me.objKSEL.TextBoxSQL = Nothing
        Me.objKSEL.TextEnabled = False
        Me.objKSEL.TextForeColor = System.Drawing.Color.Empty
        '
        'objKCODE
        '
        Me.objKCODE.ButtonTitle = "기초코드"
        Me.objKCODE.Location = New System.Drawing.Point(264, 2)
        Me.objKCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objKCODE.Name = "objKCODE"
        Me.objKCODE.Size = New System.Drawing.Size(261, 25)
        Me.objKCODE.TabIndex = 1
        Me.objKCODE.TextForeColor = System.Drawing.Color.Empty
        Me.objKCODE.TextMask = "000000"
        '
        'pnlMain3
        '
        Me.pnlMain3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain3.Controls.Add(Me.objKCHK5)
        Me.pnlMain3.Controls.Add(Me.objKCHK4)
        Me.pnlMain3.Controls.Add(Me.objKCHK3)
        Me.pnlMain3.Controls.Add(Me.objKCHK2)
        Me.pnlMain3.Controls.Add(Me.objKCHK1)
        Me.pnlMain3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain3.Location = New System.Drawing.Point(3, 146)
        Me.pnlMain3.Name = "pnlMain3"
        Me.pnlMain3.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain3.Size = New System.Drawing.Size(529, 56)
        Me.pnlMain3.TabIndex = 2
        '
        'objKCHK5
        '
        Me.objKCHK5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objKCHK5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objKCHK5.ButtonTitle = "체크[5]"
        Me.objKCHK5.Location = New System.Drawing.Point(178, 29)
        Me.objKCHK5.Margin = New System.Windows.Forms.Padding(1)
        Me.objKCHK5.Name = "objKCHK5"
        Me.objKCHK5.Size = New System.Drawing.Size(172, 25)
        Me.objKCHK5.TabIndex = 4
        Me.objKCHK5.TextBoxConnection = Nothing
        Me.objKCHK5.TextBoxSource = Nothing
        Me.objKCHK5.TextBoxSQL = Nothing
        Me.objKCHK5.TextForeColor = System.Drawing.Color.Empty
        Me.objKCHK5.TextMaxLength = 10
        '
        'objKCHK4
        '
        Me.objKCHK4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objKCHK4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objKCHK4.ButtonTitle = "체크[4]"
        Me.objKCHK4.Location = New System.Drawing.Point(3, 29)
        Me.objKCHK4.Margin = New System.Windows.Forms.Padding(1)
        Me.objKCHK4.Name = "objKCHK4"
        Me.objKCHK4.Size = New System.Drawing.Size(172, 25)
        Me.objKCHK4.TabIndex = 3
        Me.objKCHK4.TextBoxConnection = Nothing
        Me.objKCHK4.TextBoxSource = Nothing
        Me.objKCHK4.TextBoxSQL = Nothing
        Me.objKCHK4.TextForeColor = System.Drawing.Color.Empty
        Me.objKCHK4.TextMaxLength = 10
        '
        'objKCHK3
        '
        Me.objKCHK3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objKCHK3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objKCHK3.ButtonTitle = "체크[3]"
        Me.objKCHK3.Location = New System.Drawing.Point(354, 2)
        Me.objKCHK3.Margin = New System.Windows.Forms.Padding(1)
        Me.objKCHK3.Name = "objKCHK3"
        Me.objKCHK3.Size = New System.Drawing.Size(172, 25)
        Me.objKCHK3.TabIndex = 2
        Me.objKCHK3.TextBoxConnection = Nothing
        Me.objKCHK3.TextBoxSource = Nothing
        Me.objKCHK3.TextBoxSQL = Nothing
        Me.objKCHK3.TextForeColor = System.Drawing.Color.Empty
        Me.objKCHK3.TextMaxLength = 10
        '
        'objKCHK2
        '
        Me.objKCHK2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objKCHK2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objKCHK2.ButtonTitle = "체크[2]"
        Me.objKCHK2.Location = New System.Drawing.Point(178, 2)
        Me.objKCHK2.Margin = New System.Windows.Forms.Padding(1)
        Me.objKCHK2.Name = "objKCHK2"
        Me.objKCHK2.Size = New System.Drawing.Size(172, 25)
        Me.objKCHK2.TabIndex = 1
        Me.objKCHK2.TextBoxConnection = Nothing
        Me.objKCHK2.TextBoxSource = Nothing
        Me.objKCHK2.TextBoxSQL = Nothing
        Me.objKCHK2.TextForeColor = System.Drawing.Color.Empty
        Me.objKCHK2.TextMaxLength = 10
        '
        'objKCHK1
        '
        Me.objKCHK1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objKCHK1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objKCHK1.ButtonTitle = "체크[1]"
        Me.objKCHK1.Location = New System.Drawing.Point(3, 2)
        Me.objKCHK1.Margin = New System.Windows.Forms.Padding(1)
        Me.objKCHK1.Name = "objKCHK1"
        Me.objKCHK1.Size = New System.Drawing.Size(172, 25)
        Me.objKCHK1.TabIndex = 0
        Me.objKCHK1.TextBoxConnection = Nothing
        Me.objKCHK1.TextBoxSource = Nothing
        Me.objKCHK1.TextBoxSQL = Nothing
        Me.objKCHK1.TextForeColor = System.Drawing.Color.Empty
        Me.objKCHK1.TextMaxLength = 10
        '
        'pnlMain4
        '
        Me.pnlMain4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain4.Controls.Add(Me.objREMK)
        Me.pnlMain4.Controls.Add(Me.objXCHK)
        Me.pnlMain4.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain4.Location = New System.Drawing.Point(3, 202)
        Me.pnlMain4.Name = "pnlMain4"
        Me.pnlMain4.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain4.Size = New System.Drawing.Size(529, 57)
        Me.pnlMain4.TabIndex = 3
        '
        'objREMK
        '
        Me.objREMK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objREMK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objREMK.ButtonTitle = "비고"
        Me.objREMK.Location = New System.Drawing.Point(4, 29)
        Me.objREMK.Margin = New System.Windows.Forms.Padding(1)
        Me.objREMK.Name = "objREMK"
        Me.objREMK.Size = New System.Drawing.Size(523, 25)
        Me.objREMK.TabIndex = 1
        Me.objREMK.TextBoxConnection = Nothing
        Me.objREMK.TextBoxSource = Nothing
        Me.objREMK.TextBoxSQL = Nothing
        Me.objREMK.TextForeColor = System.Drawing.Color.Empty
        Me.objREMK.TextMaxLength = 50
        '
        'objXCHK
        '
        Me.objXCHK.ButtonTitle = "사용"
        Me.objXCHK.Data = "유;무"
        Me.objXCHK.Location = New System.Drawing.Point(3, 2)
        Me.objXCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objXCHK.Name = "objXCHK"
        Me.objXCHK.SelectIndex = 1
        Me.objXCHK.Size = New System.Drawing.Size(261, 25)
        Me.objXCHK.TabIndex = 0
        '
        'I_BASIC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(535, 293)
        Me.Name = "I_BASIC"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlMiddle, 0)
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.pnlMain2.ResumeLayout(False)
        Me.pnlMain1.ResumeLayout(False)
        Me.pnlMain3.ResumeLayout(False)
        Me.pnlMain4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlMain2 As PanelP1
    Friend WithEvents objKNAME As TextSelect
    Friend WithEvents pnlMain1 As PanelP1
    Friend WithEvents objKCODE As MaskSelect
    Friend WithEvents pnlMain3 As PanelP1
    Friend WithEvents objKCHK1 As TextSelect
    Friend WithEvents objENAME2 As TextSelect
    Friend WithEvents objENAME1 As TextSelect
    Friend WithEvents objKSNAME As TextSelect
    Friend WithEvents objKSEL As TextSelect
    Friend WithEvents objKCHK5 As TextSelect
    Friend WithEvents objKCHK4 As TextSelect
    Friend WithEvents objKCHK3 As TextSelect
    Friend WithEvents objKCHK2 As TextSelect
    Friend WithEvents pnlMain4 As PanelP1
    Friend WithEvents objREMK As TextSelect
    Friend WithEvents objXCHK As RadioSelect
    Friend WithEvents objSCODE As TextSelect
    Friend WithEvents objMCODE As TextSelect
    Friend WithEvents objLCODE As TextSelect
End Class
