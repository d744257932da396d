Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0417_SALES_DEPT_DYE_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_BUYER_DYE_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_DYE_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_OUTBOUND_DYE_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_DEPT_PRINT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_BUYER_PRINT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_PRINT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_OUTBOUND_PRINT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_DEPT_PRINT_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_BUYER_PRINT_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_PRINT_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_OUTBOUND_PRINT_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_DEPT_PRINT_READY_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_BUYER_PRINT_READY_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_PRINT_READY_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_OUTBOUND_PRINT_READY_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_DEPT_PROCESS_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_BUYER_PROCESS_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_PROCESS_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_OUTBOUND_PROCESS_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_DEPT_PROCESS_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_BUYER_PROCESS_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_PROCESS_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_OUTBOUND_PROCESS_PROD_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_DEPT_INSPECT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_BUYER_INSPECT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_INSPECT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_OUTBOUND_INSPECT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_DEPT_INSPECT_CHECK_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_BUYER_INSPECT_CHECK_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_INSPECT_CHECK_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_COMPLETE_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_COMPLETE_COMPLETION_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_VENDOR_BUSINESS_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_KNIT_ALL_OUTPUT_STATUS As ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_KNIT_YARN_OUTPUT_STATUS As ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_KNIT_WEAVING_OUTPUT_STATUS As ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_KNIT_QCRELEASE_OUTPUT_STATUS As ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_DYE_ALL_OUTPUT_STATUS As ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_DYE_BATCHING_OUTPUT_STATUS As ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_DYE_PROD_OUTPUT_STATUS As ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_PRINT_ALL_OUTPUT_STATUS As ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_PRINT_PROD_OUTPUT_STATUS As ToolStripMenuItem
End Class
