Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0306_SALES_OUTBOUND_KNIT_YARN_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0306_SALES_BUYER_KNIT_WEAVING_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0306_SALES_OUTBOUND_KNIT_WEAVING_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0306_SALES_BUYER_KNIT_QCRELEASE_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0306_SALES_OUTBOUND_KNIT_QCRELEASE_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0307 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0307_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_BUYER_KNIT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_OUTBOUND_KNIT_ALL_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_BUYER_KNIT_YARN_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_BUYER_KNIT_WEAVING_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_OUTBOUND_KNIT_WEAVING_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_BUYER_KNIT_QCRELEASE_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0307_SALES_OUTBOUND_KNIT_QCRELEASE_MIPAY_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0317 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0317_PURCHASEORD_MI_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0317_PURCHASEORD_MI_OUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0317_PURCHASEORD_MI_ITEM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0318 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0318_ORDERED_MI_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0318_ORDERED_MI_OUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0318_ORDERED_MI_ITEM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0320 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0320_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0320_BUYING_VENDOR_KNIT_ALL_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0320_BUYING_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0320_BUYING_OUTBOUND_KNIT_ALL_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0320_BUYING_OUTSOURCING_KNIT_ALL_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0320_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0320_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0320_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0320_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0320_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0320_BUSINESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0322 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0322_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0322_BUYING_VENDOR_KNIT_ALL_MANUFACTURE_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0322_BUYING_BUYER_KNIT_ALL_MANUFACTURE_DETAIL As System.Windows.Forms.ToolStripMenuItem
End Class
