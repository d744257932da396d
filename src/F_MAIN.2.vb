' Declares menu items of the F_MAIN form as ToolStripMenuItem fields, one per report entry, held
' WithEvents so that any Handles clause naming one of them follows whichever instance the field
' currently holds.
Partial Public Class F_MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning a new ToolStripMenuItem to any of these fields moves Handles-bound handlers from
    ''' the old item to the new one, and assigning Nothing leaves them attached to none. These
    ''' report 0302 entries alternate BUYER and OUTBOUND within each of YARN, WEAVING and QCRELEASE,
    ''' all ending in MIOUT_DETAIL.
    ''' </summary>
    Friend WithEvents RPTNO_0302_SALES_OUTBOUND_KNIT_YARN_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0302_SALES_BUYER_KNIT_WEAVING_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0302_SALES_OUTBOUND_KNIT_WEAVING_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0302_SALES_BUYER_KNIT_QCRELEASE_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0302_SALES_OUTBOUND_KNIT_QCRELEASE_MIOUT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each report number has a NODE3_ item and a NODE4_ item ending in _KNIT declared before its
    ''' RPTNO_ entries; declaring them sets no parent-child link, so any nesting depends on how the
    ''' items are added to one another.
    ''' </summary>
    Friend WithEvents NODE3_RPTNO_0304 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0304_KNIT As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The 0304 entries pair BUYER then OUTBOUND for ALL, YARN, WEAVING and QCRELEASE, eight in
    ''' all, each ending in ACCOUNT_DETAIL.
    ''' </summary>
    Friend WithEvents RPTNO_0304_SALES_BUYER_KNIT_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_OUTBOUND_KNIT_ALL_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_BUYER_KNIT_YARN_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_OUTBOUND_KNIT_YARN_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_BUYER_KNIT_WEAVING_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_OUTBOUND_KNIT_WEAVING_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_BUYER_KNIT_QCRELEASE_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0304_SALES_OUTBOUND_KNIT_QCRELEASE_ACCOUNT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0305 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0305_KNIT As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Same eight-entry BUYER/OUTBOUND order as report 0304, with the MIACC_DETAIL suffix.
    ''' </summary>
    Friend WithEvents RPTNO_0305_SALES_BUYER_KNIT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0305_SALES_OUTBOUND_KNIT_ALL_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0305_SALES_BUYER_KNIT_YARN_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0305_SALES_OUTBOUND_KNIT_YARN_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0305_SALES_BUYER_KNIT_WEAVING_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0305_SALES_OUTBOUND_KNIT_WEAVING_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0305_SALES_BUYER_KNIT_QCRELEASE_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0305_SALES_OUTBOUND_KNIT_QCRELEASE_MIACC_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0306 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0306_KNIT As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Report 0306 keeps that order with a PAYMENT_DETAIL suffix.
    ''' </summary>
    Friend WithEvents RPTNO_0306_SALES_BUYER_KNIT_ALL_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0306_SALES_OUTBOUND_KNIT_ALL_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0306_SALES_BUYER_KNIT_YARN_PAYMENT_DETAIL As System.Windows.Forms.ToolStripMenuItem

End Class
