Partial Class Hand_Stamp_Expanded_Description
    Inherits System.Windows.Forms.Form

    '폼이 Dispose를 재정의하여 구성요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Hand_Stamp_Expanded_Description))
        Me.crystal_REPORT = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.dtp_STD_DATE = New System.Windows.Forms.DateTimePicker()
        Me.dtp_RPT_TITLE01 = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'crystal_REPORT
        '
        Me.crystal_REPORT.ActiveViewIndex = -1
        Me.crystal_REPORT.AutoScroll = True
        Me.crystal_REPORT.Cursor = System.Windows.Forms.Cursors.Default
        Me.crystal_REPORT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crystal_REPORT.Location = New System.Drawing.Point(0, 0)
        Me.crystal_REPORT.Name = "crystal_REPORT"
        Me.crystal_REPORT.ShowCloseButton = False
        Me.crystal_REPORT.Size = New System.Drawing.Size(1008, 821)
        Me.crystal_REPORT.TabIndex = 52
        Me.crystal_REPORT.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'dtp_STD_DATE
        '
        Me.dtp_STD_DATE.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtp_STD_DATE.CalendarMonthBackground = System.Drawing.Color.LightBlue
        Me.dtp_STD_DATE.CalendarTitleBackColor = System.Drawing.Color.PaleGoldenrod
        Me.dtp_STD_DATE.CalendarTitleForeColor = System.Drawing.Color.DarkSlateGray
        Me.dtp_STD_DATE.CalendarTrailingForeColor = System.Drawing.Color.LightGray
        Me.dtp_STD_DATE.CustomFormat = "yyyy년 MM월"
        Me.dtp_STD_DATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtp_STD_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_STD_DATE.Location = New System.Drawing.Point(504, 237)
        Me.dtp_STD_DATE.Name = "dtp_STD_DATE"
        Me.dtp_STD_DATE.Size = New System.Drawing.Size(114, 29)
        Me.dtp_STD_DATE.TabIndex = 765
        Me.dtp_STD_DATE.Value = New Date(2023, 1, 31, 0, 0, 0, 0)
        '
        'dtp_RPT_TITLE01
        '
        Me.dtp_RPT_TITLE01.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtp_RPT_TITLE01.CalendarMonthBackground = System.Drawing.Color.LightBlue
        Me.dtp_RPT_TITLE01.CalendarTitleBackColor = System.Drawing.Color.PaleGoldenrod
        Me.dtp_RPT_TITLE01.CalendarTitleForeColor = System.Drawing.Color.DarkSlateGray
        Me.dtp_RPT_TITLE01.CalendarTrailingForeColor = System.Drawing.Color.LightGray
        Me.dtp_RPT_TITLE01.CustomFormat = "yyyy년 MM월"
        Me.dtp_RPT_TITLE01.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtp_RPT_TITLE01.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_RPT_TITLE01.Location = New System.Drawing.Point(302, 233)
        Me.dtp_RPT_TITLE01.Name = "dtp_RPT_TITLE01"
        Me.dtp_RPT_TITLE01.Size = New System.Drawing.Size(114, 29)
        Me.dtp_RPT_TITLE01.TabIndex = 769
        Me.dtp_RPT_TITLE01.Value = New Date(2023, 1, 31, 0, 0, 0, 0)
        Me.dtp_RPT_TITLE01.Visible = False
        '
        'Hand_Stamp_Expanded_Description
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 821)
        Me.Controls.Add(Me.dtp_RPT_TITLE01)
        Me.Controls.Add(Me.dtp_STD_DATE)
        Me.Controls.Add(Me.crystal_REPORT)
        Me.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Hand_Stamp_Expanded_Description"
        Me.Text = "부품재고 월별소요량 산출근거"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents crystal_REPORT As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Private WithEvents dtp_STD_DATE As DateTimePicker
    Private WithEvents dtp_RPT_TITLE01 As DateTimePicker
End Class
