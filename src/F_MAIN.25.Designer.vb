Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents NODE3_RPTNO_0462 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0436 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BTN_LOGOUT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0409 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0410 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0411 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0412 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0413 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0414 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0449 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0449_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_BUYER_KNIT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_OUTBOUND_KNIT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_BUYER_KNIT_YARN_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_OUTBOUND_KNIT_YARN_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_BUYER_KNIT_WEAVING_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_OUTBOUND_KNIT_WEAVING_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_BUYER_KNIT_QCRELEASE_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_OUTBOUND_KNIT_QCRELEASE_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0450 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0450_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_BUYER_KNIT_ALL_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_OUTBOUND_KNIT_ALL_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_BUYER_KNIT_YARN_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_OUTBOUND_KNIT_YARN_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_BUYER_KNIT_WEAVING_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_OUTBOUND_KNIT_WEAVING_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_BUYER_KNIT_QCRELEASE_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_OUTBOUND_KNIT_QCRELEASE_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0451 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0452 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0453 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0454 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0455 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0456 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0457 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0458 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0459 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0460 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0460_KNIT As System.Windows.Forms.ToolStripMenuItem
End Class
