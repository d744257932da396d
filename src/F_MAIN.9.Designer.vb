Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(F_MAIN))
        Me.NODE3_RPTNO_0518.Size = New System.Drawing.Size(246, 22)
        Me.NODE3_RPTNO_0518.Text = "12.출고.출고 차이 현황"
        Me.NODE4_RPTNO_0518_KNIT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE5_RPTNO_0518_KNIT_SALESOUTBOUND, Me.NODE5_RPTNO_0518_KNIT_DEPT, Me.NODE5_RPTNO_0518_KNIT_VENDOR, Me.NODE5_RPTNO_0518_KNIT_BUYER})
        Me.NODE4_RPTNO_0518_KNIT.Name = "NODE4_RPTNO_0518_KNIT"
        Me.NODE4_RPTNO_0518_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.NODE4_RPTNO_0518_KNIT.Text = "편직부"
        '
        'NODE5_RPTNO_0518_KNIT_DEPT
        '
        Me.NODE5_RPTNO_0518_KNIT_DEPT.Enabled = False
        Me.NODE5_RPTNO_0518_KNIT_DEPT.Name = "NODE5_RPTNO_0518_KNIT_DEPT"
        Me.NODE5_RPTNO_0518_KNIT_DEPT.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0518_KNIT_DEPT.Text = "부서별(수량/금액)"
        '
        'NODE5_RPTNO_0518_KNIT_BUYER
        '
        Me.NODE5_RPTNO_0518_KNIT_BUYER.Name = "NODE5_RPTNO_0518_KNIT_BUYER"
        Me.NODE5_RPTNO_0518_KNIT_BUYER.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0518_KNIT_BUYER.Text = "바이어별(수량/금액)"
        '
        'NODE5_RPTNO_0518_KNIT_VENDOR
        '
        Me.NODE5_RPTNO_0518_KNIT_VENDOR.Name = "NODE5_RPTNO_0518_KNIT_VENDOR"
        Me.NODE5_RPTNO_0518_KNIT_VENDOR.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0518_KNIT_VENDOR.Text = "벤더별(수량/금액)"
        '
        'NODE5_RPTNO_0518_KNIT_SALESOUTBOUND
        '
        Me.NODE5_RPTNO_0518_KNIT_SALESOUTBOUND.Name = "NODE5_RPTNO_0518_KNIT_SALESOUTBOUND"
        Me.NODE5_RPTNO_0518_KNIT_SALESOUTBOUND.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0518_KNIT_SALESOUTBOUND.Text = "매출업체별(수량/금액)"
        '
        'NODE3_RPTNO_0520
        '
        Me.NODE3_RPTNO_0520.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE4_RPTNO_0520_KNIT})
        Me.NODE3_RPTNO_0520.Name = "NODE3_RPTNO_0520"
        Me.NODE3_RPTNO_0520.Size = New System.Drawing.Size(246, 22)
        Me.NODE3_RPTNO_0520.Text = "14.매출재고.매입재고 차이 현황"
        '
        'NODE4_RPTNO_0520_KNIT
        '
        Me.NODE4_RPTNO_0520_KNIT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE5_RPTNO_0520_KNIT_SALESOUTBOUND, Me.NODE5_RPTNO_0520_KNIT_DEPT, Me.NODE5_RPTNO_0520_KNIT_VENDOR, Me.NODE5_RPTNO_0520_KNIT_BUYER})
        Me.NODE4_RPTNO_0520_KNIT.Name = "NODE4_RPTNO_0520_KNIT"
        Me.NODE4_RPTNO_0520_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.NODE4_RPTNO_0520_KNIT.Text = "편직부"
        '
        'NODE5_RPTNO_0520_KNIT_DEPT
        '
        Me.NODE5_RPTNO_0520_KNIT_DEPT.Enabled = False
        Me.NODE5_RPTNO_0520_KNIT_DEPT.Name = "NODE5_RPTNO_0520_KNIT_DEPT"
        Me.NODE5_RPTNO_0520_KNIT_DEPT.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0520_KNIT_DEPT.Text = "부서별(수량/금액)"
        '
        'NODE5_RPTNO_0520_KNIT_BUYER
        '
        Me.NODE5_RPTNO_0520_KNIT_BUYER.Name = "NODE5_RPTNO_0520_KNIT_BUYER"
        Me.NODE5_RPTNO_0520_KNIT_BUYER.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0520_KNIT_BUYER.Text = "바이어별(수량/금액)"
        '
        'NODE5_RPTNO_0520_KNIT_VENDOR
        '
        Me.NODE5_RPTNO_0520_KNIT_VENDOR.Name = "NODE5_RPTNO_0520_KNIT_VENDOR"
        Me.NODE5_RPTNO_0520_KNIT_VENDOR.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0520_KNIT_VENDOR.Text = "벤더별(수량/금액)"
        '
        'NODE5_RPTNO_0520_KNIT_SALESOUTBOUND
        '
        Me.NODE5_RPTNO_0520_KNIT_SALESOUTBOUND.Name = "NODE5_RPTNO_0520_KNIT_SALESOUTBOUND"
        Me.NODE5_RPTNO_0520_KNIT_SALESOUTBOUND.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0520_KNIT_SALESOUTBOUND.Text = "매출업체별(수량/금액)"
        '
        'NODE3_RPTNO_0521
        '
        Me.NODE3_RPTNO_0521.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE4_RPTNO_0521_KNIT})
        Me.NODE3_RPTNO_0521.Name = "NODE3_RPTNO_0521"
        Me.NODE3_RPTNO_0521.Size = New System.Drawing.Size(246, 22)
        Me.NODE3_RPTNO_0521.Text = "15.입금청구.지급청구 차이 현황"
        '
        'NODE4_RPTNO_0521_KNIT
        '
        Me.NODE4_RPTNO_0521_KNIT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE5_RPTNO_0521_KNIT_SALESOUTBOUND, Me.NODE5_RPTNO_0521_KNIT_DEPT, Me.NODE5_RPTNO_0521_KNIT_VENDOR, Me.NODE5_RPTNO_0521_KNIT_BUYER})
        Me.NODE4_RPTNO_0521_KNIT.Name = "NODE4_RPTNO_0521_KNIT"
        Me.NODE4_RPTNO_0521_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.NODE4_RPTNO_0521_KNIT.Text = "편직부"
        '
        'NODE5_RPTNO_0521_KNIT_DEPT
        '
        Me.NODE5_RPTNO_0521_KNIT_DEPT.Enabled = False
        Me.NODE5_RPTNO_0521_KNIT_DEPT.Name = "NODE5_RPTNO_0521_KNIT_DEPT"
        Me.NODE5_RPTNO_0521_KNIT_DEPT.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0521_KNIT_DEPT.Text = "부서별(수량/금액)"
        '
        'NODE5_RPTNO_0521_KNIT_BUYER
        '
        Me.NODE5_RPTNO_0521_KNIT_BUYER.Name = "NODE5_RPTNO_0521_KNIT_BUYER"
        Me.NODE5_RPTNO_0521_KNIT_BUYER.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0521_KNIT_BUYER.Text = "바이어별(수량/금액)"
        '
        'NODE5_RPTNO_0521_KNIT_VENDOR
        '
        Me.NODE5_RPTNO_0521_KNIT_VENDOR.Name = "NODE5_RPTNO_0521_KNIT_VENDOR"
        Me.NODE5_RPTNO_0521_KNIT_VENDOR.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0521_KNIT_VENDOR.Text = "벤더별(수량/금액)"
        '
        'NODE5_RPTNO_0521_KNIT_SALESOUTBOUND
        '
        Me.NODE5_RPTNO_0521_KNIT_SALESOUTBOUND.Name = "NODE5_RPTNO_0521_KNIT_SALESOUTBOUND"
        Me.NODE5_RPTNO_0521_KNIT_SALESOUTBOUND.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0521_KNIT_SALESOUTBOUND.Text = "매출업체별(수량/금액)"
        '
        'NODE3_RPTNO_0523
        '
        Me.NODE3_RPTNO_0523.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE4_RPTNO_0523_KNIT})
        Me.NODE3_RPTNO_0523.Name = "NODE3_RPTNO_0523"
        Me.NODE3_RPTNO_0523.Size = New System.Drawing.Size(246, 22)
        Me.NODE3_RPTNO_0523.Text = "17.입금결제.지급결제 차이 현황"
        '
        'NODE4_RPTNO_0523_KNIT
        '
        Me.NODE4_RPTNO_0523_KNIT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NODE5_RPTNO_0523_KNIT_SALESOUTBOUND, Me.NODE5_RPTNO_0523_KNIT_DEPT, Me.NODE5_RPTNO_0523_KNIT_VENDOR, Me.NODE5_RPTNO_0523_KNIT_BUYER})
        Me.NODE4_RPTNO_0523_KNIT.Name = "NODE4_RPTNO_0523_KNIT"
        Me.NODE4_RPTNO_0523_KNIT.Size = New System.Drawing.Size(180, 22)
        Me.NODE4_RPTNO_0523_KNIT.Text = "편직부"
        '
        'NODE5_RPTNO_0523_KNIT_DEPT
        '
        Me.NODE5_RPTNO_0523_KNIT_DEPT.Enabled = False
        Me.NODE5_RPTNO_0523_KNIT_DEPT.Name = "NODE5_RPTNO_0523_KNIT_DEPT"
        Me.NODE5_RPTNO_0523_KNIT_DEPT.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0523_KNIT_DEPT.Text = "부서별(수량/금액)"
        '
        'NODE5_RPTNO_0523_KNIT_BUYER
        '
        Me.NODE5_RPTNO_0523_KNIT_BUYER.Name = "NODE5_RPTNO_0523_KNIT_BUYER"
        Me.NODE5_RPTNO_0523_KNIT_BUYER.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0523_KNIT_BUYER.Text = "바이어별(수량/금액)"
        '
        'NODE5_RPTNO_0523_KNIT_VENDOR
        '
        Me.NODE5_RPTNO_0523_KNIT_VENDOR.Name = "NODE5_RPTNO_0523_KNIT_VENDOR"
        Me.NODE5_RPTNO_0523_KNIT_VENDOR.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0523_KNIT_VENDOR.Text = "벤더별(수량/금액)"
        '
        'NODE5_RPTNO_0523_KNIT_SALESOUTBOUND
        '
        Me.NODE5_RPTNO_0523_KNIT_SALESOUTBOUND.Name = "NODE5_RPTNO_0523_KNIT_SALESOUTBOUND"
        Me.NODE5_RPTNO_0523_KNIT_SALESOUTBOUND.Size = New System.Drawing.Size(195, 22)
        Me.NODE5_RPTNO_0523_KNIT_SALESOUTBOUND.Text = "매출업체별(수량/금액)"
        '
        'NODE2_RPT25
        '
        Me.NODE2_RPT25.Name = "NODE2_RPT25"
        Me.NODE2_RPT25.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT25.Text = "27. 매출현황관리②"
        '
        'NODE2_RPT26
        '
        Me.NODE2_RPT26.Name = "NODE2_RPT26"
        Me.NODE2_RPT26.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT26.Text = "28. 매입현황관리②"
        '
        'NODE2_RPT27
        '
        Me.NODE2_RPT27.Name = "NODE2_RPT27"
        Me.NODE2_RPT27.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT27.Text = "29. 매출.매입차이 현황관리②"
        '
        'NODE2_RPT28
        '
        Me.NODE2_RPT28.Name = "NODE2_RPT28"
        Me.NODE2_RPT28.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT28.Text = "30. 매출현황관리①.②"
        '
        'NODE2_RPT29
        '
        Me.NODE2_RPT29.Name = "NODE2_RPT29"
        Me.NODE2_RPT29.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT29.Text = "31. 매입현황관리①.②"
        '
        'NODE2_RPT30
        '
        Me.NODE2_RPT30.Name = "NODE2_RPT30"
        Me.NODE2_RPT30.Size = New System.Drawing.Size(249, 22)
        Me.NODE2_RPT30.Text = "32. 매출.매입차이 현황관리①.②"
        '
        'NODE1_MANAGE
        '
        Me.NODE1_MANAGE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PROFIT_LOSS_MANAGE, Me.REALSTOCK_MAGAM, Me.COMPUTER_MAGAM, Me.M_PO_MANAGEMENT, Me.COMPETENCE_MANAGE, Me.PGLIST_MANAGE})
        Me.NODE1_MANAGE.Name = "NODE1_MANAGE"
        Me.NODE1_MANAGE.Size = New System.Drawing.Size(67, 20)
        Me.NODE1_MANAGE.Text = "관리메뉴"
        '
        'PROFIT_LOSS_MANAGE
        '
        Me.PROFIT_LOSS_MANAGE.Name = "PROFIT_LOSS_MANAGE"
        Me.PROFIT_LOSS_MANAGE.Size = New System.Drawing.Size(199, 22)
        Me.PROFIT_LOSS_MANAGE.Text = "손익 관리"
        '
        'REALSTOCK_MAGAM
        '
        Me.REALSTOCK_MAGAM.Name = "REALSTOCK_MAGAM"
        Me.REALSTOCK_MAGAM.Size = New System.Drawing.Size(199, 22)
        Me.REALSTOCK_MAGAM.Text = "실물재고마감"
        '
        'COMPUTER_MAGAM
        '
        Me.COMPUTER_MAGAM.Name = "COMPUTER_MAGAM"
        Me.COMPUTER_MAGAM.Size = New System.Drawing.Size(199, 22)
        Me.COMPUTER_MAGAM.Text = "전산재고수정전/후마감"
        '
        'M_PO_MANAGEMENT
        '
        Me.M_PO_MANAGEMENT.Name = "M_PO_MANAGEMENT"
        Me.M_PO_MANAGEMENT.Size = New System.Drawing.Size(199, 22)
        Me.M_PO_MANAGEMENT.Text = "작지접수 관리"
        '
        'COMPETENCE_MANAGE
        '
        Me.COMPETENCE_MANAGE.Name = "COMPETENCE_MANAGE"
        Me.COMPETENCE_MANAGE.Size = New System.Drawing.Size(199, 22)
        Me.COMPETENCE_MANAGE.Text = "권한관리(CALVENEX)"
        '
        'PGLIST_MANAGE
        '
        Me.PGLIST_MANAGE.Name = "PGLIST_MANAGE"
        Me.PGLIST_MANAGE.Size = New System.Drawing.Size(199, 22)
        Me.PGLIST_MANAGE.Text = "메뉴관리(CALVENEX)"
        '
        'RPTNO_0317_PURCHASEORD_MI_DEPT
        '
        Me.RPTNO_0317_PURCHASEORD_MI_DEPT.Name = "RPTNO_0317_PURCHASEORD_MI_DEPT"
        Me.RPTNO_0317_PURCHASEORD_MI_DEPT.Size = New System.Drawing.Size(32, 19)
        '
        'RPTNO_0317_PURCHASEORD_MI_OUTBOUND
        '
        Me.RPTNO_0317_PURCHASEORD_MI_OUTBOUND.Name = "RPTNO_0317_PURCHASEORD_MI_OUTBOUND"
        Me.RPTNO_0317_PURCHASEORD_MI_OUTBOUND.Size = New System.Drawing.Size(32, 19)
        '
        'RPTNO_0317_PURCHASEORD_MI_ITEM
        '
        Me.RPTNO_0317_PURCHASEORD_MI_ITEM.Name = "RPTNO_0317_PURCHASEORD_MI_ITEM"
        Me.RPTNO_0317_PURCHASEORD_MI_ITEM.Size = New System.Drawing.Size(32, 19)
        '
        'RPTNO_0318_ORDERED_MI_DEPT
        '
        Me.RPTNO_0318_ORDERED_MI_DEPT.Name = "RPTNO_0318_ORDERED_MI_DEPT"
        Me.RPTNO_0318_ORDERED_MI_DEPT.Size = New System.Drawing.Size(32, 19)
        '
        'RPTNO_0318_ORDERED_MI_OUTBOUND
        '
        Me.RPTNO_0318_ORDERED_MI_OUTBOUND.Name = "RPTNO_0318_ORDERED_MI_OUTBOUND"
        Me.RPTNO_0318_ORDERED_MI_OUTBOUND.Size = New System.Drawing.Size(32, 19)
        '
        'RPTNO_0318_ORDERED_MI_ITEM
        '
        Me.RPTNO_0318_ORDERED_MI_ITEM.Name = "RPTNO_0318_ORDERED_MI_ITEM"
        Me.RPTNO_0318_ORDERED_MI_ITEM.Size = New System.Drawing.Size(32, 19)
        '
        'RPTNO_0268
        '
        Me.RPTNO_0268.Name = "RPTNO_0268"
        Me.RPTNO_0268.Size = New System.Drawing.Size(248, 22)
        Me.RPTNO_0268.Text = "13. 생산관리(268)"
        '
        'F_MAIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(966, 475)
        Me.Controls.Add(Me.mnuMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "F_MAIN"
        Me.Text = "                                                                                                                                                               "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
