Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0415_SALES_DEPT_KNIT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_KNIT_YARN_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_KNIT_WEAVING_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_KNIT_QCRELEASE_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0417_SALES_DEPT_KNIT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_DEPT_KNIT_YARN_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_DEPT_KNIT_WEAVING_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0417_SALES_DEPT_KNIT_QCRELEASE_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0418_SALES_DEPT_KNIT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_KNIT_YARN_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_KNIT_WEAVING_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0418_SALES_DEPT_KNIT_QCRELEASE_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0420_SALES_DEPT_KNIT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_KNIT_YARN_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_KNIT_WEAVING_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0420_SALES_DEPT_KNIT_QCRELEASE_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0421_SALES_DEPT_KNIT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_KNIT_YARN_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_KNIT_WEAVING_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0421_SALES_DEPT_KNIT_QCRELEASE_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0423_SALES_DEPT_KNIT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_DEPT_KNIT_YARN_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_DEPT_KNIT_WEAVING_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0423_SALES_DEPT_KNIT_QCRELEASE_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0425_SALES_DEPT_KNIT_ALL_SYNTHESIS_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0425_SALES_DEPT_KNIT_YARN_SYNTHESIS_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0425_SALES_DEPT_KNIT_WEAVING_SYNTHESIS_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0425_SALES_DEPT_KNIT_QCRELEASE_SYNTHESIS_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0426_SALES_DEPT_KNIT_ALL_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_DEPT_KNIT_YARN_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_DEPT_KNIT_WEAVING_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0426_SALES_DEPT_KNIT_QCRELEASE_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0429_BUYING_DEPT_KNIT_ALL_ORDER_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0430_BUYING_DEPT_KNIT_ALL_NEED_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0437_BUYING_DEPT_KNIT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0439_BUYING_DEPT_KNIT_ALL_MANUFACTURE_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0440_BUYING_DEPT_KNIT_ALL_OUTPUT_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0442_BUYING_DEPT_KNIT_ALL_STOCK_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0443_BUYING_DEPT_KNIT_ALL_ACCOUNT_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0445_BUYING_DEPT_KNIT_ALL_PAYMENT_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0447_BUYING_DEPT_KNIT_ALL_SYNTHESIS_STATUS As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents RPTNO_0448_BUYING_DEPT_KNIT_ALL_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0507_KNIT_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0508_KNIT_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0515_KNIT_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0517_KNIT_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0518_KNIT_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0520_KNIT_DEPT As System.Windows.Forms.ToolStripMenuItem
End Class
