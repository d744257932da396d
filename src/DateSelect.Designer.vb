<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 폼 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows 폼 디자이너에 필요합니다.
    '수정하려면 Windows 폼 디자이너를 사용하십시오.  
    '코드 편집기를 사용하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel
        Me.btnTitle = New ButtonP1
        Me.dtpSDate = New DateTimePickerP1
        Me.ttpMain = New ToolTipP1
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.BackColor = System.Drawing.SystemColors.ButtonHighlight

        Me.tlpMain.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpMain.ColumnCount = 2
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))

        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())

        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Controls.Add(Me.btnTitle, 0, 0)
        Me.tlpMain.Controls.Add(Me.dtpSDate, 1, 0)
        Me.tlpMain.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(1)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 1
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))

        Me.tlpMain.Size = New System.Drawing.Size(217, 24)
        Me.tlpMain.TabIndex = 1
        '
        'btnTitle
        '
        Me.btnTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTitle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))

        Me.btnTitle.Location = New System.Drawing.Point(2, 2)
        Me.btnTitle.Margin = New System.Windows.Forms.Padding(1)
        Me.btnTitle.Name = "btnTitle"
        Me.btnTitle.Size = New System.Drawing.Size(75, 20)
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
        'DateSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))

        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "DateSelect"
        Me.Size = New System.Drawing.Size(179, 23)
        Me.tlpMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents btnTitle As ButtonP1
    Public WithEvents ttpMain As ToolTipP1
    Public WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Public WithEvents dtpSDate As DateTimePickerP1

End Class
