Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0328_BUYING_BUYER_BUSINESS_ALL_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0328_BUYING_VENDOR_BUSINESS_ALL_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0328_BUYING_OUTBOUND_BUSINESS_ALL_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0328_BUYING_OUTSOURCING_BUSINESS_ALL_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_BUYER_KNIT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_VENDOR_KNIT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTBOUND_KNIT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTSOURCING_KNIT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_DEPT_DYE_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_BUYER_DYE_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_VENDOR_DYE_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTBOUND_DYE_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTSOURCING_DYE_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_DEPT_PRINT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_BUYER_PRINT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_VENDOR_PRINT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTBOUND_PRINT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTSOURCING_PRINT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_DEPT_PROCESS_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_BUYER_PROCESS_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_VENDOR_PROCESS_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTBOUND_PROCESS_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTSOURCING_PROCESS_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_DEPT_INSPECT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_BUYER_INSPECT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_VENDOR_INSPECT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTBOUND_INSPECT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTSOURCING_INSPECT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_DEPT_COMPLETE_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_BUYER_COMPLETE_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_VENDOR_COMPLETE_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTBOUND_COMPLETE_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTSOURCING_COMPLETE_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_DEPT_BUSINESS_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_VENDOR_BUSINESS_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTBOUND_BUSINESS_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0329_BUYING_OUTSOURCING_BUSINESS_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_BUYER_KNIT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_VENDOR_KNIT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTBOUND_KNIT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
End Class
