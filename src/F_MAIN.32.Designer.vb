Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0421_SALES_VENDOR_BUSINESS_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_KNIT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_KNIT_YARN_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_KNIT_WEAVING_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_KNIT_QCRELEASE_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_DYE_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_DYE_BATCHING_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_DYE_PROD_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_PRINT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_PRINT_PROD_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_PRINT_READY_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_PROCESS_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_PROCESS_PROD_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_INSPECT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_INSPECT_CHECK_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_COMPLETE_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_COMPLETE_COMPLETION_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_VENDOR_BUSINESS_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_DYE_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_VENDOR_KNIT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_VENDOR_KNIT_YARN_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_VENDOR_KNIT_WEAVING_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0449_SALES_VENDOR_KNIT_QCRELEASE_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_VENDOR_KNIT_ALL_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_VENDOR_KNIT_YARN_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_VENDOR_KNIT_WEAVING_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0450_SALES_VENDOR_KNIT_QCRELEASE_NEED_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0298_SALES_VENDOR_KNIT_ALL_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0298_SALES_VENDOR_KNIT_YARN_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0298_SALES_VENDOR_KNIT_WEAVING_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0298_SALES_VENDOR_KNIT_QCRELEASE_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0300_SALES_VENDOR_KNIT_ALL_MANUFACTURE_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0300_SALES_VENDOR_KNIT_YARN_MANUFACTURE_DETAIL As System.Windows.Forms.ToolStripMenuItem

End Class
