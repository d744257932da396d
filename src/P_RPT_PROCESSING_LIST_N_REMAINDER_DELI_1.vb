' Designer half of a partial form class: the constructor builds its controls, Dispose releases its
' component container, and the remaining fields hold form-level state.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
    Inherits Calvenex.B_PFP1

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose; on the finalizer path only the base
        ' class cleans up.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Dim Dsu01 As Integer
    Dim pi As PrintInfo = New PrintInfo()
    Dim xREPORT_NAME As String = "" '인쇄시 안찍기 위해
    ''' <summary>
    ''' Class fields declared without As are typed Object, since type inference applies only to
    ''' locals; the same holds for rHEIGHT.
    ''' </summary>
    Dim tSCOL = 0, tECOL = 0, pROW = 8, xSUB_GUBUN = ""
    ''' <summary>
    ''' Each array has upper bound 17, so it holds 18 slots, indexes 0 to 17.
    ''' </summary>
    Dim xQTY_1(17) As Double, xQTY_2(17) As Double, xQTY_3(17) As Double, xQTY_T(17) As Double, xQTY_KR(17) As Double, xQTY_VN(17) As Double, xQTY_GT(17) As Double
    Dim rHEIGHT = 12
    ''' <summary>
    ''' An upper bound of -1 makes mCOL_TEXT an empty array rather than Nothing.
    ''' </summary>
    Dim mCOL_TEXT(-1) As String, NUMCOL As Integer = 0
    Dim SignBoxTopMargin As Integer = 35
    Dim PRCCD As String = "1"

End Class
