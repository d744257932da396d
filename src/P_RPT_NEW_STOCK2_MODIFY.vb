' Designer-generated part of a report form built on B_PFP1. It declares the spreadsheet sheet, the
' selection controls, the buttons and the labels as WithEvents fields. It also holds class-level
' state about the report selection and a Dispose override that releases the designer's component
' container before the base class cleans up.
Imports FarPoint.Win.Spread
Imports System.Data.Odbc
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class P_RPT_NEW_STOCK2_MODIFY
    Inherits B_PFP1


    'Component은 Windows Form 디자이너에 필요합니다. 
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' Disposes the designer-owned container only on an explicit dispose, then always passes
    ''' control to the base class so that inherited cleanup also runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, managed components are left alone, and the Nothing check covers
        ' a form whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, including when disposing is False, so the base class can still free
        ' its own resources.
        MyBase.Dispose(disposing)
    End Sub


    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind event handlers to these
    ''' controls.
    ''' </summary>
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objSTYLE As Calvenex.TextSelect
    Friend WithEvents objJBGU As Calvenex.RadioSelect
    Friend WithEvents objBSEL As Calvenex.CheckSelect
    Friend WithEvents objGCODE2 As Calvenex.TextSelect
    Friend WithEvents objGCODE As Calvenex.TextSelect
    Friend WithEvents objDEPT As Calvenex.ComboSelect
    Friend WithEvents objPART As Calvenex.ComboSelect
    Friend WithEvents objTEAM As Calvenex.ComboSelect
    Friend WithEvents objBUYER As Calvenex.TextSelect
    Friend WithEvents objDSEL As Calvenex.CheckSelect
    Friend WithEvents objPERIOD As Calvenex.RadioSelect
    Friend WithEvents objWCHK As Calvenex.RadioSelect
    Friend WithEvents objVATSEL As Calvenex.CheckSelect
    Friend WithEvents objAMTSEL As Calvenex.RadioSelect
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents objSJGU As System.Windows.Forms.ComboBox
    Friend WithEvents objDTL As Calvenex.CheckSelect
    Friend WithEvents OBJBUSEO As Calvenex.TextSelect
    Friend WithEvents objPROCESSING As Calvenex.TextSelect
    Friend WithEvents objPRCCD2 As Calvenex.CheckSelect
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents objBu_combo As System.Windows.Forms.ComboBox
    Friend WithEvents objDATE As Calvenex.TermSelect
    Friend WithEvents OBJPRCCD As Calvenex.RadioSelect
    Friend WithEvents objTEAM_combo As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents objOGcode As Calvenex.TextSelect
    Friend WithEvents objRdExcept As Calvenex.RadioButtonP1
    Friend WithEvents objRdEqual As Calvenex.RadioButtonP1
    Friend WithEvents objNU As Calvenex.RadioSelect
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label

    ''' <summary>
    ''' A bare Dim at class level is Private in VB, so these fields are visible only inside this
    ''' class, including its other partial parts.
    ''' </summary>
    Dim Dsu01 As Integer
    Dim dsT As DataTable
    Dim xREPORT_SEL As String
    Dim xREPORT_GUBUN As String
    ''' <summary>
    ''' In VB.NET, "Dim a, b As String" types both names, so xREPORT_SHEET and xREPORT_NAME2 are
    ''' both String; the same holds for mPRCCD and PRCCD2.
    ''' </summary>
    Dim xREPORT_SHEET, xREPORT_NAME2 As String
    Dim mREPORT_TITLE As String
    Dim mPRCCD, PRCCD2 As String
    Dim COLUMN_COLOR As Integer



End Class
