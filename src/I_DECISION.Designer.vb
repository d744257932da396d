<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I_DECISION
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
        Me.pnlMain3 = New Calvenex.PanelP1()
        Me.objREMK = New Calvenex.TextSelect()
        Me.objXCHK = New Calvenex.RadioSelect()
        Me.pnlMain2 = New Calvenex.PanelP1()
        Me.objSANO7 = New Calvenex.TextSelect()
        Me.objSANO6 = New Calvenex.TextSelect()
        Me.objSANO5 = New Calvenex.TextSelect()
        Me.objSANO4 = New Calvenex.TextSelect()
        Me.objSANO3 = New Calvenex.TextSelect()
        Me.objSANO2 = New Calvenex.TextSelect()
        Me.objSANO1 = New Calvenex.TextSelect()
        Me.objDNAME = New Calvenex.TextSelect()
        Me.pnlMain1 = New Calvenex.PanelP1()
        Me.objDCODE = New Calvenex.MaskSelect()
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBL.SuspendLayout()
        Me.pnlMain3.SuspendLayout()
        Me.pnlMain2.SuspendLayout()
        Me.pnlMain1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.pnlMain3)
        Me.pnlMiddle.Controls.Add(Me.pnlMain2)
        Me.pnlMiddle.Controls.Add(Me.pnlMain1)
        Me.pnlMiddle.Size = New System.Drawing.Size(466, 203)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(0, 203)
        Me.pnlBottom.Size = New System.Drawing.Size(466, 32)
        '
        'pnlBL
        '
        Me.pnlBL.Location = New System.Drawing.Point(279, 3)
        '
        'pnlMain3
        '
        Me.pnlMain3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain3.Controls.Add(Me.objREMK)
        Me.pnlMain3.Controls.Add(Me.objXCHK)
        Me.pnlMain3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain3.Location = New System.Drawing.Point(3, 144)
        Me.pnlMain3.Name = "pnlMain3"
        Me.pnlMain3.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain3.Size = New System.Drawing.Size(460, 57)
        Me.pnlMain3.TabIndex = 2
        '
        'objREMK
        '
        Me.objREMK.ButtonTitle = "비고"
        Me.objREMK.Location = New System.Drawing.Point(3, 29)
        Me.objREMK.Margin = New System.Windows.Forms.Padding(1)
        Me.objREMK.Name = "objREMK"
        Me.objREMK.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objREMK.Size = New System.Drawing.Size(454, 25)
        Me.objREMK.TabIndex = 2
        Me.objREMK.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objREMK.TextBoxConnection = Nothing
        Me.objREMK.TextBoxSource = Nothing
        Me.objREMK.TextBoxSQL = Nothing
        Me.objREMK.TextForeColor = System.Drawing.Color.Empty
        Me.objREMK.TextMaxLength = 50
        Me.objREMK.TextScrollBars = System.Windows.Forms.ScrollBars.None
        Me.objREMK.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'objXCHK
        '
        Me.objXCHK.ButtonTitle = "사용"
        Me.objXCHK.Data = "유;무"
        Me.objXCHK.Location = New System.Drawing.Point(3, 2)
        Me.objXCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objXCHK.Name = "objXCHK"
        Me.objXCHK.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objXCHK.SelectIndex = 1
        Me.objXCHK.Size = New System.Drawing.Size(261, 25)
        Me.objXCHK.TabIndex = 0
        '
        'pnlMain2
        '
        Me.pnlMain2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain2.Controls.Add(Me.objSANO7)
        Me.pnlMain2.Controls.Add(Me.objSANO6)
        Me.pnlMain2.Controls.Add(Me.objSANO5)
        Me.pnlMain2.Controls.Add(Me.objSANO4)
        Me.pnlMain2.Controls.Add(Me.objSANO3)
        Me.pnlMain2.Controls.Add(Me.objSANO2)
        Me.pnlMain2.Controls.Add(Me.objSANO1)
        Me.pnlMain2.Controls.Add(Me.objDNAME)
        Me.pnlMain2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain2.Location = New System.Drawing.Point(3, 34)
        Me.pnlMain2.Name = "pnlMain2"
        Me.pnlMain2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain2.Size = New System.Drawing.Size(460, 110)
        Me.pnlMain2.TabIndex = 1
        '
        'objSANO7
        '
        Me.objSANO7.ButtonEnabled = True
        Me.objSANO7.ButtonTitle = "담당7"
        Me.objSANO7.Location = New System.Drawing.Point(3, 83)
        Me.objSANO7.Margin = New System.Windows.Forms.Padding(1)
        Me.objSANO7.Name = "objSANO7"
        Me.objSANO7.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objSANO7.Size = New System.Drawing.Size(150, 25)
        Me.objSANO7.TabIndex = 7
        Me.objSANO7.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objSANO7.TextBoxConnection = Nothing
        Me.objSANO7.TextBoxSource = Nothing
        Me.objSANO7.TextBoxSQL = Nothing
        Me.objSANO7.TextForeColor = System.Drawing.Color.Empty
        Me.objSANO7.TextMaxLength = 50
        Me.objSANO7.TextScrollBars = System.Windows.Forms.ScrollBars.None
        Me.objSANO7.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'objSANO6
        '
        Me.objSANO6.ButtonEnabled = True
        Me.objSANO6.ButtonTitle = "담당6"
        Me.objSANO6.Location = New System.Drawing.Point(307, 56)
        Me.objSANO6.Margin = New System.Windows.Forms.Padding(1)
        Me.objSANO6.Name = "objSANO6"
        Me.objSANO6.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objSANO6.Size = New System.Drawing.Size(150, 25)
        Me.objSANO6.TabIndex = 6
        Me.objSANO6.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objSANO6.TextBoxConnection = Nothing
        Me.objSANO6.TextBoxSource = Nothing
        Me.objSANO6.TextBoxSQL = Nothing
        Me.objSANO6.TextForeColor = System.Drawing.Color.Empty
        Me.objSANO6.TextMaxLength = 50
        Me.objSANO6.TextScrollBars = System.Windows.Forms.ScrollBars.None
        Me.objSANO6.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'objSANO5
        '
        Me.objSANO5.ButtonEnabled = True
        Me.objSANO5.ButtonTitle = "담당5"
        Me.objSANO5.Location = New System.Drawing.Point(155, 56)
        Me.objSANO5.Margin = New System.Windows.Forms.Padding(1)
        Me.objSANO5.Name = "objSANO5"
        Me.objSANO5.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objSANO5.Size = New System.Drawing.Size(150, 25)
        Me.objSANO5.TabIndex = 5
        Me.objSANO5.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objSANO5.TextBoxConnection = Nothing
        Me.objSANO5.TextBoxSource = Nothing
        Me.objSANO5.TextBoxSQL = Nothing
        Me.objSANO5.TextForeColor = System.Drawing.Color.Empty
        Me.objSANO5.TextMaxLength = 50
        Me.objSANO5.TextScrollBars = System.Windows.Forms.ScrollBars.None
        Me.objSANO5.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'objSANO4
        '
        Me.objSANO4.ButtonEnabled = True
        Me.objSANO4.ButtonTitle = "담당4"
        Me.objSANO4.Location = New System.Drawing.Point(3, 56)
        Me.objSANO4.Margin = New System.Windows.Forms.Padding(1)
        Me.objSANO4.Name = "objSANO4"
        Me.objSANO4.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objSANO4.Size = New System.Drawing.Size(150, 25)
        Me.objSANO4.TabIndex = 4
        Me.objSANO4.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objSANO4.TextBoxConnection = Nothing
        Me.objSANO4.TextBoxSource = Nothing
        Me.objSANO4.TextBoxSQL = Nothing
        Me.objSANO4.TextForeColor = System.Drawing.Color.Empty
        Me.objSANO4.TextMaxLength = 50
        Me.objSANO4.TextScrollBars = System.Windows.Forms.ScrollBars.None
        Me.objSANO4.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'objSANO3
        '
        Me.objSANO3.ButtonEnabled = True
        Me.objSANO3.ButtonTitle = "담당3"
        Me.objSANO3.Location = New System.Drawing.Point(307, 29)
        Me.objSANO3.Margin = New System.Windows.Forms.Padding(1)
        Me.objSANO3.Name = "objSANO3"
        Me.objSANO3.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objSANO3.Size = New System.Drawing.Size(150, 25)
        Me.objSANO3.TabIndex = 3
        Me.objSANO3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objSANO3.TextBoxConnection = Nothing
        Me.objSANO3.TextBoxSource = Nothing
        Me.objSANO3.TextBoxSQL = Nothing
        Me.objSANO3.TextForeColor = System.Drawing.Color.Empty
        Me.objSANO3.TextMaxLength = 50
        Me.objSANO3.TextScrollBars = System.Windows.Forms.ScrollBars.None
        Me.objSANO3.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'objSANO2
        '
        Me.objSANO2.ButtonEnabled = True
        Me.objSANO2.ButtonTitle = "담당2"
        Me.objSANO2.Location = New System.Drawing.Point(155, 29)
        Me.objSANO2.Margin = New System.Windows.Forms.Padding(1)
        Me.objSANO2.Name = "objSANO2"
        Me.objSANO2.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objSANO2.Size = New System.Drawing.Size(150, 25)
        Me.objSANO2.TabIndex = 2
        Me.objSANO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objSANO2.TextBoxConnection = Nothing
        Me.objSANO2.TextBoxSource = Nothing
        Me.objSANO2.TextBoxSQL = Nothing
        Me.objSANO2.TextForeColor = System.Drawing.Color.Empty
        Me.objSANO2.TextMaxLength = 50
        Me.objSANO2.TextScrollBars = System.Windows.Forms.ScrollBars.None
        Me.objSANO2.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'objSANO1
        '
        Me.objSANO1.ButtonEnabled = True
        Me.objSANO1.ButtonTitle = "담당1"
        Me.objSANO1.Location = New System.Drawing.Point(3, 29)
        Me.objSANO1.Margin = New System.Windows.Forms.Padding(1)
        Me.objSANO1.Name = "objSANO1"
        Me.objSANO1.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objSANO1.Size = New System.Drawing.Size(150, 25)
        Me.objSANO1.TabIndex = 1
        Me.objSANO1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objSANO1.TextBoxConnection = Nothing
        Me.objSANO1.TextBoxSource = Nothing
        Me.objSANO1.TextBoxSQL = Nothing
        Me.objSANO1.TextForeColor = System.Drawing.Color.Empty
        Me.objSANO1.TextMaxLength = 50
        Me.objSANO1.TextScrollBars = System.Windows.Forms.ScrollBars.None
        Me.objSANO1.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'objDNAME
        '
        Me.objDNAME.ButtonTitle = "결재라인명"
        Me.objDNAME.Location = New System.Drawing.Point(3, 2)
        Me.objDNAME.Margin = New System.Windows.Forms.Padding(1)
        Me.objDNAME.Name = "objDNAME"
        Me.objDNAME.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objDNAME.Size = New System.Drawing.Size(454, 25)
        Me.objDNAME.TabIndex = 0
        Me.objDNAME.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objDNAME.TextBoxConnection = Nothing
        Me.objDNAME.TextBoxSource = Nothing
        Me.objDNAME.TextBoxSQL = Nothing
        Me.objDNAME.TextForeColor = System.Drawing.Color.Empty
        Me.objDNAME.TextMaxLength = 50
        Me.objDNAME.TextScrollBars = System.Windows.Forms.ScrollBars.None
        Me.objDNAME.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'pnlMain1
        '
        Me.pnlMain1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain1.Controls.Add(Me.objDCODE)
        Me.pnlMain1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain1.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain1.Name = "pnlMain1"
        Me.pnlMain1.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMain1.Size = New System.Drawing.Size(460, 31)
        Me.pnlMain1.TabIndex = 0
        '
        'objDCODE
        '
        Me.objDCODE.ButtonTitle = "결재코드"
        Me.objDCODE.Location = New System.Drawing.Point(2, 2)
        Me.objDCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDCODE.Name = "objDCODE"
        Me.objDCODE.PanelStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.objDCODE.Size = New System.Drawing.Size(150, 25)
        Me.objDCODE.TabIndex = 0
        Me.objDCODE.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.objDCODE.TextForeColor = System.Drawing.Color.Empty
        Me.objDCODE.TextMask = "000000"
        Me.objDCODE.TextStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'I_DECISION
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(466, 235)
        Me.Name = "I_DECISION"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlMiddle, 0)
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBL.ResumeLayout(False)
        Me.pnlMain3.ResumeLayout(False)
        Me.pnlMain2.ResumeLayout(False)
        Me.pnlMain1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain3 As Calvenex.PanelP1
    Friend WithEvents objREMK As Calvenex.TextSelect
    Friend WithEvents objXCHK As Calvenex.RadioSelect
    Friend WithEvents pnlMain2 As Calvenex.PanelP1
    Friend WithEvents objDNAME As Calvenex.TextSelect
    Friend WithEvents pnlMain1 As Calvenex.PanelP1
    Friend WithEvents objDCODE As Calvenex.MaskSelect
    Friend WithEvents objSANO1 As Calvenex.TextSelect
    Friend WithEvents objSANO3 As Calvenex.TextSelect
    Friend WithEvents objSANO2 As Calvenex.TextSelect
    Friend WithEvents objSANO7 As Calvenex.TextSelect
    Friend WithEvents objSANO6 As Calvenex.TextSelect
    Friend WithEvents objSANO5 As Calvenex.TextSelect
    Friend WithEvents objSANO4 As Calvenex.TextSelect
End Class
