Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents NODE4_RPTNO_0327_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0327_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0327_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0327_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0327_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0327_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0327_BUSINESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0328 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0328_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0328_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0328_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0328_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0328_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0328_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0328_BUSINESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0329 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0329_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0329_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0329_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0329_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0329_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0329_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0329_BUSINESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0407 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0407_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_KNIT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_KNIT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_KNIT_YARN_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_KNIT_YARN_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_KNIT_WEAVING_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_KNIT_WEAVING_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_KNIT_QCRELEASE_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_KNIT_QCRELEASE_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0407_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_DYE_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_DYE_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_DYE_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_DYE_BATCHING_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_DYE_BATCHING_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_DYE_BATCHING_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_DYE_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_DYE_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_DYE_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0407_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_PRINT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_BUYER_PRINT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_OUTBOUND_PRINT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0407_SALES_DEPT_PRINT_PROD_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem

End Class
