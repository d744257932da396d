Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0420_SALES_DEPT_PROCESS_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_PROCESS_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_PROCESS_PROD_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0420_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_INSPECT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_INSPECT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_INSPECT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_INSPECT_CHECK_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_INSPECT_CHECK_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_INSPECT_CHECK_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0420_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_COMPLETE_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_COMPLETE_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_COMPLETE_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_COMPLETE_COMPLETION_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_COMPLETE_COMPLETION_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_COMPLETE_COMPLETION_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0420_BUSINESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_BUSINESS_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_BUYER_BUSINESS_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_OUTBOUND_BUSINESS_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0421 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0421_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_KNIT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_KNIT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_KNIT_YARN_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_KNIT_YARN_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_KNIT_WEAVING_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_KNIT_WEAVING_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_KNIT_QCRELEASE_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_KNIT_QCRELEASE_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0421_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_DYE_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_DYE_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_DYE_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_DYE_BATCHING_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_DYE_BATCHING_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_DYE_BATCHING_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_DYE_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_DYE_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_DYE_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0421_PRINT As System.Windows.Forms.ToolStripMenuItem

End Class
