Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0305_SALES_VENDOR_KNIT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0305_SALES_VENDOR_KNIT_YARN_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0305_SALES_VENDOR_KNIT_WEAVING_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0305_SALES_VENDOR_KNIT_QCRELEASE_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0306_SALES_VENDOR_KNIT_ALL_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0306_SALES_VENDOR_KNIT_YARN_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0306_SALES_VENDOR_KNIT_WEAVING_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0306_SALES_VENDOR_KNIT_QCRELEASE_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_VENDOR_KNIT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_VENDOR_KNIT_YARN_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_OUTBOUND_KNIT_YARN_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_VENDOR_KNIT_WEAVING_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_VENDOR_KNIT_QCRELEASE_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0430_BUYING_BUYER_KNIT_ALL_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0430_BUYING_VENDOR_KNIT_ALL_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0430_BUYING_OUTBOUND_KNIT_ALL_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0430_BUYING_OUTSOURCING_KNIT_ALL_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_DEPT_DYE_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_BUYER_DYE_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_VENDOR_DYE_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_OUTBOUND_DYE_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_OUTSOURCING_DYE_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_DEPT_PRINT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_BUYER_PRINT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_VENDOR_PRINT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_OUTBOUND_PRINT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_OUTSOURCING_PRINT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_DEPT_PROCESS_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_BUYER_PROCESS_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_VENDOR_PROCESS_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_OUTBOUND_PROCESS_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_OUTSOURCING_PROCESS_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_DEPT_INSPECT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_BUYER_INSPECT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_VENDOR_INSPECT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
End Class
