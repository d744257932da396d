Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0407_SALES_BUYER_PRINT_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_PRINT_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_PRINT_READY_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_PRINT_READY_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_PRINT_READY_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0407_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_PROCESS_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_PROCESS_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_PROCESS_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_PROCESS_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_PROCESS_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_PROCESS_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0407_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_INSPECT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_INSPECT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_INSPECT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_INSPECT_CHECK_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_INSPECT_CHECK_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_INSPECT_CHECK_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0407_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_COMPLETE_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_COMPLETE_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_COMPLETE_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_COMPLETE_COMPLETION_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_COMPLETE_COMPLETION_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_COMPLETE_COMPLETION_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0407_BUSINESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_BUSINESS_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_BUSINESS_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_BUSINESS_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0408 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0408_KNIT As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0408_SALES_BUYER_KNIT_ALL_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0408_SALES_OUTBOUND_KNIT_ALL_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0408_SALES_BUYER_KNIT_YARN_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0408_SALES_OUTBOUND_KNIT_YARN_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0408_SALES_BUYER_KNIT_WEAVING_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0408_SALES_OUTBOUND_KNIT_WEAVING_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0408_SALES_BUYER_KNIT_QCRELEASE_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0408_SALES_OUTBOUND_KNIT_QCRELEASE_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0408_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0408_SALES_DEPT_DYE_ALL_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0408_SALES_BUYER_DYE_ALL_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem

End Class
