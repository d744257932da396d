' Declares radio-select controls and private state fields for a form derived from Calvenex.B_PFP1,
' and overrides Dispose so the components container is released before the base form's own
' disposal runs.
Imports System.Drawing.Printing

Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class P_RPT_SALES_BUYING
    Inherits Calvenex.B_PFP1

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents objGUBUN6 As RadioSelect
    Friend WithEvents objPRI As RadioSelect
    Friend WithEvents OBJVAT As RadioSelect

    Dim Dsu01 As Integer

    Dim dsT As DataTable

    Dim mPRCCD As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call releases the container; during finalization, disposing is
        ' False and managed components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
