Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0031_PRCCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0032 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0032_PRCCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0033 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0033_POTCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0033_PRCCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0034 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0034_PRCCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0035 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0035_PRCCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0036 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0036_PRCCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0037 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0037_PRCCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0038 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0038_PRCCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0039 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0040 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0041 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0042 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0043 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0044 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0045 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0116 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0116_OUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0116_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0117 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0117_OUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0117_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0118 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0122 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0136 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0137 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0138 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0139 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0140 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0141 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0142 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0143 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0144 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0145 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0249 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0298 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0298_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0298_SALES_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0298_SALES_OUTBOUND_KNIT_ALL_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0298_SALES_BUYER_KNIT_YARN_STORAGEINPUT_DETAIL As System.Windows.Forms.ToolStripMenuItem

End Class
