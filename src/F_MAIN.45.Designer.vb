Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0426_SALES_BUYER_KNIT_ALL_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_VENDOR_KNIT_ALL_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_OUTBOUND_KNIT_ALL_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_BUYER_KNIT_YARN_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_VENDOR_KNIT_YARN_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_OUTBOUND_KNIT_YARN_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_BUYER_KNIT_WEAVING_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_VENDOR_KNIT_WEAVING_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_OUTBOUND_KNIT_WEAVING_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_BUYER_KNIT_QCRELEASE_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_VENDOR_KNIT_QCRELEASE_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_OUTBOUND_KNIT_QCRELEASE_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents M_PO_MANAGEMENT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0001 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0002 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0003 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0001_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0001_KNIT_GCODE_SALES As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0001_KNIT_POTCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0001_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0001_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0002_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0002_KNIT_GCODE_SALES As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0002_KNIT_POTCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0002_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0002_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0003_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0003_KNIT_GCODE_SALES As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0003_KNIT_POTCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0003_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0003_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0126 As System.Windows.Forms.ToolStripMenuItem

End Class
