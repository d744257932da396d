' Declares, as part of the main Windows Forms window, the menu item fields for the form's report
' and management entries. Every field is a Friend WithEvents ToolStripMenuItem, so any handler in
' the class with a Handles clause naming one of them is attached to whichever item that field
' holds. These declarations hold only those references and need no call order of their own.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win
Imports FarPoint.Win.Spread

Partial Public Class F_MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because the field is WithEvents, assigning a new item to it detaches Handles-bound handlers
    ''' from the old item and attaches them to the new one. Until an item is assigned, the field is
    ''' Nothing, and reading its members throws NullReferenceException.
    ''' </summary>
    Friend WithEvents RPTNO_0448_BUYING_OUTSOURCING_KNIT_ALL_MISYN_STATUS As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The NODE3_ fields share four-digit numbers with some RPTNO_ fields below, such as 0027
    ''' through 0030. Each is still a separate field, so items and handlers are bound per field, not
    ''' per number.
    ''' </summary>
    Friend WithEvents NODE3_RPTNO_0313 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0027 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0028 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0029 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0030 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Each number here has one field per suffix, VENDER and BUYER, and some also have POTCD. A
    ''' further variant of a number needs its own declaration.
    ''' </summary>
    Friend WithEvents RPTNO_0023_VENDER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0023_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0024_VENDER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0024_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0025_VENDER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0025_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0026_VENDER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0026_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0027_POTCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0027_VENDER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0027_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0028_VENDER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0028_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0029_POTCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0029_VENDER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0029_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0030_POTCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0030_VENDER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RPTNO_0030_BUYER As System.Windows.Forms.ToolStripMenuItem


    ''' <summary>
    ''' This POTCD field for 0028 is declared apart from its VENDER and BUYER siblings. Declaration
    ''' order does not affect where items appear, since a ToolStrip orders items by their position
    ''' in its Items collection.
    ''' </summary>
    Friend WithEvents RPTNO_0028_POTCD As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Friend access lets other code in the same assembly reach these items directly, for example
    ''' to enable or hide them.
    ''' </summary>
    Friend WithEvents COMPETENCE_MANAGE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE2_RPT30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PGLIST_MANAGE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0330 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0331 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0431 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0432 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0433 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0314 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0315 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0316 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE3_RPTNO_0319 As System.Windows.Forms.ToolStripMenuItem
End Class
