Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0421_SALES_DEPT_PRINT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_PRINT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_PRINT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_PRINT_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_PRINT_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_PRINT_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_PRINT_READY_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_PRINT_READY_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_PRINT_READY_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0421_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_PROCESS_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_PROCESS_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_PROCESS_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_PROCESS_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_PROCESS_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_PROCESS_PROD_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0421_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_INSPECT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_INSPECT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_INSPECT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_INSPECT_CHECK_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_INSPECT_CHECK_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_INSPECT_CHECK_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0421_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_COMPLETE_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_COMPLETE_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_COMPLETE_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_COMPLETE_COMPLETION_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_COMPLETE_COMPLETION_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_COMPLETE_COMPLETION_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0421_BUSINESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_BUSINESS_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_BUYER_BUSINESS_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_OUTBOUND_BUSINESS_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0422 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0423 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0423_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_BUYER_KNIT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_OUTBOUND_KNIT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_BUYER_KNIT_YARN_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_OUTBOUND_KNIT_YARN_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_BUYER_KNIT_WEAVING_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_OUTBOUND_KNIT_WEAVING_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
End Class
