Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0440_BUYING_OUTSOURCING_KNIT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0440_BUYING_OUTBOUND_KNIT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0441 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0442 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0442_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0442_BUYING_VENDOR_KNIT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0442_BUYING_BUYER_KNIT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0442_BUYING_OUTSOURCING_KNIT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0442_BUYING_OUTBOUND_KNIT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0443 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0443_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0443_BUYING_VENDOR_KNIT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0443_BUYING_BUYER_KNIT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0443_BUYING_OUTBOUND_KNIT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0443_BUYING_OUTSOURCING_KNIT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0444 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0445 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0445_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0445_BUYING_VENDOR_KNIT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0445_BUYING_BUYER_KNIT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0445_BUYING_OUTBOUND_KNIT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0445_BUYING_OUTSOURCING_KNIT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0446 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0447 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0447_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0447_BUYING_VENDOR_KNIT_ALL_SYNTHESIS_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0447_BUYING_BUYER_KNIT_ALL_SYNTHESIS_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0447_BUYING_OUTBOUND_KNIT_ALL_SYNTHESIS_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0447_BUYING_OUTSOURCING_KNIT_ALL_SYNTHESIS_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0448 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0448_Q_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0448_BUYING_VENDOR_KNIT_ALL_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0448_BUYING_BUYER_KNIT_ALL_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0448_BUYING_OUTBOUND_KNIT_ALL_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
End Class
