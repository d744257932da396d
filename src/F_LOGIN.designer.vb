<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LOGIN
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_LOGIN))
        Me.errMain = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.objPOS = New Calvenex.RadioSelect
        Me.btnExit = New Calvenex.ButtonP1
        Me.btnLogin = New Calvenex.ButtonP1
        Me.rtbGONGJI = New Calvenex.RichTextBoxP1
        Me.cboLanguage = New Calvenex.ComboBoxP1
        Me.txtPASWD = New Calvenex.TextBoxP1
        Me.txtLOGID = New Calvenex.TextBoxP1
        Me.mskJOBNO = New Calvenex.MaskedTextBoxP1
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errMain
        '
        Me.errMain.ContainerControl = Me
        '
        'objPOS
        '
        Me.objPOS.ButtonTitle = "접속방법"
        Me.objPOS.Data = "내부접속(&1);외부접속(&2);개발접속(&3)"
        Me.objPOS.Location = New System.Drawing.Point(10, 152)
        Me.objPOS.Margin = New System.Windows.Forms.Padding(1)
        Me.objPOS.Name = "objPOS"
        Me.objPOS.SelectIndex = 1
        Me.objPOS.Size = New System.Drawing.Size(373, 25)
        Me.objPOS.TabIndex = 7
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(308, 252)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 60)
        Me.btnExit.TabIndex = 5
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "종료(&X)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(308, 192)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(75, 60)
        Me.btnLogin.TabIndex = 4
        Me.btnLogin.TabStop = False
        Me.btnLogin.Text = "로그인(&L)"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'rtbGONGJI
        '
        Me.rtbGONGJI.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.rtbGONGJI.Location = New System.Drawing.Point(52, 318)
        Me.rtbGONGJI.Name = "rtbGONGJI"
        Me.rtbGONGJI.ReadOnly = True
        Me.rtbGONGJI.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.rtbGONGJI.Size = New System.Drawing.Size(331, 180)
        Me.rtbGONGJI.TabIndex = 3
        Me.rtbGONGJI.Text = "리소스1"
        '
        'cboLanguage
        '
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLanguage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(104, 284)
        Me.cboLanguage.Margin = New System.Windows.Forms.Padding(1)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(200, 27)
        Me.cboLanguage.TabIndex = 2
        '
        'txtPASWD
        '
        Me.txtPASWD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPASWD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPASWD.Location = New System.Drawing.Point(104, 253)
        Me.txtPASWD.Margin = New System.Windows.Forms.Padding(1)
        Me.txtPASWD.MaxLength = 20
        Me.txtPASWD.Name = "txtPASWD"
        Me.txtPASWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPASWD.Size = New System.Drawing.Size(200, 26)
        Me.txtPASWD.TabIndex = 1
        '
        'txtLOGID
        '
        Me.txtLOGID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtLOGID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.RecentlyUsedList
        Me.txtLOGID.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLOGID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLOGID.Location = New System.Drawing.Point(104, 222)
        Me.txtLOGID.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLOGID.Name = "txtLOGID"
        Me.txtLOGID.Size = New System.Drawing.Size(200, 26)
        Me.txtLOGID.TabIndex = 0
        '
        'mskJOBNO
        '
        Me.mskJOBNO.BeepOnError = True
        Me.mskJOBNO.Enabled = False
        Me.mskJOBNO.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskJOBNO.Location = New System.Drawing.Point(104, 195)
        Me.mskJOBNO.Margin = New System.Windows.Forms.Padding(1)
        Me.mskJOBNO.Name = "mskJOBNO"
        Me.mskJOBNO.Size = New System.Drawing.Size(200, 22)
        Me.mskJOBNO.TabIndex = 6
        Me.mskJOBNO.Text = "가나상사"
        '
        'F_LOGIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = My.Resources.Resources.riO_CALVENEX_001
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(851, 613)
        Me.ControlBox = False
        Me.Controls.Add(Me.objPOS)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.rtbGONGJI)
        Me.Controls.Add(Me.cboLanguage)
        Me.Controls.Add(Me.txtPASWD)
        Me.Controls.Add(Me.txtLOGID)
        Me.Controls.Add(Me.mskJOBNO)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_LOGIN"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F_LOGIN"
        CType(Me.errMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mskJOBNO As Calvenex.MaskedTextBoxP1
    Friend WithEvents txtLOGID As Calvenex.TextBoxP1
    Friend WithEvents txtPASWD As Calvenex.TextBoxP1
    Friend WithEvents cboLanguage As Calvenex.ComboBoxP1
    Friend WithEvents rtbGONGJI As Calvenex.RichTextBoxP1
    Friend WithEvents btnLogin As Calvenex.ButtonP1
    Friend WithEvents btnExit As Calvenex.ButtonP1
    Friend WithEvents errMain As System.Windows.Forms.ErrorProvider
    Friend WithEvents objPOS As Calvenex.RadioSelect
End Class
