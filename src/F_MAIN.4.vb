' Declares the main form's menu item fields, one for each report variant, so the form can build
' its menu entries and route their clicks through Handles clauses. Each field is Friend and
' WithEvents, so code in the same assembly can reach it. Assigning a new item to a field moves
' every handler bound to it by a Handles clause onto that item. Each field is Nothing until
' something assigns it, so those handlers fire only after that assignment. Every name has the same
' parts in order: a report number, BUYING, a grouping, a stage, ALL and a detail suffix.
Partial Public Class F_MAIN
    Inherits System.Windows.Forms.Form

#Region " Windows 構成設定用コード "

    ''' <summary>
    ''' Fields for report 0330 end in SYNTHESIS_DETAIL. Within each stage they cycle through the
    ''' groupings DEPT, BUYER, VENDOR, OUTBOUND and OUTSOURCING, and this one is the OUTSOURCING
    ''' grouping of the KNIT stage.
    ''' </summary>
    Friend WithEvents RPTNO_0330_BUYING_OUTSOURCING_KNIT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_DEPT_DYE_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_BUYER_DYE_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_VENDOR_DYE_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTBOUND_DYE_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The DYE stage of 0330 ends here, and PRINT starts on the next line with DEPT in the same
    ''' five-grouping order.
    ''' </summary>
    Friend WithEvents RPTNO_0330_BUYING_OUTSOURCING_DYE_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_DEPT_PRINT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_BUYER_PRINT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_VENDOR_PRINT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTBOUND_PRINT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTSOURCING_PRINT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' PROCESS, INSPECT, COMPLETE and BUSINESS repeat the same five groupings, so a new stage in
    ''' this list takes five fields in that order.
    ''' </summary>
    Friend WithEvents RPTNO_0330_BUYING_DEPT_PROCESS_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_BUYER_PROCESS_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_VENDOR_PROCESS_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTBOUND_PROCESS_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTSOURCING_PROCESS_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_DEPT_INSPECT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_BUYER_INSPECT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_VENDOR_INSPECT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTBOUND_INSPECT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTSOURCING_INSPECT_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Renaming or removing any of these fields breaks every Handles clause that names it, because
    ''' Handles binds to the field by name at compile time.
    ''' </summary>
    Friend WithEvents RPTNO_0330_BUYING_DEPT_COMPLETE_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_BUYER_COMPLETE_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_VENDOR_COMPLETE_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTBOUND_COMPLETE_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTSOURCING_COMPLETE_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' BUSINESS is the last 0330 stage in this list.
    ''' </summary>
    Friend WithEvents RPTNO_0330_BUYING_DEPT_BUSINESS_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_BUYER_BUSINESS_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_VENDOR_BUSINESS_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTBOUND_BUSINESS_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0330_BUYING_OUTSOURCING_BUSINESS_ALL_SYNTHESIS_DETAIL As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Fields for report 0331 end in MISYN_DETAIL and keep the same stage and grouping order,
    ''' starting here at the BUYER grouping of KNIT.
    ''' </summary>
    Friend WithEvents RPTNO_0331_BUYING_BUYER_KNIT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_VENDOR_KNIT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTBOUND_KNIT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTSOURCING_KNIT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The DYE stage of 0331 again runs from DEPT through OUTSOURCING.
    ''' </summary>
    Friend WithEvents RPTNO_0331_BUYING_DEPT_DYE_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_BUYER_DYE_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_VENDOR_DYE_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTBOUND_DYE_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0331_BUYING_OUTSOURCING_DYE_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The list ends on the DEPT grouping of the PRINT stage for 0331.
    ''' </summary>
    Friend WithEvents RPTNO_0331_BUYING_DEPT_PRINT_ALL_MISYN_DETAIL As System.Windows.Forms.ToolStripMenuItem

#End Region

End Class
