Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0418_SALES_BUYER_COMPLETE_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_COMPLETE_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_COMPLETE_COMPLETION_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_COMPLETE_COMPLETION_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_COMPLETE_COMPLETION_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0418_BUSINESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_BUSINESS_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_BUSINESS_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_VENDOR_BUSINESS_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0419 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0420 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0420_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_KNIT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_KNIT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_KNIT_YARN_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_KNIT_YARN_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_KNIT_WEAVING_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_KNIT_WEAVING_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_KNIT_QCRELEASE_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_KNIT_QCRELEASE_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0420_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_DYE_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_DYE_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_DYE_BATCHING_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_DYE_BATCHING_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_DYE_BATCHING_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_DYE_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_DYE_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_DYE_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0420_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_PRINT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_PRINT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_PRINT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_PRINT_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_PRINT_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_PRINT_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_PRINT_READY_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_PRINT_READY_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_PRINT_READY_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0420_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_PROCESS_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_PROCESS_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_PROCESS_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
End Class
