Imports FarPoint.Win.Spread
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class F_MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field is WithEvents, so a Handles clause on a method of this class binds to whatever
    ''' item the field currently holds. Assigning a new item moves the handler onto it, and
    ''' assigning Nothing detaches it.
    ''' </summary>
    Friend WithEvents NODE5_RPTNO_0390_DYE_DEPT As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The three DYE fields share the 0390 number and stage word and differ only in the trailing
    ''' grouping word. The same DEPT, BUYER, VENDOR, SALESOUTBOUND order repeats in every 0390 stage
    ''' block below, so adding a grouping means adding a field to each stage block separately.
    ''' </summary>
    Friend WithEvents NODE5_RPTNO_0390_DYE_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_DYE_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_DYE_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Fields are Friend, so other code in the same assembly can reach these items by name.
    ''' Renaming a field breaks those references along with any Handles clause that names it.
    ''' </summary>
    Friend WithEvents NODE4_RPTNO_0390_PRINT As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each NODE5 field in the PRINT block has the same stage word as NODE4_RPTNO_0390_PRINT above
    ''' it. That shared word is the only link the declarations make, because no field refers to
    ''' another.
    ''' </summary>
    Friend WithEvents NODE5_RPTNO_0390_PRINT_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_PRINT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_PRINT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_PRINT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each field is declared without New, so it holds Nothing until some code assigns an item.
    ''' Reading Text or Enabled through it before then throws a NullReferenceException, and a
    ''' Handles clause naming it stays idle.
    ''' </summary>
    Friend WithEvents NODE4_RPTNO_0390_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_PROCESS_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_PROCESS_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_PROCESS_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_PROCESS_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A menu item raises Click only for its own instance. One method can serve several of these
    ''' fields only by listing each of them in its Handles clause, and it can tell them apart by
    ''' comparing sender with each field.
    ''' </summary>
    Friend WithEvents NODE4_RPTNO_0390_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_INSPECT_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_INSPECT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_INSPECT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_INSPECT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Comparing sender with a field with Is tests reference identity. The test is True only for
    ''' the exact item the field holds at that moment, so reassigning the field changes which item
    ''' matches.
    ''' </summary>
    Friend WithEvents NODE4_RPTNO_0390_COMPLETE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_COMPLETE_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_COMPLETE_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_COMPLETE_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_COMPLETE_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The 0390 fields end with this BUSINESS block. The 0391 fields below reuse the same stage
    ''' words, so a search by stage word alone finds both report numbers.
    ''' </summary>
    Friend WithEvents NODE4_RPTNO_0390_BUSINESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_BUSINESS_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_BUSINESS_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_BUSINESS_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0390_BUSINESS_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The 0391 items are separate fields from their 0390 counterparts, so a handler for a 0390
    ''' item never fires for the matching 0391 stage and grouping. Each needs its own Handles entry.
    ''' </summary>
    Friend WithEvents NODE4_RPTNO_0391_KNIT As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The 0391 KNIT block declares BUYER, VENDOR and SALESOUTBOUND fields but no DEPT field, so a
    ''' Handles clause can name only these three for this stage and report number.
    ''' </summary>
    Friend WithEvents NODE5_RPTNO_0391_KNIT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_KNIT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_KNIT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' From DYE onward, the 0391 blocks follow the 0390 layout: a NODE4 field followed by DEPT,
    ''' BUYER, VENDOR and SALESOUTBOUND fields in that order.
    ''' </summary>
    Friend WithEvents NODE4_RPTNO_0391_DYE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_DYE_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_DYE_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_DYE_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_DYE_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0391_PRINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_PRINT_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_PRINT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_PRINT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_PRINT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0391_PROCESS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_PROCESS_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_PROCESS_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_PROCESS_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_PROCESS_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE4_RPTNO_0391_INSPECT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_INSPECT_DEPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_INSPECT_BUYER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_INSPECT_VENDOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0391_INSPECT_SALESOUTBOUND As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Handles clause naming this field compiles only because the field is WithEvents. Declaring
    ''' it with a plain Dim would make every such clause a compile error.
    ''' </summary>
    Friend WithEvents NODE4_RPTNO_0391_COMPLETE As System.Windows.Forms.ToolStripMenuItem
End Class
