' Routes clicks from dozens of report menu controls on the main form to the matching report
' window. One handler receives every click and passes the clicked control's name to
' M_G_DB.SEARCH_RPTNO. It then compares the sender against each control to pick a report form
' class and a title. Many controls share one form class and differ only in the title and the
' True/False flag given to M_L_CTRL.FRM_SHOW. The new form is stored in the frmActive field before
' it is shown, replacing whatever that field held.
Partial Public Class F_MAIN
    Inherits System.Windows.Forms.Form

#Region " Windows Form 디자이너에 필요한 코드입니다. "

#End Region

#Region " 폼 Event || Button Event  "

    ' - CLICK 함수 ===========================================================================================================================
    Private Sub RPTNO_0000_Click(sender As Object, e As EventArgs) Handles RPTNO_0017_PRCCD.Click, RPTNO_0018_PRCCD.Click, _
        RPTNO_0019_PRCCD.Click, RPTNO_0020_PRCCD.Click, RPTNO_0021_PRCCD.Click, _
        RPTNO_0022_PRCCD.Click, _
        RPTNO_0024_POTCD.Click, RPTNO_0025_POTCD.Click, _
        RPTNO_0026_POTCD.Click, RPTNO_0031_PRCCD.Click, RPTNO_0032_PRCCD.Click, _
        RPTNO_0033_POTCD.Click, RPTNO_0033_PRCCD.Click, RPTNO_0034_PRCCD.Click, _
        RPTNO_0035_PRCCD.Click, RPTNO_0036_PRCCD.Click, RPTNO_0037_PRCCD.Click, _
        RPTNO_0038_PRCCD.Click, RPTNO_0116_OUTBOUND.Click, RPTNO_0116_BUYER.Click, _
        RPTNO_0117_OUTBOUND.Click, RPTNO_0117_BUYER.Click, RPTNO_0118.Click, RPTNO_0122.Click, RPTNO_0137.Click, RPTNO_0138.Click, RPTNO_0145.Click, _
        RPTNO_0023_VENDER.Click, RPTNO_0023_BUYER.Click, RPTNO_0024_VENDER.Click, RPTNO_0024_BUYER.Click, RPTNO_0025_VENDER.Click, RPTNO_0025_BUYER.Click, _
        RPTNO_0026_VENDER.Click, RPTNO_0026_BUYER.Click, RPTNO_0027_POTCD.Click, RPTNO_0027_VENDER.Click, RPTNO_0027_BUYER.Click, RPTNO_0028_VENDER.Click, _
        RPTNO_0028_BUYER.Click, RPTNO_0029_POTCD.Click, RPTNO_0029_VENDER.Click, RPTNO_0029_BUYER.Click, RPTNO_0030_POTCD.Click, RPTNO_0030_VENDER.Click, RPTNO_0030_BUYER.Click, _
        RPTNO_0028_POTCD.Click, RPTNO_0146.Click, NODE4_RPTNO_0249.Click, _
        RPTNO_0116_POTCD.Click, RPTNO_0117_POTCD.Click, RPTNO_0023_POTCD.Click, _
        RPTNO_0261.Click, RPTNO_0262.Click, RPTNO_0263.Click, RPTNO_0264.Click, RPTNO_0265.Click, RPTNO_0268.Click

        ' The sender arrives as Object, so .name is resolved late-bound at run time and gives the
        ' control's Name, for example "RPTNO_0023_VENDER". This call runs before any branch below,
        ' so it happens on every handled click whether or not a form is opened. Adding a report
        ' means listing its Click event in the Handles clause and adding its own branch below.
        M_G_DB.SEARCH_RPTNO(sender.name)

        ' Control does not override Equals, so each test is a reference comparison against one
        ' designer control. The tests are separate If blocks rather than one chain. Every control
        ' appears in only one condition, so at most one form is created per click. Reports 0017 to
        ' 0019 all open P_RPT_ORDER_MORE_OR_LESS, and only the title differs.
        If sender.Equals(RPTNO_0017_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_MORE_OR_LESS : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "예비오더. 작지오더 과부족 전체체크", True)
        End If
        If sender.Equals(RPTNO_0018_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_MORE_OR_LESS : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "예비오더 과부족 전체체크", True)
        End If
        If sender.Equals(RPTNO_0019_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_MORE_OR_LESS : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "작지오더 과부족 전체체크", True)
        End If

        ' Report 0020 uses its own form class and passes False as the last FRM_SHOW argument,
        ' unlike its neighbours. When cloning a branch, copy the flag of the branch being cloned
        ' rather than assuming True.
        If sender.Equals(RPTNO_0020_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_SHIPPED_PLAN : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "작지오더 변경요청 전체체크", False)
        End If
        ' 0021 and 0022 share P_RPT_PROCESSING_LIST_N_REMAINDER_DELI. Their titles end in 전체체크
        ' versus 주체크, and that title is the only thing separating the two calls.
        If sender.Equals(RPTNO_0021_PRCCD) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "생산 작지정보 전체체크", True)
        End If
        If sender.Equals(RPTNO_0022_PRCCD) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "생산 작지정보 주체크", True)
        End If
        ' Reports 0023 to 0030 each have three entry points, POTCD, BUYER and VENDER, and all of
        ' them open P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2. Two report numbers share one ElseIf
        ' chain. Take a click on RPTNO_0024_BUYER: SEARCH_RPTNO receives "RPTNO_0024_BUYER", the
        ' three 0023 tests and the 0024 POTCD test fail, and the form opens titled "영업 바이어별 공정정보
        ' 주체크" with True.
        If sender.Equals(RPTNO_0023_POTCD) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 업체별 공정정보 전체체크", True)
        ElseIf sender.Equals(RPTNO_0023_BUYER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 바이어별 공정정보 전체체크", True)
        ElseIf sender.Equals(RPTNO_0023_VENDER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 벤더별 공정정보 전체체크", True)

        ElseIf sender.Equals(RPTNO_0024_POTCD) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 업체별 공정정보 주체크", True)
        ElseIf sender.Equals(RPTNO_0024_BUYER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 바이어별 공정정보 주체크", True)
        ElseIf sender.Equals(RPTNO_0024_VENDER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 벤더별 공정정보 주체크", True)
        End If
        ' 0025/0026 use the same layout as the chain above. Only the middle word of the title
        ' changes from group to group: 납기정보 here, then 로스정보 and 단가정보 below. In this handler the
        ' titles are the only difference between these groups.
        If sender.Equals(RPTNO_0025_POTCD) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 업체별 납기정보 전체체크", True)
        ElseIf sender.Equals(RPTNO_0025_BUYER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 바이어별 납기정보 전체체크", True)
        ElseIf sender.Equals(RPTNO_0025_VENDER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 벤더별 납기정보 전체체크", True)

        ElseIf sender.Equals(RPTNO_0026_POTCD) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 업체별 납기정보 주체크", True)
        ElseIf sender.Equals(RPTNO_0026_BUYER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 바이어별 납기정보 주체크", True)
        ElseIf sender.Equals(RPTNO_0026_VENDER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 벤더별 납기정보 주체크", True)
        End If
        If sender.Equals(RPTNO_0027_POTCD) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 업체별 로스정보 전체체크", True)
        ElseIf sender.Equals(RPTNO_0027_BUYER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 바이어별 로스정보 전체체크", True)
        ElseIf sender.Equals(RPTNO_0027_VENDER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 벤더별 로스정보 전체체크", True)

        ElseIf sender.Equals(RPTNO_0028_POTCD) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 업체별 로스정보 주체크", True)
        ElseIf sender.Equals(RPTNO_0028_BUYER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 바이어별 로스정보 주체크", True)
        ElseIf sender.Equals(RPTNO_0028_VENDER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 벤더별 로스정보 주체크", True)
        End If
        If sender.Equals(RPTNO_0029_POTCD) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 업체별 단가정보 전체체크", True)
        ElseIf sender.Equals(RPTNO_0029_BUYER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 바이어별 단가정보 전체체크", True)
        ElseIf sender.Equals(RPTNO_0029_VENDER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 벤더별 단가정보 전체체크", True)

        ElseIf sender.Equals(RPTNO_0030_POTCD) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 업체별 단가정보 주체크", True)
        ElseIf sender.Equals(RPTNO_0030_BUYER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 바이어별 단가정보 주체크", True)
        ElseIf sender.Equals(RPTNO_0030_VENDER) = True Then
            frmActive = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "영업 벤더별 단가정보 주체크", True)
        End If
        ' Reports 0031 to 0033 all open P_RPT_ORDER_REMAINDER_DELI, each with True and its own
        ' title.
        If sender.Equals(RPTNO_0031_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_REMAINDER_DELI : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "오더 잔량 납기일(전체)", True)
        End If
        If sender.Equals(RPTNO_0032_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_REMAINDER_DELI : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "오더 잔량 납기일(주)", True)
        End If
        ' Both the POTCD and PRCCD controls of report 0033 open the same form with the same title.
        ' Or evaluates both comparisons, which does no harm here because a reference comparison
        ' changes nothing.
        If sender.Equals(RPTNO_0033_POTCD) = True Or sender.Equals(RPTNO_0033_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_REMAINDER_DELI : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "오더 잔량 납기일 세부(전체)", True)
        End If

        ' 0034 and 0035 share P_RPT_ORDER_PROGRESS_PLAN and differ only in the full versus weekly
        ' title.
        If sender.Equals(RPTNO_0034_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_PROGRESS_PLAN : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "작지오더 진행계획 전체체크", True)
        End If
        If sender.Equals(RPTNO_0035_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_PROGRESS_PLAN : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "작지오더 진행계획 주체크", True)
        End If
        If sender.Equals(RPTNO_0036_PRCCD) = True Then
            ' This is the only branch that creates P_RPT_TNA_NEW, and it passes False where the
            ' surrounding progress-plan branches pass True.
            frmActive = New P_RPT_TNA_NEW : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "작지오더 진행계획세부", False)
        End If
        If sender.Equals(RPTNO_0037_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_PROGRESS_OR_NOT : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "작지오더 진행여부 전체체크", True)

        End If
        If sender.Equals(RPTNO_0038_PRCCD) = True Then
            frmActive = New P_RPT_ORDER_PROGRESS_OR_NOT : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "작지오더 진행여부 주체크", True)
        End If

        ' Reports 0137, 0146 and 0138 reuse P_RPT_PRODOUT_STOCK2 with full, yearly and weekly
        ' titles. The blocks are not in report-number order, so find a branch by control name
        ' rather than by position.
        If sender.Equals(RPTNO_0137) = True Then
            frmActive = New P_RPT_PRODOUT_STOCK2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "작지출고.실제출고.차이 전체체크", True)
        End If
        If sender.Equals(RPTNO_0146) = True Then
            frmActive = New P_RPT_PRODOUT_STOCK2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "작지출고.실제출고.차이 년체크", True)
        End If
        If sender.Equals(RPTNO_0138) = True Then
            frmActive = New P_RPT_PRODOUT_STOCK2 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "작지출고.실제출고.차이 주체크", True)
        End If
        ' 0145 uses its own form class, an English title and False.
        If sender.Equals(RPTNO_0145) = True Then
            frmActive = New P_PE_FINISH_REPORT : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "PE REPORT", False)
        End If

        ' Every stock-related branch from here through the 0117 pair passes False to FRM_SHOW. The
        ' OUTBOUND and BUYER controls of 0116 share one form class, and those of 0117 share
        ' another, told apart only by title.
        If sender.Equals(RPTNO_0116_OUTBOUND) = True Then
            frmActive = New P_RPT_NEW_STOCK2_MODIFY_YJ : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "업체별 전산재고 전체체크", False)
        End If
        If sender.Equals(RPTNO_0116_BUYER) = True Then
            frmActive = New P_RPT_NEW_STOCK2_MODIFY_YJ : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "바이어별 전산재고 전체체크", False)
        End If
        If sender.Equals(RPTNO_0118) = True Then
            frmActive = New P_RPT_STOCK_DIFFERENCE : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "전산재고.실물재고 차이재고 전체체크", False)
        End If
        ' 0122 opens P_RPT_PRODOUT_STOCK3, a separate class from the P_RPT_PRODOUT_STOCK2 used by
        ' 0137/0138/0146.
        If sender.Equals(RPTNO_0122) = True Then
            frmActive = New P_RPT_PRODOUT_STOCK3 : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "공정필요.공정재고.차이 전체체크", False)

        End If
        If sender.Equals(RPTNO_0117_BUYER) = True Then
            frmActive = New P_RPT_REALSTOCK_NEW_COVER : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "바이어별 실물재고 전체체크", False)
        End If
        If sender.Equals(RPTNO_0117_OUTBOUND) = True Then
            frmActive = New P_RPT_REALSTOCK_NEW_COVER : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "업체별 실물재고 전체체크", False)
        End If

        ' This control's name carries a NODE4_ prefix, so the string passed to SEARCH_RPTNO for
        ' this click is "NODE4_RPTNO_0249", not "RPTNO_0249".
        If sender.Equals(NODE4_RPTNO_0249) = True Then
            frmActive = New P_RPT_PROFIT_LOSS : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "회계 손익보고서", False)
        End If

        ' 0261 has its own form class. The four branches after it, 0262 to 0265, share
        ' P_RPT_TARGET_SULBI, pass True, and differ only in their comparison titles.
        If sender.Equals(RPTNO_0261) = True Then
            frmActive = New P_RPT_PRODUCTION_EQUIPMENT_UTILIZATION_RATE : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "설비대비 가동비율", True)
        End If
        If sender.Equals(RPTNO_0262) = True Then
            frmActive = New P_RPT_TARGET_SULBI : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "설비대비 목표수주", True)
        End If
        If sender.Equals(RPTNO_0263) = True Then
            frmActive = New P_RPT_TARGET_SULBI : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "설비대비 오더수주", True)
        End If
        If sender.Equals(RPTNO_0264) = True Then
            frmActive = New P_RPT_TARGET_SULBI : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "목표대비 오더수주", True)
        End If
        If sender.Equals(RPTNO_0265) = True Then
            frmActive = New P_RPT_TARGET_SULBI : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "전년대비 오더수주", True)
        End If
        ' This is the last branch. A handled control that none of the tests above match leaves
        ' frmActive unchanged and shows nothing beyond the earlier SEARCH_RPTNO call.
        If sender.Equals(RPTNO_0268) = True Then
            frmActive = New P_RPT_PROFIT_LOSS_PROD : Call M_L_CTRL.FRM_SHOW(Me, frmActive, "생산관리", False)
        End If

    End Sub
#End Region

End Class
