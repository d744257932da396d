Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_KNIT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_KNIT_YARN_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_KNIT_YARN_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_KNIT_WEAVING_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_KNIT_WEAVING_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_KNIT_QCRELEASE_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_KNIT_QCRELEASE_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0418_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_DYE_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_DYE_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_DYE_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_DYE_BATCHING_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_DYE_BATCHING_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_DYE_BATCHING_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_DYE_PROD_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_DYE_PROD_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_DYE_PROD_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0418_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_PRINT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_PRINT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_PRINT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_PRINT_PROD_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_PRINT_PROD_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_PRINT_PROD_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_PRINT_READY_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_PRINT_READY_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_PRINT_READY_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0418_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_PROCESS_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_PROCESS_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_PROCESS_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_PROCESS_PROD_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_PROCESS_PROD_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_PROCESS_PROD_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0418_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_INSPECT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_INSPECT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_INSPECT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_INSPECT_CHECK_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_BUYER_INSPECT_CHECK_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_OUTBOUND_INSPECT_CHECK_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0418_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_COMPLETE_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
End Class
