Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0331_BUYING_BUYER_PRINT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_VENDOR_PRINT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTBOUND_PRINT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTSOURCING_PRINT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_DEPT_PROCESS_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_BUYER_PROCESS_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_VENDOR_PROCESS_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTBOUND_PROCESS_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTSOURCING_PROCESS_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_DEPT_INSPECT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_BUYER_INSPECT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_VENDOR_INSPECT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTBOUND_INSPECT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTSOURCING_INSPECT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_DEPT_COMPLETE_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_BUYER_COMPLETE_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_VENDOR_COMPLETE_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTBOUND_COMPLETE_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTSOURCING_COMPLETE_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_DEPT_BUSINESS_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_BUYER_BUSINESS_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_VENDOR_BUSINESS_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTBOUND_BUSINESS_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTSOURCING_BUSINESS_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_BUYER_BUSINESS_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0458_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_BUYER_KNIT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_VENDOR_KNIT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_OUTBOUND_KNIT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_BUYER_KNIT_YARN_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_VENDOR_KNIT_YARN_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_OUTBOUND_KNIT_YARN_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_BUYER_KNIT_WEAVING_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_VENDOR_KNIT_WEAVING_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_OUTBOUND_KNIT_WEAVING_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_BUYER_KNIT_QCRELEASE_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0458_SALES_VENDOR_KNIT_QCRELEASE_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
End Class
