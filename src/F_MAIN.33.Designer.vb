Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0300_SALES_VENDOR_KNIT_WEAVING_MANUFACTURE_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0300_SALES_VENDOR_KNIT_QCRELEASE_MANUFACTURE_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0301_SALES_VENDOR_KNIT_ALL_OUTPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0301_SALES_VENDOR_KNIT_YARN_OUTPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0301_SALES_VENDOR_KNIT_WEAVING_OUTPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0301_SALES_VENDOR_KNIT_QCRELEASE_OUTPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0302_SALES_VENDOR_KNIT_ALL_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0302_SALES_VENDOR_KNIT_YARN_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0302_SALES_VENDOR_KNIT_WEAVING_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0302_SALES_VENDOR_KNIT_QCRELEASE_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0303 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0303_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_BUYER_KNIT_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_VENDOR_KNIT_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_OUTBOUND_KNIT_ALL_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_BUYER_KNIT_YARN_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_VENDOR_KNIT_YARN_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_OUTBOUND_KNIT_YARN_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_BUYER_KNIT_WEAVING_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_VENDOR_KNIT_WEAVING_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_OUTBOUND_KNIT_WEAVING_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_BUYER_KNIT_QCRELEASE_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_VENDOR_KNIT_QCRELEASE_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0303_SALES_OUTBOUND_KNIT_QCRELEASE_STOCK_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_VENDOR_KNIT_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_VENDOR_KNIT_YARN_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_VENDOR_KNIT_WEAVING_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_VENDOR_KNIT_QCRELEASE_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem

End Class
