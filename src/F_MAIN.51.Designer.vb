Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents NODE5_RPTNO_0406_BUSINESS_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0406_BUSINESS_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0507_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0507_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0507_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0507_KNIT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0508_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0508_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0508_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0508_KNIT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0515_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0515_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0515_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0515_KNIT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0517_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0517_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0517_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0517_KNIT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0518_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0518_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0518_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0518_KNIT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0520_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0520_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0520_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0520_KNIT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0521_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0521_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0521_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0521_KNIT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0523_KNIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0523_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0523_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0523_KNIT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents COMPUTER_MAGAM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents REALSTOCK_MAGAM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0116_POTCD As System.Windows.Forms.ToolStripMenuItem
End Class
