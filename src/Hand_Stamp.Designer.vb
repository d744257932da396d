Partial Class HAND_STAMP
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HAND_STAMP))
        Me.CrystalReportViewer2 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.crystal_REPORT = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.dtp_STD_DATE = New System.Windows.Forms.DateTimePicker()
        Me.dtp_RPT_TITLE01 = New System.Windows.Forms.DateTimePicker()
        Me.rdo_전체 = New System.Windows.Forms.RadioButton()
        Me.rdo_정비부자재 = New System.Windows.Forms.RadioButton()
        Me.rdo_계기교정 = New System.Windows.Forms.RadioButton()
        Me.rdo_구매지급 = New System.Windows.Forms.RadioButton()
        Me.cbo_WORKER = New System.Windows.Forms.ComboBox()
        Me.dtp_RPT_TITLE03 = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'CrystalReportViewer2
        '
        Me.CrystalReportViewer2.ActiveViewIndex = -1
        Me.CrystalReportViewer2.AutoScroll = True
        Me.CrystalReportViewer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer2.Location = New System.Drawing.Point(0, 0)
        Me.CrystalReportViewer2.Name = "CrystalReportViewer2"
        Me.CrystalReportViewer2.Size = New System.Drawing.Size(984, 821)
        Me.CrystalReportViewer2.TabIndex = 29
        Me.CrystalReportViewer2.ToolPanelWidth = 700
        Me.CrystalReportViewer2.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'crystal_REPORT
        '
        Me.crystal_REPORT.ActiveViewIndex = -1
        Me.crystal_REPORT.AutoScroll = True
        Me.crystal_REPORT.Cursor = System.Windows.Forms.Cursors.Default
        Me.crystal_REPORT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crystal_REPORT.Location = New System.Drawing.Point(0, 0)
        Me.crystal_REPORT.Name = "crystal_REPORT"
        Me.crystal_REPORT.Size = New System.Drawing.Size(984, 821)
        Me.crystal_REPORT.TabIndex = 49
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
        Me.dtp_STD_DATE.Location = New System.Drawing.Point(638, 568)
        Me.dtp_STD_DATE.Name = "dtp_STD_DATE"
        Me.dtp_STD_DATE.Size = New System.Drawing.Size(114, 29)
        Me.dtp_STD_DATE.TabIndex = 763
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
        Me.dtp_RPT_TITLE01.Location = New System.Drawing.Point(436, 564)
        Me.dtp_RPT_TITLE01.Name = "dtp_RPT_TITLE01"
        Me.dtp_RPT_TITLE01.Size = New System.Drawing.Size(114, 29)
        Me.dtp_RPT_TITLE01.TabIndex = 765
        Me.dtp_RPT_TITLE01.Value = New Date(2023, 1, 31, 0, 0, 0, 0)
        Me.dtp_RPT_TITLE01.Visible = False
        '
        'rdo_전체
        '
        Me.rdo_전체.AutoSize = True
        Me.rdo_전체.Checked = True
        Me.rdo_전체.Location = New System.Drawing.Point(210, 577)
        Me.rdo_전체.Name = "rdo_전체"
        Me.rdo_전체.Size = New System.Drawing.Size(53, 16)
        Me.rdo_전체.TabIndex = 769
        Me.rdo_전체.TabStop = True
        Me.rdo_전체.Text = "전체"
        Me.rdo_전체.UseVisualStyleBackColor = True
        '
        'rdo_정비부자재
        '
        Me.rdo_정비부자재.AutoSize = True
        Me.rdo_정비부자재.Location = New System.Drawing.Point(185, 594)
        Me.rdo_정비부자재.Name = "rdo_정비부자재"
        Me.rdo_정비부자재.Size = New System.Drawing.Size(78, 16)
        Me.rdo_정비부자재.TabIndex = 770
        Me.rdo_정비부자재.Text = "정비부자재"
        Me.rdo_정비부자재.UseVisualStyleBackColor = True
        Me.rdo_정비부자재.Visible = False
        '
        'rdo_계기교정
        '
        Me.rdo_계기교정.AutoSize = True
        Me.rdo_계기교정.Location = New System.Drawing.Point(269, 577)
        Me.rdo_계기교정.Name = "rdo_계기교정"
        Me.rdo_계기교정.Size = New System.Drawing.Size(78, 16)
        Me.rdo_계기교정.TabIndex = 771
        Me.rdo_계기교정.Text = "계기교정"
        Me.rdo_계기교정.UseVisualStyleBackColor = True
        Me.rdo_계기교정.Visible = False
        '
        'rdo_구매지급
        '
        Me.rdo_구매지급.AutoSize = True
        Me.rdo_구매지급.Location = New System.Drawing.Point(269, 594)
        Me.rdo_구매지급.Name = "rdo_구매지급"
        Me.rdo_구매지급.Size = New System.Drawing.Size(78, 16)
        Me.rdo_구매지급.TabIndex = 772
        Me.rdo_구매지급.Text = "구매지급"
        Me.rdo_구매지급.UseVisualStyleBackColor = True
        Me.rdo_구매지급.Visible = False
        '
        'cbo_WORKER
        '
        Me.cbo_WORKER.Font = New System.Drawing.Font("굴림", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cbo_WORKER.FormattingEnabled = True
        Me.cbo_WORKER.Items.AddRange(New Object() {"작업자1", "작업자2", "작업자3", "작업자4", "작업자5"})
        Me.cbo_WORKER.Location = New System.Drawing.Point(597, 557)
        Me.cbo_WORKER.Name = "cbo_WORKER"
        Me.cbo_WORKER.Size = New System.Drawing.Size(202, 45)
        Me.cbo_WORKER.TabIndex = 773
        Me.cbo_WORKER.Visible = False
        '
        'dtp_RPT_TITLE03
        '
        Me.dtp_RPT_TITLE03.Cursor = System.Windows.Forms.Cursors.Default
        Me.dtp_RPT_TITLE03.CustomFormat = "yyyy년"
        Me.dtp_RPT_TITLE03.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_RPT_TITLE03.Location = New System.Drawing.Point(761, 555)
        Me.dtp_RPT_TITLE03.Name = "dtp_RPT_TITLE03"
        Me.dtp_RPT_TITLE03.ShowUpDown = True
        Me.dtp_RPT_TITLE03.Size = New System.Drawing.Size(114, 21)
        Me.dtp_RPT_TITLE03.TabIndex = 781
        Me.dtp_RPT_TITLE03.Value = New Date(2023, 5, 3, 10, 15, 55, 0)
        Me.dtp_RPT_TITLE03.Visible = False
        '
        'HAND_STAMP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 821)
        Me.Controls.Add(Me.dtp_RPT_TITLE03)
        Me.Controls.Add(Me.cbo_WORKER)
        Me.Controls.Add(Me.rdo_구매지급)
        Me.Controls.Add(Me.rdo_계기교정)
        Me.Controls.Add(Me.rdo_정비부자재)
        Me.Controls.Add(Me.rdo_전체)
        Me.Controls.Add(Me.dtp_RPT_TITLE01)
        Me.Controls.Add(Me.dtp_STD_DATE)
        Me.Controls.Add(Me.crystal_REPORT)
        Me.Controls.Add(Me.CrystalReportViewer2)
        Me.Font = New System.Drawing.Font("굴림", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HAND_STAMP"
        Me.Text = "부품재고 자동화"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents CrystalReportViewer2 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Private WithEvents crystal_REPORT As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Private WithEvents dtp_STD_DATE As DateTimePicker
    Private WithEvents dtp_RPT_TITLE01 As DateTimePicker
    Friend WithEvents rdo_전체 As RadioButton
    Friend WithEvents rdo_정비부자재 As RadioButton
    Friend WithEvents rdo_계기교정 As RadioButton
    Friend WithEvents rdo_구매지급 As RadioButton
    Friend WithEvents cbo_WORKER As ComboBox
    Friend WithEvents dtp_RPT_TITLE03 As DateTimePicker
End Class
