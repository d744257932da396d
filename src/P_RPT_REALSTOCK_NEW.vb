' Declares the designer-side half of a partial form class derived from Calvenex.B_PFP1. It holds a
' component container, the WithEvents control fields (two SpreadP1 grids, a sheet view, a panel, a
' progress bar, buttons, combo boxes and several select controls) and one Integer field. Dispose
' releases the container only on an explicit dispose, then always hands off to the base class.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win
Imports CrystalDecisions.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class P_RPT_REALSTOCK_NEW
    Inherits Calvenex.B_PFP1

    ''' <summary>
    ''' Holds components that Dispose must release; it can be Nothing, so Dispose checks it before
    ''' use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in this partial class bind to these controls, and
    ''' assigning a new instance to a field moves those handlers to that instance.
    ''' </summary>
    Friend WithEvents vS2 As SpreadP1
    Friend WithEvents PanelP11 As PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As SpreadP1
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objGCODE As TextSelect
    Friend WithEvents objDATE As DateSelect
    Friend WithEvents objRACK As RadioSelect
    Friend WithEvents objBSEL As CheckSelect
    Friend WithEvents objFCODE As TextSelect
    Friend WithEvents objSTNO As TextSelect
    Friend WithEvents objLOC As ComboSelect
    Friend WithEvents objNO As TextSelect
    Friend WithEvents objYCODE As TextSelect
    Friend WithEvents objRACK_CHK As CheckSelect
    Friend WithEvents objprccd As CheckSelect
    Friend WithEvents objDEPT As ComboSelect
    Friend WithEvents objPART As ComboSelect
    Friend WithEvents objTEAM As ComboSelect
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents objSJGU As System.Windows.Forms.ComboBox
    Friend WithEvents objSTATUS As RadioSelect
    Friend WithEvents objSTOCK_GONGJUNG As TextSelect
    Friend WithEvents OBJTMS_YCODE As TextSelect
    Friend WithEvents OBJTMS_STYLE As TextSelect
    Friend WithEvents OBJTMS_NO As TextSelect
    Friend WithEvents OBJTMS_GCODE As TextSelect
    Friend WithEvents OBJTMS_PART As ComboSelect
    Friend WithEvents OBJTMS_TEAM As ComboSelect
    Friend WithEvents objPERSON As TextSelect
    Friend WithEvents objTEAM_combo As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents objBu_combo As System.Windows.Forms.ComboBox
    Friend WithEvents OBJBUSEO As TextSelect
    Friend WithEvents objJBGU As RadioSelect
    Friend WithEvents OBJWCHK As RadioSelect
    Friend WithEvents objPsel As RadioSelect
    Friend WithEvents OBJREPORT As RadioSelect
    Friend WithEvents OBJSALESDIVISION_COMBO As System.Windows.Forms.ComboBox
    Friend WithEvents BUTTON4 As System.Windows.Forms.Button

    ''' <summary>
    ''' A class-level Dim is Private, so this Integer is reachable only inside the class and starts
    ''' at 0.
    ''' </summary>
    Dim Dsu01 As Integer

    ''' <summary>
    ''' One As clause types all three names, so each is an Object and arithmetic on them is resolved
    ''' at run time.
    ''' </summary>
    ''' <summary>
    ''' Both arrays are String arrays, and each is Nothing until sized.
    ''' </summary>

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the null check's right side when disposing is False, as on a finalizer
        ' path, so managed components are not touched there.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whatever the disposing flag, so the base form's own cleanup is never skipped.
        MyBase.Dispose(disposing)
    End Sub

End Class
