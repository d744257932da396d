Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0146 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0323 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0323_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0331 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0334 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0334_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0336 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0336_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0337 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0337_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0339 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0339_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0301 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0301_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0309 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0309_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0312 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0312_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0314 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0314_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0315 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0315_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE03_RPTNO_0317 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0317_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0256 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0257 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0249 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0249_NEW As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents NODE3_RPTNO_0390 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0391 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0398 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0400 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0401 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0403 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0404 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0406 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents NODE3_RPTNO_0507 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents NODE3_RPTNO_0508 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents NODE3_RPTNO_0515 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents NODE3_RPTNO_0517 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents NODE3_RPTNO_0518 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0520 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents NODE3_RPTNO_0521 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0523 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0390_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_KNIT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0390_DYE As System.Windows.Forms.ToolStripMenuItem
End Class
