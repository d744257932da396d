Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0418_SALES_VENDOR_PRINT_READY_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_PROCESS_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_PROCESS_PROD_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_INSPECT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_INSPECT_CHECK_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_COMPLETE_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_COMPLETE_COMPLETION_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_BUSINESS_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_KNIT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_KNIT_YARN_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_KNIT_WEAVING_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_KNIT_QCRELEASE_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_DYE_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_DYE_BATCHING_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_DYE_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_PRINT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_PRINT_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_PRINT_READY_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_PROCESS_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_PROCESS_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_INSPECT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_INSPECT_CHECK_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_COMPLETE_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_COMPLETE_COMPLETION_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_VENDOR_BUSINESS_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_KNIT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_KNIT_YARN_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_KNIT_WEAVING_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_KNIT_QCRELEASE_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_DYE_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_DYE_BATCHING_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_DYE_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_PRINT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_PRINT_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_PRINT_READY_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_PROCESS_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_PROCESS_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_INSPECT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_INSPECT_CHECK_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_COMPLETE_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_VENDOR_COMPLETE_COMPLETION_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
End Class
