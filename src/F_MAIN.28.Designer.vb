Partial Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents RPTNO_0415_SALES_BUYER_KNIT_WEAVING_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_KNIT_WEAVING_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_KNIT_WEAVING_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_BUYER_KNIT_QCRELEASE_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_KNIT_QCRELEASE_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_KNIT_QCRELEASE_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_BUYER_DYE_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_DYE_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_DYE_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_DYE_BATCHING_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_BUYER_DYE_BATCHING_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_DYE_BATCHING_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_DYE_BATCHING_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_DYE_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_BUYER_DYE_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_DYE_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_DYE_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_PRINT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_BUYER_PRINT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_PRINT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_PRINT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_PRINT_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_BUYER_PRINT_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_PRINT_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_PRINT_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_PRINT_READY_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_BUYER_PRINT_READY_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_PRINT_READY_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_PRINT_READY_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_PROCESS_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_BUYER_PROCESS_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_PROCESS_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_PROCESS_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_PROCESS_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_BUYER_PROCESS_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_PROCESS_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_PROCESS_PROD_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_DEPT_INSPECT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_BUYER_INSPECT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_VENDOR_INSPECT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0415_SALES_OUTBOUND_INSPECT_ALL_STORAGEINPUT_STATUS As System.Windows.Forms.ToolStripMenuItem

End Class
