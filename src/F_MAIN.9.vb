' Handles menu clicks on the main form for a set of reports and management screens. Each handler
' creates a new form instance and passes it to FRM_SHOW together with this form and a window
' title. The two report handlers that serve many menu items build the title from keywords found in
' the clicked control's name, so how those controls are named decides the title; the other
' handlers use fixed titles. Report handlers pass the clicked control's name to SEARCH_RPTNO first
' and only then create and show the form. Several handlers store the new form in frmActive,
' replacing whatever it held before.
Partial Public Class F_MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves every report item listed. All of them open the same report form type, and
    ''' only the title differs: it is assembled from the grouping, department, stage pair and
    ''' detail/status word found in the control name.
    ''' </summary>
    Private Sub M_RPT_SALES_BUYING_DIFF_MENU_CLICK(sender As Object, e As EventArgs) _
                Handles _
                NODE5_RPTNO_0390_KNIT_BUYER.Click, NODE5_RPTNO_0390_KNIT_VENDOR.Click, NODE5_RPTNO_0390_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0391_KNIT_BUYER.Click, NODE5_RPTNO_0391_KNIT_VENDOR.Click, NODE5_RPTNO_0391_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0398_KNIT_BUYER.Click, NODE5_RPTNO_0398_KNIT_VENDOR.Click, NODE5_RPTNO_0398_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0400_KNIT_BUYER.Click, NODE5_RPTNO_0400_KNIT_VENDOR.Click, NODE5_RPTNO_0400_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0401_KNIT_BUYER.Click, NODE5_RPTNO_0401_KNIT_VENDOR.Click, NODE5_RPTNO_0401_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0403_KNIT_BUYER.Click, NODE5_RPTNO_0403_KNIT_VENDOR.Click, NODE5_RPTNO_0403_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0404_KNIT_BUYER.Click, NODE5_RPTNO_0404_KNIT_VENDOR.Click, NODE5_RPTNO_0404_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0406_KNIT_BUYER.Click, NODE5_RPTNO_0406_KNIT_VENDOR.Click, NODE5_RPTNO_0406_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0507_KNIT_BUYER.Click, NODE5_RPTNO_0507_KNIT_VENDOR.Click, NODE5_RPTNO_0507_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0508_KNIT_BUYER.Click, NODE5_RPTNO_0508_KNIT_VENDOR.Click, NODE5_RPTNO_0508_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0515_KNIT_BUYER.Click, NODE5_RPTNO_0515_KNIT_VENDOR.Click, NODE5_RPTNO_0515_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0517_KNIT_BUYER.Click, NODE5_RPTNO_0517_KNIT_VENDOR.Click, NODE5_RPTNO_0517_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0518_KNIT_BUYER.Click, NODE5_RPTNO_0518_KNIT_VENDOR.Click, NODE5_RPTNO_0518_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0520_KNIT_BUYER.Click, NODE5_RPTNO_0520_KNIT_VENDOR.Click, NODE5_RPTNO_0520_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0521_KNIT_BUYER.Click, NODE5_RPTNO_0521_KNIT_VENDOR.Click, NODE5_RPTNO_0521_KNIT_SALESOUTBOUND.Click,
                NODE5_RPTNO_0523_KNIT_BUYER.Click, NODE5_RPTNO_0523_KNIT_VENDOR.Click, NODE5_RPTNO_0523_KNIT_SALESOUTBOUND.Click

        ' V_TITLE is always the leading word for difference. The five parts follow it in order,
        ' and each stays empty when no keyword matches.
        Dim V_TITLE As String = ""
        Dim V_STR1 As String = ""
        Dim V_STR2 As String = ""
        Dim V_STR3 As String = ""
        Dim V_STR4 As String = ""
        Dim V_STR5 As String = ""

        ' sender is typed Object, so .name and .NAME resolve at run time through late binding. VB
        ' member names are case-insensitive, so both spellings reach the same Name property.
        Call SEARCH_RPTNO(sender.name)

        ' InStr returns the 1-based position of the keyword, or 0 when it is absent, so each test
        ' of >= 1 means the name contains the keyword. Within each If chain the first matching
        ' keyword wins.
        V_TITLE = "차이"

        '주조건(부서별, 바이어별, 벤더별, 매출처별)
        If InStr(sender.NAME, "DEPT") >= 1 Then
            V_STR1 = "부서별"
        ElseIf InStr(sender.NAME, "BUYER") >= 1 Then
            V_STR1 = "바이어별"
        ElseIf InStr(sender.NAME, "VENDOR") >= 1 Then
            V_STR1 = "벤더별"
        ElseIf InStr(sender.NAME, "OUTBOUND") >= 1 Then
            ' SALESOUTBOUND items land here because their name contains OUTBOUND and none of the
            ' earlier keywords.
            V_STR1 = "매출업체별"
        End If

        '부서(편직, 염색, 날염, 가공, 검사, 완성, 생산부)
        If InStr(sender.NAME, "KNIT") >= 1 Then
            ' Every name in the Handles list contains KNIT, which is tested first, so each item
            ' here gets the knitting department. The later branches apply only to names without
            ' KNIT.
            V_STR2 = "편직부"
        ElseIf InStr(sender.NAME, "DYE") >= 1 Then
            V_STR2 = "염색부"
        ElseIf InStr(sender.NAME, "PRINT") >= 1 Then
            V_STR2 = "날염부"
        ElseIf InStr(sender.NAME, "PROCESS") >= 1 Then
            V_STR2 = "가공부"
        ElseIf InStr(sender.NAME, "INSPECT") >= 1 Then
            V_STR2 = "검사부"
        ElseIf InStr(sender.NAME, "COMPLETE") >= 1 Then
            V_STR2 = "완성부"
        ElseIf InStr(sender.NAME, "BUSINESS") >= 1 Then
            V_STR2 = "생산부"
        End If


        '전후관계
        If InStr(sender.NAME, "0390") >= 1 Then
            ' Numbers 0390 to 0406 pair a before/after stage, such as order intake against work
            ' order, with the detail word. The 0507 to 0523 block below repeats the same stages
            ' with the status word. The number in the name selects the pair.
            V_STR4 = "오더수주.작업지시서"
            V_STR5 = "내역"
        ElseIf InStr(sender.NAME, "0391") >= 1 Then
            V_STR4 = "필요.필요"
            V_STR5 = "내역"
        ElseIf InStr(sender.NAME, "0398") >= 1 Then
            V_STR4 = "입고.입고"
            V_STR5 = "내역"
        ElseIf InStr(sender.NAME, "0400") >= 1 Then
            V_STR4 = "생산.생산"
            V_STR5 = "내역"
        ElseIf InStr(sender.NAME, "0401") >= 1 Then
            V_STR4 = "출고.출고"
            V_STR5 = "내역"
        ElseIf InStr(sender.NAME, "0403") >= 1 Then
            V_STR4 = "매출재고.매입재고"
            V_STR5 = "내역"
        ElseIf InStr(sender.NAME, "0404") >= 1 Then
            V_STR4 = "입금청구.지급청구"
            V_STR5 = "내역"
        ElseIf InStr(sender.NAME, "0406") >= 1 Then
            V_STR4 = "입금결제.지급결제"
            V_STR5 = "내역"


        ElseIf InStr(sender.NAME, "0507") >= 1 Then
            V_STR4 = "오더수주.작업지시서"
            V_STR5 = "현황"
        ElseIf InStr(sender.NAME, "0508") >= 1 Then
            V_STR4 = "필요.필요"
            V_STR5 = "현황"
        ElseIf InStr(sender.NAME, "0515") >= 1 Then
            V_STR4 = "입고.입고"
            V_STR5 = "현황"
        ElseIf InStr(sender.NAME, "0517") >= 1 Then
            V_STR4 = "생산.생산"
            V_STR5 = "현황"
        ElseIf InStr(sender.NAME, "0518") >= 1 Then
            V_STR4 = "출고.출고"
            V_STR5 = "현황"
        ElseIf InStr(sender.NAME, "0520") >= 1 Then
            V_STR4 = "매출재고.매입재고"
            V_STR5 = "현황"
        ElseIf InStr(sender.NAME, "0521") >= 1 Then
            V_STR4 = "입금청구.지급청구"
            V_STR5 = "현황"
        ElseIf InStr(sender.NAME, "0523") >= 1 Then
            V_STR4 = "입금결제.지급결제"
            V_STR5 = "현황"
        End If

        ' Each non-empty part gets a leading underscore, so the joined title reads as
        ' underscore-separated segments. Empty parts add nothing and leave no doubled separators.
        If V_STR1 <> "" Then V_STR1 = "_" & V_STR1
        If V_STR2 <> "" Then V_STR2 = "_" & V_STR2
        If V_STR3 <> "" Then V_STR3 = "_" & V_STR3
        If V_STR4 <> "" Then V_STR4 = "_" & V_STR4
        If V_STR5 <> "" Then V_STR5 = "_" & V_STR5


        Dim A_FORM As Form = Nothing

        A_FORM = New P_RPT_SALES_BUYING
        ' For NODE5_RPTNO_0401_KNIT_VENDOR the parts are 벤더별, 편직부, 출고.출고 and 내역, which gives the
        ' title 차이_벤더별_편직부_출고.출고_내역.
        Call FRM_SHOW(Me, A_FORM, V_TITLE & V_STR1 & V_STR2 & V_STR3 & V_STR4 & V_STR5, True)
    End Sub

    ''' <summary>
    ''' This closing handler, the one below it and the profit-and-loss handler use fixed titles and
    ''' skip SEARCH_RPTNO. Each click creates a new form and overwrites frmActive.
    ''' </summary>
    Private Sub 전산재고수정전후마감_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMPUTER_MAGAM.Click
        frmActive = New I_COMPUTER_MAGAM
        Call FRM_SHOW(Me, frmActive, "전산재고수정전/후마감", True)
    End Sub

    Private Sub 실물재고마감_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles REALSTOCK_MAGAM.Click
        frmActive = New I_REALSTOCK_MAGAM
        Call FRM_SHOW(Me, frmActive, "실물재고마감", True)
    End Sub

#Region "손익관리"

    Private Sub 손익관리_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PROFIT_LOSS_MANAGE.Click
        frmActive = New P_PROFIT_LOSS
        Call FRM_SHOW(Me, frmActive, "손익 관리", True)
    End Sub

#End Region

#Region "모름"

    ''' <summary>
    ''' Both handlers in this region open the same form type. They differ only in the control name
    ''' passed to SEARCH_RPTNO and in the title.
    ''' </summary>
    Private Sub 작지LOSS실제LOSS차이전체체크_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RPTNO_0007.Click
        Call SEARCH_RPTNO(sender.name)
        frmActive = New P_RPT_PRODOUT_STOCK4
        Call FRM_SHOW(Me, frmActive, "작지LOSS.실제LOSS.차이 전체체크", True)
    End Sub

    Private Sub 작지LOSS실제LOSS차이주체크_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RPTNO_0008.Click
        Call SEARCH_RPTNO(sender.name)
        frmActive = New P_RPT_PRODOUT_STOCK4
        Call FRM_SHOW(Me, frmActive, "작지LOSS.실제LOSS.차이 주체크", True)
    End Sub

#End Region

#Region "시스템 설정 관리"

    ''' <summary>
    ''' Both system-settings handlers pass False as the last FRM_SHOW argument, where the other
    ''' handlers in this file pass True.
    ''' </summary>
    Private Sub COMPETENCE_MANAGE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMPETENCE_MANAGE.Click
        Dim A_FORM As Form = Nothing

        A_FORM = New P_COMPETENCE

        Call FRM_SHOW(Me, A_FORM, "권한 설정 관리", False)
    End Sub

    Private Sub PGLIST_MANAGE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PGLIST_MANAGE.Click
        Dim A_FORM As Form = Nothing

        A_FORM = New P_PGLIST

        Call FRM_SHOW(Me, A_FORM, "메뉴 설정 관리", False)
    End Sub

#End Region

#Region "전산실물차이재고(수정전후)"

    ''' <summary>
    ''' All three items open the same form type, and sender.Equals compares against each menu
    ''' control to choose the numbered title. Because the Handles clause lists only these three
    ''' controls, exactly one branch runs per click.
    ''' </summary>
    Private Sub 전산실물차이재고_수정전후_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles NODE3_RPTNO_0126.Click, NODE3_RPTNO_0127.Click, NODE3_RPTNO_0128.Click


        Call SEARCH_RPTNO(sender.name)

        '자체부서전산.자체부서실물.차이
        If sender.Equals(NODE3_RPTNO_0126) = True Then
            frmActive = New P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION
            Call FRM_SHOW(Me, frmActive, "1.자체부서전산재고.자체부서실물재고.차이재고", True)

            '조회업체부서전산재고.자체부서실물.차이
        ElseIf sender.Equals(NODE3_RPTNO_0127) = True Then
            frmActive = New P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION
            Call FRM_SHOW(Me, frmActive, "2.매출처부서전산재고.자체부서실물재고.차이재고", True)


            '조회업체부서전산재고.자체부서전산.차이
        ElseIf sender.Equals(NODE3_RPTNO_0128) = True Then
            frmActive = New P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION
            Call FRM_SHOW(Me, frmActive, "3.매출처부서전산재고.자체부서전산재고.차이재고", True)
        End If
    End Sub

