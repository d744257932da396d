Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0325_BUYING_OUTBOUND_PRINT_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_OUTSOURCING_PRINT_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_DEPT_PROCESS_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_BUYER_PROCESS_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_VENDOR_PROCESS_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_OUTBOUND_PROCESS_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_OUTSOURCING_PROCESS_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_DEPT_INSPECT_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_BUYER_INSPECT_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_VENDOR_INSPECT_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_OUTBOUND_INSPECT_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_OUTSOURCING_INSPECT_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_DEPT_COMPLETE_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_BUYER_COMPLETE_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_VENDOR_COMPLETE_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_OUTBOUND_COMPLETE_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_OUTSOURCING_COMPLETE_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_DEPT_BUSINESS_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_BUYER_BUSINESS_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_VENDOR_BUSINESS_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_OUTBOUND_BUSINESS_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0325_BUYING_OUTSOURCING_BUSINESS_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_BUYER_KNIT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_VENDOR_KNIT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_OUTBOUND_KNIT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_OUTSOURCING_KNIT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_DEPT_DYE_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_BUYER_DYE_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_VENDOR_DYE_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_OUTBOUND_DYE_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_OUTSOURCING_DYE_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_DEPT_PRINT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_BUYER_PRINT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_VENDOR_PRINT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_OUTBOUND_PRINT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_OUTSOURCING_PRINT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_DEPT_PROCESS_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_BUYER_PROCESS_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_VENDOR_PROCESS_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_OUTBOUND_PROCESS_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_OUTSOURCING_PROCESS_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_DEPT_INSPECT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0327_BUYING_BUYER_INSPECT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
End Class
