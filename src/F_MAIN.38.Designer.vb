Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0323_BUYING_VENDOR_BUSINESS_ALL_OUTPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0323_BUYING_OUTBOUND_BUSINESS_ALL_OUTPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0323_BUYING_OUTSOURCING_BUSINESS_ALL_OUTPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_DEPT_DYE_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_BUYER_DYE_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_VENDOR_DYE_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTBOUND_DYE_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTSOURCING_DYE_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_DEPT_PRINT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_BUYER_PRINT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_VENDOR_PRINT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTBOUND_PRINT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTSOURCING_PRINT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_DEPT_PROCESS_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_BUYER_PROCESS_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_VENDOR_PROCESS_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTBOUND_PROCESS_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTSOURCING_PROCESS_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_DEPT_INSPECT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_BUYER_INSPECT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_VENDOR_INSPECT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTBOUND_INSPECT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTSOURCING_INSPECT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_DEPT_COMPLETE_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_BUYER_COMPLETE_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_VENDOR_COMPLETE_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTBOUND_COMPLETE_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTSOURCING_COMPLETE_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_DEPT_BUSINESS_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_BUYER_BUSINESS_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_VENDOR_BUSINESS_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTBOUND_BUSINESS_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0324_BUYING_OUTSOURCING_BUSINESS_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0462_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0462_BUYING_DEPT_KNIT_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0462_BUYING_BUYER_KNIT_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0462_BUYING_VENDOR_KNIT_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0462_BUYING_OUTBOUND_KNIT_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0462_BUYING_OUTSOURCING_KNIT_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0462_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0462_BUYING_DEPT_DYE_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0462_BUYING_BUYER_DYE_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0462_BUYING_VENDOR_DYE_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem

End Class
