Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0460_BUYING_VENDOR_KNIT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_BUYER_KNIT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_OUTBOUND_KNIT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_BUYING_OUTSOURCING_KNIT_ALL_ORDER_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0460_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0460_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0460_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0460_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0460_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0460_ORDER_BUSINESS_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0461 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents NODE4_RPTNO_0330_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0330_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0330_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_SYNTHESIS_PROCESS_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0330_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0330_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0330_BUSINESS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents NODE4_RPTNO_0331_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0331_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0331_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0331_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0331_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0331_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0331_BUSINESS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0407_SALES_VENDOR_KNIT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_KNIT_YARN_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_KNIT_WEAVING_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_KNIT_QCRELEASE_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0407_SALES_VENDOR_DYE_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_DYE_BATCHING_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_DYE_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0407_SALES_VENDOR_PRINT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_PRINT_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_PRINT_READY_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0407_SALES_VENDOR_PROCESS_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_PROCESS_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_INSPECT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_INSPECT_CHECK_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_COMPLETE_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_COMPLETE_COMPLETION_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_VENDOR_BUSINESS_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0408_SALES_VENDOR_KNIT_ALL_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0408_SALES_VENDOR_KNIT_YARN_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem
End Class