#End Region

#Region "작지접수관리"

    Private Sub M_PO_MANAGEMENT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles M_PO_MANAGEMENT.Click
        Dim A_FORM As Form = Nothing

        A_FORM = New P_PO_IN

        Call FRM_SHOW(Me, A_FORM, "작지접수 관리", True)
    End Sub

    ''' <summary>
    ''' Titles here run department, then grouping, then report, with each part carrying its own
    ''' trailing space. This is the reverse of the order used by the difference-report handler
    ''' above, which separates parts with underscores.
    ''' </summary>
    Private Sub M__RPT_PO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles _
                NODE5_RPTNO_0001_KNIT_BUYER.Click, NODE5_RPTNO_0001_KNIT_GCODE_SALES.Click, NODE5_RPTNO_0001_KNIT_POTCD.Click,
                NODE5_RPTNO_0001_KNIT_VENDOR.Click,
                NODE5_RPTNO_0002_KNIT_BUYER.Click, NODE5_RPTNO_0002_KNIT_GCODE_SALES.Click, NODE5_RPTNO_0002_KNIT_POTCD.Click,
                NODE5_RPTNO_0002_KNIT_VENDOR.Click,
                NODE5_RPTNO_0003_KNIT_BUYER.Click, NODE5_RPTNO_0003_KNIT_GCODE_SALES.Click, NODE5_RPTNO_0003_KNIT_POTCD.Click,
                NODE5_RPTNO_0003_KNIT_VENDOR.Click

        Dim A_FORM As Form = Nothing
        Dim V_STR_TITLE1 As String = ""
        Dim V_STR_TITLE2 As String = ""
        Dim V_STR_TITLE3 As String = ""

        Call SEARCH_RPTNO(sender.name)


        '1)작지접수 --> NODE5_RPTNO_0001_KNIT_GCODE_SALES
        '2)작지오더 --> NODE5_RPTNO_0002_KNIT_GCODE_SALES
        '3)작접-작오 --> NODE5_RPTNO_0003_KNIT_GCODE_SALES

        If InStr(sender.NAME, "0001") >= 1 Then
            ' The number in the name picks the report word: 0001 gives intake, 0002 gives order,
            ' and 0003 gives the difference between the two.
            V_STR_TITLE1 = "작지접수"
        ElseIf InStr(sender.NAME, "0002") >= 1 Then
            V_STR_TITLE1 = "작지오더"
        ElseIf InStr(sender.NAME, "0003") >= 1 Then
            V_STR_TITLE1 = "작지접수 작지오더 차이"
        End If


        '조건별
        If InStr(sender.NAME, "POTCD") >= 1 Then
            ' POTCD is read as the per-department grouping and is checked before BUYER, while
            ' GCODE_SALES maps to per-sales-company.
            V_STR_TITLE2 = "부서별 "

        ElseIf InStr(sender.NAME, "BUYER") >= 1 Then
            V_STR_TITLE2 = "바이어별 "

        ElseIf InStr(sender.NAME, "VENDOR") >= 1 Then
            V_STR_TITLE2 = "벤더별 "

        ElseIf InStr(sender.NAME, "GCODE_SALES") >= 1 Then
            V_STR_TITLE2 = "매출업체별 "
        End If


        '부서(편직, 염색, 날염, 가공, 검사, 완성, 생산부)
        If InStr(sender.NAME, "KNIT") >= 1 Then
            ' This department chain tests PROD for the production department, where the handler
            ' above tests BUSINESS.
            V_STR_TITLE3 = "편직부 "
        ElseIf InStr(sender.NAME, "DYE") >= 1 Then
            V_STR_TITLE3 = "염색부 "
        ElseIf InStr(sender.NAME, "PRINT") >= 1 Then
            V_STR_TITLE3 = "날염부 "
        ElseIf InStr(sender.NAME, "PROCESS") >= 1 Then
            V_STR_TITLE3 = "가공부 "
        ElseIf InStr(sender.NAME, "INSPECT") >= 1 Then
            V_STR_TITLE3 = "검사부 "
        ElseIf InStr(sender.NAME, "COMPLETE") >= 1 Then
            V_STR_TITLE3 = "완성부 "
        ElseIf InStr(sender.NAME, "PROD") >= 1 Then
            V_STR_TITLE3 = "생산부 "
        End If

        A_FORM = New P_RPT_PO
        ' For NODE5_RPTNO_0003_KNIT_BUYER the title is 편직부 바이어별 작지접수 작지오더 차이. The report word
        ' carries no trailing space, so the title ends without one.
        Call FRM_SHOW(Me, A_FORM, V_STR_TITLE3 & V_STR_TITLE2 & V_STR_TITLE1, True)

    End Sub

#End Region

End Class
