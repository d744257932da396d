Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0423_SALES_OUTBOUND_BUSINESS_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0424 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0424_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0424_KNIT_BUYER_KNIT_AMT_PAYMENT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0424_KNIT_OUTBOUND_KNIT_AMT_PAYMENT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0424_KNIT_BUYER_YARN_AMT_PAYMENT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0424_KNIT_OUTBOUND_YARN_AMT_PAYMENT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0424_KNIT_BUYER_WEAVING_AMT_PAYMENT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0424_KNIT_OUTBOUND_WEAVING_AMT_PAYMENT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0424_KNIT_BUYER_QC_RELEASE_AMT_PAYMENT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0424_KNIT_OUTBOUND_QC_RELEASE_AMT_PAYMENT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0425 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0426 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0429 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0429_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0429_BUYING_VENDOR_KNIT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0429_BUYING_BUYER_KNIT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0429_BUYING_OUTBOUND_KNIT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0429_BUYING_OUTSOURCING_KNIT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0430 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0430_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0434 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0435 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0437 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0437_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0437_BUYING_VENDOR_KNIT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0437_BUYING_BUYER_KNIT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0437_BUYING_OUTBOUND_KNIT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0437_BUYING_OUTSOURCING_KNIT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0438 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0439 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0439_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0439_BUYING_VENDOR_KNIT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0439_BUYING_BUYER_KNIT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0439_BUYING_OUTBOUND_KNIT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0439_BUYING_OUTSOURCING_KNIT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0440 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0440_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0440_BUYING_VENDOR_KNIT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0440_BUYING_BUYER_KNIT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
End Class
