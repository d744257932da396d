<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NumericSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl은 구성 요소 목록을 정리하는 데 사용되는 Dispose를 재정의합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
    'Windows Form 디자이너를 사용하여 수정해야 합니다.
    'Windows Form 디자이너에서는 코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTitle = New Calvenex.ButtonP1()
        Me.lblText = New Calvenex.LabelP1()
        Me.nudText = New Calvenex.NumericUpDownP1()
        Me.ttpMain = New Calvenex.ToolTipP1()
        Me.tlpMain.SuspendLayout()
        CType(Me.nudText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tlpMain.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpMain.ColumnCount = 3
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpMain.Controls.Add(Me.btnTitle, 0, 0)
        Me.tlpMain.Controls.Add(Me.lblText, 2, 0)
        Me.tlpMain.Controls.Add(Me.nudText, 1, 0)
        Me.tlpMain.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(1)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 1
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Size = New System.Drawing.Size(415, 24)
        Me.tlpMain.TabIndex = 0
        '
        'btnTitle
        '
        Me.btnTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTitle.Enabled = False
        Me.btnTitle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTitle.Location = New System.Drawing.Point(2, 2)
        Me.btnTitle.Margin = New System.Windows.Forms.Padding(1)
        Me.btnTitle.Name = "btnTitle"
        Me.btnTitle.Size = New System.Drawing.Size(75, 20)
        Me.btnTitle.TabIndex = 0
        Me.btnTitle.TabStop = False
        Me.btnTitle.Text = "Title"
        Me.btnTitle.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.AutoEllipsis = True
        Me.lblText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblText.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblText.Location = New System.Drawing.Point(336, 1)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(75, 22)
        Me.lblText.TabIndex = 2
        Me.lblText.Text = "Text"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudText
        '
        Me.nudText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudText.Location = New System.Drawing.Point(80, 2)
        Me.nudText.Margin = New System.Windows.Forms.Padding(1)
        Me.nudText.Maximum = New Decimal(New Integer() {1215752191, 23, 0, 0})
        Me.nudText.Minimum = New Decimal(New Integer() {1215752191, 23, 0, -2147483648})
        Me.nudText.Name = "nudText"
        Me.nudText.Size = New System.Drawing.Size(251, 21)
        Me.nudText.TabIndex = 1
        Me.nudText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudText.ThousandsSeparator = True
        '
        'ttpMain
        '
        Me.ttpMain.AutoPopDelay = 5000
        Me.ttpMain.InitialDelay = 250
        Me.ttpMain.IsBalloon = True
        Me.ttpMain.ReshowDelay = 100
        Me.ttpMain.ShowAlways = True
        Me.ttpMain.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttpMain.ToolTipTitle = "Information"
        '
        'NumericSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.tlpMain)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "NumericSelect"
        Me.Size = New System.Drawing.Size(415, 27)
        Me.tlpMain.ResumeLayout(False)
        CType(Me.nudText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents ttpMain As ToolTipP1
    Public WithEvents btnTitle As ButtonP1
    Public WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Public WithEvents lblText As LabelP1
    Public WithEvents nudText As NumericUpDownP1

End Class
