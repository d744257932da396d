<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl은 구성 요소 목록을 정리하는 Dispose를 재정의합니다.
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
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTitle = New Calvenex.ButtonP1()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.cboText = New Calvenex.ComboBoxP1()
        Me.btnSelect = New Calvenex.ButtonP1()
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpMain.ColumnCount = 4
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.tlpMain.Controls.Add(Me.btnTitle, 0, 0)
        Me.tlpMain.Controls.Add(Me.chkAll, 1, 0)
        Me.tlpMain.Controls.Add(Me.cboText, 2, 0)
        Me.tlpMain.Controls.Add(Me.btnSelect, 3, 0)
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(1)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 1
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Size = New System.Drawing.Size(415, 25)
        Me.tlpMain.TabIndex = 0
        '
        'btnTitle
        '
        Me.btnTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTitle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTitle.Location = New System.Drawing.Point(2, 2)
        Me.btnTitle.Margin = New System.Windows.Forms.Padding(1)
        Me.btnTitle.Name = "btnTitle"
        Me.btnTitle.Size = New System.Drawing.Size(75, 21)
        Me.btnTitle.TabIndex = 0
        Me.btnTitle.TabStop = False
        Me.btnTitle.Text = "Title"
        Me.btnTitle.UseVisualStyleBackColor = True
        '
        'chkAll
        '
        Me.chkAll.Checked = True
        Me.chkAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAll.Location = New System.Drawing.Point(80, 2)
        Me.chkAll.Margin = New System.Windows.Forms.Padding(1)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(48, 21)
        Me.chkAll.TabIndex = 1
        Me.chkAll.Text = "All"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'cboText
        '
        Me.cboText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboText.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboText.FormattingEnabled = True
        Me.cboText.Location = New System.Drawing.Point(131, 2)
        Me.cboText.Margin = New System.Windows.Forms.Padding(1)
        Me.cboText.Name = "cboText"
        Me.cboText.Size = New System.Drawing.Size(235, 20)
        Me.cboText.TabIndex = 2
        '
        'btnSelect
        '
        Me.btnSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSelect.Location = New System.Drawing.Point(369, 2)
        Me.btnSelect.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(43, 21)
        Me.btnSelect.TabIndex = 3
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'MultiSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.tlpMain)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "MultiSelect"
        Me.Size = New System.Drawing.Size(415, 25)
        Me.tlpMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Public WithEvents btnTitle As Calvenex.ButtonP1
    Public WithEvents chkAll As System.Windows.Forms.CheckBox
    Public WithEvents cboText As Calvenex.ComboBoxP1
    Public WithEvents btnSelect As Calvenex.ButtonP1

End Class
