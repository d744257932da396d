<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TermSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel
        Me.dtpEDate = New Calvenex.DateTimePickerP1
        Me.lblSep = New Calvenex.LabelP1
        Me.btnTitle = New Calvenex.ButtonP1
        Me.dtpSDate = New Calvenex.DateTimePickerP1
        Me.ttpMain = New Calvenex.ToolTipP1
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single
        Me.tlpMain.ColumnCount = 4
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpMain.Controls.Add(Me.dtpEDate, 3, 0)
        Me.tlpMain.Controls.Add(Me.lblSep, 2, 0)
        Me.tlpMain.Controls.Add(Me.btnTitle, 0, 0)
        Me.tlpMain.Controls.Add(Me.dtpSDate, 1, 0)
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(1)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 1
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Size = New System.Drawing.Size(415, 25)
        Me.tlpMain.TabIndex = 1
        '
        'dtpEDate
        '
        Me.dtpEDate.CalendarFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEDate.Location = New System.Drawing.Point(201, 2)
        Me.dtpEDate.Margin = New System.Windows.Forms.Padding(1)
        Me.dtpEDate.Name = "dtpEDate"
        Me.dtpEDate.Size = New System.Drawing.Size(97, 21)
        Me.dtpEDate.TabIndex = 3
        '
        'lblSep
        '
        Me.lblSep.Location = New System.Drawing.Point(182, 1)
        Me.lblSep.Name = "lblSep"
        Me.lblSep.Size = New System.Drawing.Size(14, 21)
        Me.lblSep.TabIndex = 2
        Me.lblSep.Text = "~"
        Me.lblSep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'dtpSDate
        '
        Me.dtpSDate.CalendarFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpSDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtpSDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpSDate.Location = New System.Drawing.Point(80, 2)
        Me.dtpSDate.Margin = New System.Windows.Forms.Padding(1)
        Me.dtpSDate.Name = "dtpSDate"
        Me.dtpSDate.Size = New System.Drawing.Size(97, 21)
        Me.dtpSDate.TabIndex = 1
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
        'TermSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.tlpMain)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "TermSelect"
        Me.Size = New System.Drawing.Size(298, 25)
        Me.tlpMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents btnTitle As Calvenex.ButtonP1
    Public WithEvents ttpMain As Calvenex.ToolTipP1
    Public WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Public WithEvents dtpSDate As Calvenex.DateTimePickerP1
    Public WithEvents dtpEDate As Calvenex.DateTimePickerP1
    Public WithEvents lblSep As Calvenex.LabelP1
End Class
