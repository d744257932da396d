#Region " Imports "

Imports System.Data.SqlClient
Imports Calvenex.Win.UI
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

#End Region

Partial Public Class F_MAIN
	Inherits System.Windows.Forms.Form

#Region " 장표출력 "

#Region " 매출계산서 계열 "

		Private Sub _RPT_INVOICE_Click _
		( _
			ByVal sender				As System.Object, _
			ByVal e						As System.EventArgs _
		) _
		Handles _
			RPTNO_0301_KNIT.Click, _
			RPTNO_0309_KNIT.Click, _
			RPTNO_0312_KNIT.Click, _
			RPTNO_0314_KNIT.Click, _
			RPTNO_0315_KNIT.Click, _
			RPTNO_0317_KNIT.Click, _
			RPTNO_0323_KNIT.Click, _
			RPTNO_0331_KNIT.Click, _
			RPTNO_0334_KNIT.Click, _
			RPTNO_0336_KNIT.Click, _
			RPTNO_0337_KNIT.Click, _
			RPTNO_0339_KNIT.Click

			Dim _Frm					As Form = Nothing
			Dim mRptTppCode             As String = ""
			Dim mRptName				As String = ""
			Dim mCompName				As String = ""
			Dim mDeptName				As String = ""

			M_G_DB.SEARCH_RPTNO(sender.name)

			If InStr(sender.NAME, "0301") >= 1 Then : mRptName = "오더수주 송장" : mRptTppCode = "(매출)"
            ElseIf InStr(sender.NAME, "0309") >= 1 Then : mRptName = "입고 송장" : mRptTppCode = "(매출)"
            ElseIf InStr(sender.NAME, "0312") >= 1 Then : mRptName = "출고 송장" : mRptTppCode = "(매출)"
            ElseIf InStr(sender.NAME, "0314") >= 1 Then : mRptName = "재고 송장" : mRptTppCode = "(매출)"
            ElseIf InStr(sender.NAME, "0315") >= 1 Then : mRptName = "입금청구 송장" : mRptTppCode = "(매출)"
            ElseIf InStr(sender.NAME, "0317") >= 1 Then : mRptName = "입금결제 송장" : mRptTppCode = "(매출)"
            ElseIf InStr(sender.NAME, "0323") >= 1 Then : mRptName = "작업 지시서 송장" : mRptTppCode = "(매입)"
            ElseIf InStr(sender.NAME, "0331") >= 1 Then : mRptName = "입고 송장" : mRptTppCode = "(매입)"
            ElseIf InStr(sender.NAME, "0334") >= 1 Then : mRptName = "출고 송장" : mRptTppCode = "(매입)"
            ElseIf InStr(sender.NAME, "0336") >= 1 Then : mRptName = "재고 송장" : mRptTppCode = "(매입)"
            ElseIf InStr(sender.NAME, "0337") >= 1 Then : mRptName = "지급청구 송장" : mRptTppCode = "(매입)"
			ElseIf InStr(sender.NAME, "0339") >= 1 Then : mRptName = "지급결제 송장" : mRptTppCode = "(매입)"
            End If

			mCompName	= "업체별 "

			If InStr(sender.NAME, "KNIT") >= 1 Then : mDeptName	= "편직부 "
			ElseIf InStr(sender.NAME, "DYE") >= 1 Then : mDeptName	= "염색부 "
			ElseIf InStr(sender.NAME, "PRINT") >= 1 Then : mDeptName	= "날염부 "
			ElseIf InStr(sender.NAME, "PROCESS") >= 1 Then : mDeptName	= "가공부 "
			ElseIf InStr(sender.NAME, "INSPECT") >= 1 Then : mDeptName	= "검사부 "
			ElseIf InStr(sender.NAME, "COMPLETE") >= 1 Then : mDeptName	= "완성부 "
			ElseIf InStr(sender.NAME, "PROD") >= 1 Then : mDeptName	= "생산부 "
			End If

			_Frm = New P_RPT_SALES_BUYING_INVOICE
			M_L_CTRL.FRM_SHOW(Me, _Frm, mRptTppCode + mDeptName + mCompName + mRptName , True)
		End Sub

#End Region

#End Region

		Private Sub PROFIT_LOSS_NEW_Click _
		( _
			ByVal sender As System.Object, _
			ByVal e As System.EventArgs _
		) _
		Handles _
			NODE3_RPTNO_0256.Click, _
			NODE3_RPTNO_0257.Click, _
			NODE4_RPTNO_0249_NEW.Click

			Dim mRptName				As String = ""
			Dim mCompName				As String = ""
			Dim _Frm					As Form = Nothing

			M_G_DB.SEARCH_RPTNO(sender.name)
			If InStr(sender.NAME, "0249")						>= 1 Then : mRptName	= "손익 보고서 "
			ElseIf InStr(sender.NAME, "0256")					>= 1 Then : mRptName	= "매출 내역  "
			ElseIf InStr(sender.NAME, "0257")					>= 1 Then : mRptName	= "매입 내역 "
			End If

			mCompName = "오더구분 "

			If InStr(sender.NAME, "0249") >= 1 Then
				_Frm = New P_RPT_PROFIT_LOSS_M
				M_L_CTRL.FRM_SHOW(Me, _Frm, mCompName + mRptName, True)
			ElseIf InStr(sender.NAME, "0256") >= 1 Then
				_Frm = New P_RPT_PROFIT_LOSS_SALES
				M_L_CTRL.FRM_SHOW(Me, _Frm, mCompName + mRptName, True)
			ElseIf InStr(sender.NAME, "0257") >= 1 Then
				_Frm = New P_RPT_PROFIT_LOSS_M
				M_L_CTRL.FRM_SHOW(Me, _Frm, mCompName + mRptName, True)
			End If
		End Sub

End Class
