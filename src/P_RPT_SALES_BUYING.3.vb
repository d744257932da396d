' Builds a sales and buying report in the vS1 spread grid from the form's filter controls. The
' controls are turned into short code strings and passed, in one call through M_G_DB.PrcDS, to the
' procedure named by tCallProcedure. The first result table is then written row by row under the
' template row pROW, and every added row takes its cell formatting from that template. The header
' rows above pROW choose how each numeric column is formatted and coloured, and the SEL column of
' each result row marks it as a detail row or as one of several total rows. The class fields
' mPRCCD, xR_SEL and xRGCD_CODE are set here before the call, so their values stay in place after
' it.
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class P_RPT_SALES_BUYING
    Inherits B_PFP1

#Region " DATA_SEARCH01"
    ''' <summary>
    ''' Returns True once the grid is filled. It returns False when the query gives no rows, and
    ''' also when any step throws, in which case the Catch block restores the grid. The empty path
    ''' and the filled path both end by calling HEADER_SETTING("", 0).
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim DROW As DataRow = Nothing
            ' ROW is the grid row being written. It starts at the template row pROW and ends one
            ' past the last written row. COL walks the grid columns from 1, because column 0 holds
            ' the sequence number. CCOL is the dataset index of the SEL column, which is the
            ' offset between grid columns and dataset columns.
            Dim ROW As Integer = 0, COL As Integer = 1, SUM_C As Integer = 0, SUM_R As Integer = 0, CCOL As Integer = 0
            ' ROW1 is the first grid row of the current page block, and SIGN counts the page
            ' blocks already closed. Their parity decides which blocks get a trailing space in
            ' column 0. SEQNO is the running sequence number and starts at 1 for the first result
            ' row.
            Dim ROW1 As Integer = pROW, ROW2 As Integer = 0, SIGN As Integer = 0, MSEQ As Integer = 0, SEQNO As Integer = 1, CNT As Integer = 0, MSEQNO As Integer = 0
            Dim COMP As String
            Dim DETL As String = "0", DETL1 As String = "0", DETLQ As String = "0", STYLE As String = "", STOCK As String = "", WDATE2 As String = "", TEAM2 As String = ""
            Dim WARE As String = "0", CD_AREA As String = "", CD_PARTNER As String = "", GCODE As String = "", PCODE As String = "", ACTGB As String = ""
            Dim xRCD_SEQ As String = "0", BASESEQ As String = "0", SDATE As String = "", EDATE As String = "", CFMGB As String = "0", CPCODE As String = ""
            Dim GUBN As String = "", GUBN1 As String = "", GUBN2 As String = "", GUBN3 As String = "", GUBN4 As String = "", GUBN5 As String = "", APGB1To As String = ""
            Dim PCODE_L As String = "", PCODE_LGB As String = "", APGBEQUAL As String = "", VATYN As String = "", QTYAMTCHK As String = ""
            Dim CHK_WRITEDATE As String = "0", ITEMC As String = ""
            Dim ACT_TYPE As String = ""
            Dim ITEMGB As String

            ' Despite its name, SAVE_ROW holds a column index. In the TOTAL and NOTTOTAL modes it
            ' is set to one past the latest column whose header contains "수량" or "금액". The unit
            ' cell at that column of the current row then decides whether later numbers use the
            ' "#,##0" format.
            Dim SAVE_ROW As Integer = 0
            Dim nCNT As Integer = 0

            ' The result-kind code CFMGB is always "3" for this report, and DETLQ and CPCODE keep
            ' their initial values, so these three arguments never vary between calls.
            CFMGB = "3"                                                           '실적구분()

            ' The first two items of objPSEL become the "1"/"0" flags DETL and DETL1. Each flag
            ' depends only on its own item, so the two are independent.
            If objPSEL.Item(0) = True Then : DETL = "1" : Else : DETL = "0" : End If
            If objPSEL.Item(1) = True Then : DETL1 = "1" : Else : DETL1 = "0" : End If

            GCODE = objGCODE.Code
            PCODE_L = objOUTGCODE.Code

            ' COMP is seeded from the team combo, but it is only compared for rows after the
            ' first. So the seed never changes SEQNO, and each row overwrites COMP at the end of
            ' its pass.
            COMP = Replace(objTEAM.cboText.SelectedValue, "", "")

            TEAM2 = ""

            ' The class field xR_SEL is set to "SB" before it is passed to the procedure. It stays
            ' set afterwards for any other member that reads it.
            xR_SEL = "SB"

            ' BASESEQ is "1" only when objOccur is at index 2. Every other index, including 0,
            ' sends "0".
            If objOccur.SelectIndex = 2 Then : BASESEQ = "1" : Else : BASESEQ = "0" : End If                              ' 테이블

            ' STYLE works the other way round: index 2 of objPRI sends an empty string, and every
            ' other index sends "1".
            If objPRI.SelectIndex = 2 Then : STYLE = "" : Else : STYLE = "1" : End If                                     ' 아이템

            '2013 07 30    부산인치 추가
            If objGUBUN4.SelectIndex = 1 Then                           ' 편직

                ' In the 편직 branch, ACT_TYPE comes from objGUBUN5 when objGUBUN1 is at index 3.
                ' Only when objGUBUN1 is at another index is it taken from objGUBUN6. Example:
                ' objGUBUN1=3 and objGUBUN5=4 give "2", while objGUBUN1=1 and objGUBUN6=2 also
                ' give "2". Unlisted indices, such as objGUBUN5=7, leave ACT_TYPE empty.
                If objGUBUN1.SelectIndex = 3 Then ' 주문기준
                    If objGUBUN5.SelectIndex = 1 Then ' 수주
                        ACT_TYPE = "3"
                    ElseIf objGUBUN5.SelectIndex = 2 Then ' 수주잔량
                        ACT_TYPE = "1"
                    ElseIf objGUBUN5.SelectIndex = 3 Then ' 입고
                        ACT_TYPE = "1"
                    ElseIf objGUBUN5.SelectIndex = 4 Then ' 생산
                        ACT_TYPE = "2"

                    ElseIf objGUBUN5.SelectIndex = 5 Then ' 출고
                        ACT_TYPE = "3"
                    ElseIf objGUBUN5.SelectIndex = 6 Then ' 재고
                        ACT_TYPE = "4"

                    ElseIf objGUBUN5.SelectIndex = 8 Then ' 반품조회
                        ACT_TYPE = "3"

                    ElseIf objGUBUN5.SelectIndex = 10 Then '재고조정

                        ACT_TYPE = "3"
                    End If

                ElseIf objGUBUN6.SelectIndex = 1 Then ' 입고기준
                    ACT_TYPE = "1"
                ElseIf objGUBUN6.SelectIndex = 2 Then ' 출고기준
                    ACT_TYPE = "2"
                ElseIf objGUBUN6.SelectIndex = 3 Then ' 재고기준
                    ACT_TYPE = "3"
                ElseIf objGUBUN6.SelectIndex = 8 Then ' 반품기준
                    ACT_TYPE = "4"
                End If

                ' 편직 sends an empty WDATE2 and an empty xRGCD_CODE, while the branches that follow
                ' send date kinds from 1 to 6 and a process code.
                WDATE2 = ""
                mPRCCD = "편직"
                xRGCD_CODE = ""


            ElseIf objGUBUN4.SelectIndex = 2 Then                           ' 염색

                ' For 염색, objGUBUN6 selects the activity list and date kind: index 4 gives
                ' "DYEING"/1, index 5 gives "BATCHING"/2, and index 8 sends both activities
                ' comma-joined with kind 2. Any other index leaves ACTGB and WDATE2 empty, but
                ' mPRCCD and xRGCD_CODE are still set.
                If objGUBUN6.SelectIndex = 4 Then ' 입고기준
                    ACTGB = "DYEING"
                    WDATE2 = 1
                ElseIf objGUBUN6.SelectIndex = 5 Then ' 출고기준
                    ACTGB = "BATCHING"
                    WDATE2 = 2
                ElseIf objGUBUN6.SelectIndex = 8 Then ' 출고기준
                    ACTGB = "BATCHING,DYEING"
                    WDATE2 = 2
                End If
                mPRCCD = "염색"
                xRGCD_CODE = "001"

            ElseIf objGUBUN4.SelectIndex = 3 Then                           ' 나염

                ' 나염 uses the same index table as 염색, with "PRINT" in place of "DYEING" and
                ' process code "002" instead of "001".
                If objGUBUN6.SelectIndex = 4 Then ' 입고기준
                    ACTGB = "PRINT"
                    WDATE2 = 1
                ElseIf objGUBUN6.SelectIndex = 5 Then ' 출고기준
                    ACTGB = "BATCHING"
                    WDATE2 = 2
                ElseIf objGUBUN6.SelectIndex = 8 Then ' 출고기준
                    ACTGB = "BATCHING,PRINT"
                    WDATE2 = 2
                End If

                mPRCCD = "나염"
                xRGCD_CODE = "002"

            ElseIf objGUBUN4.SelectIndex = 4 Then                           ' 가공
                ' 가공 needs no sub-choice: the activity, date kind 3 and the "ALL" process code are
                ' fixed.
                ACTGB = "가공"
                WDATE2 = 3
                mPRCCD = "가공"
                xRGCD_CODE = "ALL"

            ElseIf objGUBUN4.SelectIndex = 5 Then                           ' 검사
                ' 검사 sends an empty activity with date kind 4 and the "ALL" process code.
                ACTGB = ""
                WDATE2 = 4
                mPRCCD = "검사"
                xRGCD_CODE = "ALL"

            ElseIf objGUBUN4.SelectIndex = 6 Then                           ' 완사
                ACTGB = ""
                WDATE2 = "6"
                mPRCCD = "완성"
                ' For 완사, the process code comes from OBJPRCCD: index 1 gives "001", 2 gives "002"
                ' and 3 gives "ALL". At any other index nothing is assigned, so the class field
                ' xRGCD_CODE keeps whatever value it held before this call.
                If OBJPRCCD.SelectIndex = "1" Then
                    xRGCD_CODE = "001"
                ElseIf OBJPRCCD.SelectIndex = "2" Then
                    xRGCD_CODE = "002"
                ElseIf OBJPRCCD.SelectIndex = "3" Then
                    xRGCD_CODE = "ALL"
                End If

            ElseIf objGUBUN4.SelectIndex = 7 Then                           ' 업무
                ' 업무 is the only branch other than 편직 that sets ACT_TYPE, which it sets to "5".
                ' Its selection also changes the grid later: in the TOTAL modes it lifts the SEL 9
                ' skip, and it labels SEL 9 rows "부서합계".
                ACTGB = "" : ACT_TYPE = "5" : WDATE2 = "6" : mPRCCD = "업무" : xRGCD_CODE = "ALL"
            End If

            ' ITEMGB equals the objGUBUN2 index as text for indices 1 to 5.
            If objGUBUN2.SelectIndex = 1 Then
                '제품
                ITEMGB = "1"
            ElseIf objGUBUN2.SelectIndex = 2 Then
                '원료
                ITEMGB = "2"
            ElseIf objGUBUN2.SelectIndex = 3 Then
                '포장
                ITEMGB = "3"
            ElseIf objGUBUN2.SelectIndex = 4 Then
                '부재료
                ITEMGB = "4"
            ElseIf objGUBUN2.SelectIndex = 5 Then
                '반재)
                ITEMGB = "5"
            End If

            ' The comma list typed in objPROCESSING becomes one string in which each item is
            ' wrapped in four apostrophes. Example: "A,B" becomes ''''A'''',''''B''''. Only the
            ' whole text is trimmed, so "A, B" keeps the space as '''' B''''. An empty box sends
            ' an empty ITEMC.
            If Trim(objPROCESSING.Data) <> "" Then
                ITEMC = "''''" & Replace(Trim(objPROCESSING.Data), ",", "''''" & "," & "''''") & "''''"
            End If

            ' APGBEQUAL is "1" for the equal radio button, "2" for the except radio button, and
            ' empty when neither is checked.
            If objRdEqual.Checked = True Then
                APGBEQUAL = "1"
            ElseIf objRdExcept.Checked = True Then
                APGBEQUAL = "2"
            Else
                APGBEQUAL = ""
            End If

            ' QTYAMTCHK is "1" or "2" for indices 1 and 2 of OBJQTYAMT_CHK, and "3" for every
            ' other index, including 0.
            If OBJQTYAMT_CHK.SelectIndex = 1 Then
                QTYAMTCHK = "1"
            ElseIf OBJQTYAMT_CHK.SelectIndex = 2 Then
                QTYAMTCHK = "2"
            Else
                QTYAMTCHK = "3"
            End If

            ' Each result choice sets the keyword GUBN and a group of "1"/"0" flags. ORDER and
            ' NEED switch on GUBN1 only. In, PROD, OUT, STOCK and their NOT forms, up to
            ' NOTOUTFAIL, add GUBN2. CUNGGU, PAY, TOTAL, NOTTOTAL and the later NOT kinds switch
            ' on all five flags and APGB1To. An index with no branch leaves GUBN and every flag as
            ' an empty string.
            If objGUBUN1.SelectIndex = 1 Then                           '제품

                ' Under 완제품 the plain keywords are used. Indices 6, 9 and 11 have no branch here,
                ' so they send empty GUBN and flag values.
                If objGUBUN3.SelectIndex = 1 Then                       '완제품

                    If objGUBUN5.SelectIndex = 1 Then           ' 수주
                        GUBN = "ORDER"

                        GUBN1 = "1"
                        GUBN2 = "0"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5.SelectIndex = 2 Then       ' 수주잔량
                        GUBN = "NEED"

                        GUBN1 = "1"
                        GUBN2 = "0"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5.SelectIndex = 3 Then            ' 입고
                        GUBN = "In"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5.SelectIndex = 4 Then            ' 생산
                        GUBN = "PROD"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5.SelectIndex = 5 Then           ' 출고
                        GUBN = "OUT"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5.SelectIndex = 7 Then           ' 재고
                        GUBN = "STOCK"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5.SelectIndex = 8 Then           ' 출고
                        ' CUNGGU is the first keyword in this list that sets all five GUBN flags
                        ' and APGB1To to "1".
                        GUBN = "CUNGGU"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                    ElseIf objGUBUN5.SelectIndex = 10 Then          '재고조정
                        GUBN = "PAY"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                    ElseIf objGUBUN5.SelectIndex = 12 Then          '재고조정
                        ' TOTAL and NOTTOTAL send the same flags as PAY. Besides this, selecting
                        ' index 12 or 13 switches the grid fill below to its separate formatting
                        ' mode.
                        GUBN = "TOTAL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                        GUBN4 = "1"

                    ElseIf objGUBUN5.SelectIndex = 13 Then
                        GUBN = "NOTTOTAL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                        GUBN4 = "1"

                    End If

                ElseIf objGUBUN3.SelectIndex = 2 Then                   '미완제품

                    ' Under 미완제품, the same indices map to NOT-prefixed keywords, and indices 6, 9
                    ' and 11 add the FAIL forms. Index 10 here means NOTIPGUM, while under 완제품 it
                    ' means PAY.
                    If objGUBUN5.SelectIndex = 1 Then           ' 수주
                        GUBN = "ORDER"

                        GUBN1 = "1"
                        GUBN2 = "0"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5.SelectIndex = 2 Then       ' 수주잔량
                        GUBN = "NEED"

                        GUBN1 = "1"
                        GUBN2 = "0"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5.SelectIndex = 3 Then        ' 입고
                        GUBN = "NOTIN"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5.SelectIndex = 4 Then        ' 생산
                        GUBN = "NOTPROD"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5.SelectIndex = 5 Then        ' 출고
                        GUBN = "NOTOUT"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5.SelectIndex = 6 Then        ' 출고
                        ' NOTOUTFAIL keeps the two-flag pattern of NOTOUT, while the later FAIL
                        ' keywords switch on every flag.
                        GUBN = "NOTOUTFAIL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5.SelectIndex = 7 Then        ' 재고
                        GUBN = "STOCK"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5.SelectIndex = 8 Then        ' 출고
                        GUBN = "NOTCUNGGU"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                    ElseIf objGUBUN5.SelectIndex = 9 Then           ' 출고
                        GUBN = "NOTCUNGGUFAIL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"
                    ElseIf objGUBUN5.SelectIndex = 10 Then           ' 출고
                        GUBN = "NOTIPGUM"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"
                    ElseIf objGUBUN5.SelectIndex = 11 Then           ' 출고
                        GUBN = "NOTIPGUMFAIL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"
                    ElseIf objGUBUN5.SelectIndex = 12 Then          '재고조정
                        GUBN = "TOTAL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                        GUBN4 = "1"

                    ElseIf objGUBUN5.SelectIndex = 13 Then
                        GUBN = "NOTTOTAL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                        GUBN4 = "1"

                    End If

                End If

            ElseIf objGUBUN1.SelectIndex = 2 Then                           '원단

                ' 원단 reads its choice from objGUBUN5_1 instead of objGUBUN5, but it uses the same
                ' index-to-keyword table as 제품.
                If objGUBUN3.SelectIndex = 1 Then                         '완제품

                    If objGUBUN5_1.SelectIndex = 1 Then           ' 수주
                        GUBN = "ORDER"

                        GUBN1 = "1"
                        GUBN2 = "0"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5_1.SelectIndex = 2 Then       ' 수주잔량
                        GUBN = "NEED"

                        GUBN1 = "1"
                        GUBN2 = "0"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5_1.SelectIndex = 3 Then            ' 입고
                        GUBN = "In"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5_1.SelectIndex = 4 Then            ' 생산
                        GUBN = "PROD"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5_1.SelectIndex = 5 Then           ' 출고
                        GUBN = "OUT"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5_1.SelectIndex = 7 Then           ' 재고
                        GUBN = "STOCK"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5_1.SelectIndex = 8 Then           ' 출고
                        GUBN = "CUNGGU"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                    ElseIf objGUBUN5_1.SelectIndex = 10 Then          '재고조정
                        GUBN = "PAY"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                    ElseIf objGUBUN5_1.SelectIndex = 12 Then          '재고조정
                        GUBN = "TOTAL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                        GUBN4 = "1"

                    ElseIf objGUBUN5_1.SelectIndex = 13 Then
                        GUBN = "NOTTOTAL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                        GUBN4 = "1"

                    End If

                ElseIf objGUBUN3.SelectIndex = 2 Then                     ' 미완제품

                    If objGUBUN5_1.SelectIndex = 1 Then           ' 수주
                        GUBN = "ORDER"

                        GUBN1 = "1"
                        GUBN2 = "0"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 2 Then       ' 수주잔량
                        GUBN = "NEED"

                        GUBN1 = "1"
                        GUBN2 = "0"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 3 Then       ' 입고
                        GUBN = "NOTIN"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 4 Then       ' 생산
                        GUBN = "NOTPROD"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 5 Then        ' 출고
                        GUBN = "NOTOUT"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 6 Then        ' 출고
                        GUBN = "NOTOUTFAIL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 7 Then        ' 재고
                        GUBN = "STOCK"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "0"
                        GUBN4 = "0"
                        GUBN5 = "0"
                        APGB1To = "0"

                    ElseIf objGUBUN5_1.SelectIndex = 8 Then           ' 출고
                        GUBN = "NOTCUNGGU"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                    ElseIf objGUBUN5_1.SelectIndex = 9 Then           ' 출고
                        GUBN = "NOTCUNGGUFAIL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                    ElseIf objGUBUN5_1.SelectIndex = 10 Then           ' 출고
                        GUBN = "NOTIPGUM"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                    ElseIf objGUBUN5_1.SelectIndex = 11 Then           ' 출고
                        GUBN = "NOTIPGUMFAIL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN4 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                    ElseIf objGUBUN5_1.SelectIndex = 12 Then          '재고조정
                        GUBN = "TOTAL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                        GUBN4 = "1"

                    ElseIf objGUBUN5_1.SelectIndex = 13 Then
                        GUBN = "NOTTOTAL"

                        GUBN1 = "1"
                        GUBN2 = "1"
                        GUBN3 = "1"
                        GUBN5 = "1"
                        APGB1To = "1"

                        GUBN4 = "1"

                    End If

                End If


            ElseIf objGUBUN1.SelectIndex = 3 Then ' 원자재
                ' 원자재 has no 완제품/미완제품 split and maps only indices 1 to 5, 7, 8 and 10. Indices 12
                ' and 13 still switch the grid fill mode below, because that test reads objGUBUN5
                ' directly, but they send no keyword.
                If objGUBUN5.SelectIndex = 1 Then           ' 수주
                    GUBN = "ORDER"

                    GUBN1 = "1"
                    GUBN2 = "0"
                    GUBN3 = "0"
                    GUBN4 = "0"
                    GUBN5 = "0"
                    APGB1To = "0"

                ElseIf objGUBUN5.SelectIndex = 2 Then       ' 수주잔량
                    GUBN = "NEED"

                    GUBN1 = "1"
                    GUBN2 = "0"
                    GUBN3 = "0"
                    GUBN4 = "0"
                    GUBN5 = "0"
                    APGB1To = "0"

                ElseIf objGUBUN5.SelectIndex = 3 Then            ' 입고
                    GUBN = "In"

                    GUBN1 = "1"
                    GUBN2 = "1"
                    GUBN3 = "0"
                    GUBN4 = "0"
                    GUBN5 = "0"
                    APGB1To = "0"

                ElseIf objGUBUN5.SelectIndex = 4 Then            ' 생산
                    GUBN = "PROD"

                    GUBN1 = "1"
                    GUBN2 = "1"
                    GUBN3 = "0"
                    GUBN4 = "0"
                    GUBN5 = "0"
                    APGB1To = "0"

                ElseIf objGUBUN5.SelectIndex = 5 Then           ' 출고
                    GUBN = "OUT"

                    GUBN1 = "1"
                    GUBN2 = "1"
                    GUBN3 = "0"
                    GUBN4 = "0"
                    GUBN5 = "0"
                    APGB1To = "0"

                ElseIf objGUBUN5.SelectIndex = 7 Then           ' 재고
                    GUBN = "STOCK"

                    GUBN1 = "1"
                    GUBN2 = "1"
                    GUBN3 = "0"
                    GUBN4 = "0"
                    GUBN5 = "0"
                    APGB1To = "0"

                ElseIf objGUBUN5.SelectIndex = 8 Then           ' 출고
                    GUBN = "CUNGGU"

                    GUBN1 = "1"
                    GUBN2 = "1"
                    GUBN3 = "1"
                    GUBN4 = "1"
                    GUBN5 = "1"
                    APGB1To = "1"

                ElseIf objGUBUN5.SelectIndex = 10 Then          '재고조정
                    GUBN = "PAY"

                    GUBN1 = "1"
                    GUBN2 = "1"
                    GUBN3 = "1"
                    GUBN4 = "1"
                    GUBN5 = "1"
                    APGB1To = "1"

                End If
            End If

            ' The values are passed by position with no names. Inserting, removing or reordering
            ' one shifts every later value onto a different procedure parameter. The fixed "", "",
            ' "2" and "" literals hold their places in that order, and the first table of the
            ' returned DataSet is the only one read below.
            M_L_VAR.DS01 = M_G_DB.PrcDS(tCallProcedure, M_L_VAR.cn, objWCHK.SelectIndex _
                                        , DETL _
                                        , DETL1 _
                                        , DETLQ _
                                        , objJBGU.SelectIndex _
                                        , CFMGB _
                                        , GCODE _
                                        , CPCODE _
                                        , objDEPT.cboText.SelectedValue _
                                        , objPART.cboText.SelectedValue _
                                        , objTEAM.cboText.SelectedValue _
                                        , TEAM2 _
                                        , objPERSON.Data _
                                        , objPERSON.Code _
                                        , STNO _
                                        , PONO _
                                        , M_G_CONV.DATE2STR(objDATE.SDATE) _
                                        , M_G_CONV.DATE2STR(objDATE.EDATE) _
                                        , xR_SEL _
                                        , xRGCD_CODE _
                                        , objBUYER.Code _
                                        , objBUYER.Data _
                                        , BASESEQ _
                                        , STYLE _
                                        , "" _
                                        , "" _
                                        , "2" _
                                        , mPRCCD _
                                        , ACTGB _
                                        , ACT_TYPE _
                                        , WDATE2 _
                                        , GUBN1 _
                                        , GUBN2 _
                                        , GUBN3 _
                                        , GUBN4 _
                                        , GUBN5 _
                                        , APGB1To _
                                        , ITEMGB _
                                        , QTYAMTCHK _
                                        , vS1.ActiveSheetIndex _
                                        , GUBN _
                                        , objGUBUN3.SelectIndex _
                                        , ITEMC _
                                        , APGBEQUAL _
                                        , objOGcode.Code _
                                        , objNU.SelectIndex _
                                        , "" _
                                        , objGUBUN1.SelectIndex _
                                        , PCODE_L _
                                        , OBJVAT.SelectIndex _
                                        )


            ' With no rows, the progress panel is hidden, the grid is closed, the user is told
            ' nothing matched, and the header is still reset. The function then returns False
            ' without touching any grid rows.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                Me.ProgressBar1.Visible = False : Me.PanelP11.Visible = False : Call M_SPREAD.SPR_END(vS1)

                Call M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.") : Call HEADER_SETTING("", 0) : Return False
            Else
                ' Dsu01 and the progress maximum are both the row count plus one. Example: 120
                ' result rows give 121.
                Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count + 1
                ' The grid is hidden and its layout is suspended while rows are added one by one.
                ' Both are undone together at the end, on the success path and in the Catch block.
                vS1.Visible = False : vS1.Enabled = True : vS1.SuspendLayout() : Me.ProgressBar1.Maximum = M_L_VAR.DS01.Tables(0).Rows.Count + 1
                ' The template row pROW is cleared of data and painted white. It is then both the
                ' first output row and the formatting source copied into every added row.
                ROW = pROW : vS1.ActiveSheet.ClearRange(ROW, 0, 1, vS1.ActiveSheet.ColumnCount, True) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

                ' Grid column COL reads dataset column COL + CCOL, so grid column 1 shows the
                ' first column after SEL. Example: with SEL at index 2, grid column 1 reads column
                ' 3. The result must have at least ColumnCount - 1 columns after SEL; otherwise
                ' indexing throws and the Catch path returns False.
                CCOL = M_L_VAR.DS01.Tables(0).Columns.IndexOf("SEL")

                ' Column 0 uses the restricted merge policy, and columns 1 to 13 always merge
                ' equal adjacent values. Repeated text in those columns therefore shows as one
                ' tall cell.
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(10, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(11, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(12, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(13, MergePolicy.Always)

                ' The text cell type and the 5.5-point font are set on the template row only.
                ' Added rows receive them through the CopyRange below.
                vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = M_CTR.TextCellType1
                vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Font = New Font("굴림", 5.5)

                For Each DROW In M_L_VAR.DS01.Tables(0).Rows
                    ' The guard keeps the progress value within Maximum, because ROW counts from
                    ' pROW rather than from 0.
                    If ProgressBar1.Maximum > ROW Then ProgressBar1.Value = ROW + 1
                    ' The first result row is written into the template row itself, so it gets
                    ' sequence number 1 here instead of through the insert path.
                    If ROW = pROW Then Call M_SPREAD.setData(vS1, 0, ROW, SEQNO, "")
                    ' The number advances only on detail rows (SEL 1) whose first shown field
                    ' differs from the previous row. Example: for detail rows with first fields A,
                    ' A, B, the third row gets 2, and total rows never advance it.
                    If ROW > pROW And COMP <> Trim(DROW(CCOL + 1)) And DROW("SEL") = 1 Then SEQNO += 1

                    If ROW > pROW Then
                        ' Each later row is inserted at ROW and given the standard height. The
                        ' whole template row is copied onto it and then cleared of data only, so
                        ' it keeps the template's type, font and colours but none of its values.
                        vS1.ActiveSheet.AddRows(ROW, 1) : vS1.ActiveSheet.SetRowHeight(ROW, rHEIGHT) : vS1.ActiveSheet.CopyRange(pROW, 0, ROW, 0, 1, vS1.ActiveSheet.ColumnCount, False) : vS1.ActiveSheet.ClearRange(ROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                        Call M_SPREAD.setData(vS1, 0, ROW, SEQNO, "")
                    End If
                    ' Columns are filled left to right, so when column COL is written, cells to
                    ' its right in this row are still cleared and cells to its left already hold
                    ' this row's values.
                    For COL = 1 To vS1.ActiveSheet.ColumnCount - 1
                        ' An empty field is written as a single space rather than left blank.
                        ' Later checks on this cell therefore see non-empty text.
                        If Trim(DROW(COL + CCOL + 0)) = "" Then
                            Call M_SPREAD.setData(vS1, COL, ROW, " ")
                        ElseIf objGUBUN5.SelectIndex = 12 Or objGUBUN5.SelectIndex = 13 Or (objGUBUN5_1.SelectIndex = 12 Or objGUBUN5_1.SelectIndex = 13) Then
                            ' The header two rows above the template names the column. When it
                            ' mentions 수량 or 금액, SAVE_ROW moves to the next column, and that
                            ' column becomes the unit cell for all the columns that follow.
                            If InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "수량") >= 1 Or
                                InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "금액") >= 1 Then
                                SAVE_ROW = COL + 1
                            End If
                            If IsNumeric(DROW(COL + CCOL + 0)) Then
                                ' Sequence, S/# and 콤보 columns are written as the raw value in
                                ' black, with no thousands separator or sign handling.
                                If InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "순번") >= 1 Or InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "S/#") >= 1 _
                                                Or InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "콤보") >= 1 Then
                                    Call M_SPREAD.setData(vS1, COL, ROW, DROW(COL + CCOL + 0))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Black
                                ElseIf Not (objGUBUN4.SelectIndex <> 7 And InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "재고") = 0 And DROW("SEL") = 9) Then
                                    ' The unit test reads this row's cell at column SAVE_ROW, not
                                    ' the header. Only a YD unit there switches the number to the
                                    ' rounded "#,##0" form.
                                    If InStr(M_SPREAD.getData(vS1, SAVE_ROW, ROW), "YD") >= 1 Then
                                        If DROW(COL + CCOL + 0) < 0 Then
                                            ' In the YD form, negatives show in red. Positives
                                            ' under a header containing 미 get a leading plus and
                                            ' show in blue. Example: -1234.6 shows "-1,235" in
                                            ' red, and 1234.6 under such a header shows "+1,235"
                                            ' in blue.
                                            Call M_SPREAD.setData(vS1, COL, ROW, Trim(Format(CDec(DROW(COL + CCOL + 0)), "#,##0"))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Red
                                        ElseIf Format(CDec(DROW(COL + CCOL + 0)), "#,##0") > 0 And InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "미") >= 1 Then
                                            Call M_SPREAD.setData(vS1, COL, ROW, "+" & Trim(Format(CDec(DROW(COL + CCOL + 0)), "#,##0"))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Blue
                                        ElseIf Not (Format(CDec(DROW(COL + CCOL + 0)), "#,##0") = 0 And DROW("SEL") = 1) Then
                                            Call M_SPREAD.setData(vS1, COL, ROW, Trim(Format(CDec(DROW(COL + CCOL + 0)), "#,##0"))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Black
                                        End If
                                    ElseIf DROW(COL + CCOL + 0) < 0 Then
                                        ' Without a YD unit, the value keeps its original text,
                                        ' such as "1234.5", with no separator, but it follows the
                                        ' same sign colouring and zero rule as the YD form.
                                        Call M_SPREAD.setData(vS1, COL, ROW, Trim(DROW(COL + CCOL + 0))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Red
                                    ElseIf DROW(COL + CCOL + 0) > 0 And InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "미") >= 1 Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, "+" & DROW(COL + CCOL + 0)) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Blue
                                    ElseIf Not (DROW(COL + CCOL + 0) = 0 And DROW("SEL") = 1) Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, Trim(DROW(COL + CCOL + 0))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Black
                                    End If
                                End If
                            Else
                                ' Non-numeric values are written trimmed in every mode. No colour
                                ' is set here, so the cell keeps the template colour.
                                Call M_SPREAD.setData(vS1, COL, ROW, Trim(DROW(COL + CCOL + 0)))
                            End If
                        ElseIf objGUBUN5.SelectIndex = 6 Or objGUBUN5.SelectIndex = 9 Or objGUBUN5.SelectIndex = 11 Or (objGUBUN5_1.SelectIndex = 6 Or objGUBUN5_1.SelectIndex = 9 Or objGUBUN5_1.SelectIndex = 11) Then
                            ' In the FAIL modes (index 6, 9 or 11), the unit comes from the header
                            ' row directly above the template, not from SAVE_ROW. Every positive
                            ' value gets a plus sign and blue colour, whatever the header says.
                            If IsNumeric(DROW(COL + CCOL + 0)) Then
                                If InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "순번") >= 1 Or InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "S/#") >= 1 Or InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "콤보") >= 1 Then
                                    Call M_SPREAD.setData(vS1, COL, ROW, DROW(COL + CCOL + 0))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Black
                                ElseIf InStr(M_SPREAD.getData(vS1, COL, pROW - 1), "YD") >= 1 Then
                                    ' Example in this mode: 2500.4 in a YD column shows "+2,500"
                                    ' in blue. A value that rounds to 0 is left empty on a detail
                                    ' row.
                                    If Format(CDec(DROW(COL + CCOL + 0)), "#,##0") < 0 Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, Trim(Format(CDec(DROW(COL + CCOL + 0)), "#,##0"))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Red
                                    ElseIf Format(CDec(DROW(COL + CCOL + 0)), "#,##0") > 0 Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, "+" & Trim(Format(CDec(DROW(COL + CCOL + 0)), "#,##0"))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Blue
                                    ElseIf Not (Format(CDec(DROW(COL + CCOL + 0)), "#,##0") = 0 And DROW("SEL") = 1) Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, Trim(Format(CDec(DROW(COL + CCOL + 0)), "#,##0"))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Black
                                    End If
                                    ' The FAIL and default modes right-align each numeric cell
                                    ' they format here, while the TOTAL branch leaves alignment to
                                    ' the template.
                                    vS1.ActiveSheet.Cells(ROW, COL, ROW, COL).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                                Else
                                    ' The non-YD cell is written as the raw value, so decimals
                                    ' stay as they came from the query.
                                    If DROW(COL + CCOL + 0) < 0 Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, DROW(COL + CCOL + 0)) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Red
                                    ElseIf DROW(COL + CCOL + 0) > 0 Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, "+" & DROW(COL + CCOL + 0)) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Blue
                                    ElseIf Not (DROW(COL + CCOL + 0) = 0 And DROW("SEL") = 1) Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, DROW(COL + CCOL + 0)) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Black
                                    End If
                                    vS1.ActiveSheet.Cells(ROW, COL, ROW, COL).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                                End If
                            Else
                                Call M_SPREAD.setData(vS1, COL, ROW, Trim(DROW(COL + CCOL + 0)))
                            End If
                        Else
                            ' The default mode handles every other result choice, where headers
                            ' may use two rows. The sequence-column test also checks the header
                            ' three rows above the template.
                            If IsNumeric(DROW(COL + CCOL + 0)) Then
                                If InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "순번") >= 1 Or InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "S/#") >= 1 Or InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "콤보") >= 1 Or _
                                InStr(M_SPREAD.getData(vS1, COL, pROW - 3), "순번") >= 1 Or InStr(M_SPREAD.getData(vS1, COL, pROW - 3), "S/#") >= 1 Or InStr(M_SPREAD.getData(vS1, COL, pROW - 3), "콤보") >= 1 Then
                                    Call M_SPREAD.setData(vS1, COL, ROW, DROW(COL + CCOL + 0))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Black
                                ElseIf InStr(M_SPREAD.getData(vS1, COL, pROW - 1), "YD") >= 1 Then
                                    ' A plus sign and blue colour need a header containing 미 two
                                    ' rows up, or 차이 three rows up. Other positives stay black.
                                    ' Example: 300 under a 차이 header shows "+300".
                                    If Format(CDec(DROW(COL + CCOL + 0)), "#,##0") < 0 Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, Trim(Format(CDec(DROW(COL + CCOL + 0)), "#,##0"))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Red
                                    ElseIf Format(CDec(DROW(COL + CCOL + 0)), "#,##0") > 0 And (InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "미") >= 1 Or InStr(M_SPREAD.getData(vS1, COL, pROW - 3), "차이") >= 1) Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, "+" & Trim(Format(CDec(DROW(COL + CCOL + 0)), "#,##0"))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Blue
                                    ElseIf Not (Format(CDec(DROW(COL + CCOL + 0)), "#,##0") = 0 And DROW("SEL") = 1) Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, Trim(Format(CDec(DROW(COL + CCOL + 0)), "#,##0"))) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Black
                                    End If
                                    vS1.ActiveSheet.Cells(ROW, COL, ROW, COL).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                                Else
                                    ' For non-YD values, the plus test also looks at the header of
                                    ' the column to the left. This lets a value column whose 미
                                    ' label sits over its neighbour still get the plus sign.
                                    If DROW(COL + CCOL + 0) < 0 Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, DROW(COL + CCOL + 0)) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Red
                                    ElseIf DROW(COL + CCOL + 0) > 0 And (InStr(M_SPREAD.getData(vS1, COL, pROW - 2), "미") >= 1 Or InStr(M_SPREAD.getData(vS1, COL - 1, pROW - 2), "미") >= 1 Or InStr(M_SPREAD.getData(vS1, COL, pROW - 3), "차이") >= 1) Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, "+" & DROW(COL + CCOL + 0)) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Blue
                                    ElseIf Not (DROW(COL + CCOL + 0) = 0 And DROW("SEL") = 1) Then
                                        Call M_SPREAD.setData(vS1, COL, ROW, DROW(COL + CCOL + 0)) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).ForeColor = Color.Black
                                    End If
                                    vS1.ActiveSheet.Cells(ROW, COL, ROW, COL).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                                End If
                            Else
                                ' Trimmed text is written here as well, so leading spaces from the
                                ' query never reach the grid.
                                Call M_SPREAD.setData(vS1, COL, ROW, Trim(DROW(COL + CCOL + 0)))
                            End If
                        End If
                    Next

                    ' SEL 2 rows label column 5 according to the active sheet: 팀계 on sheet 2, 과계
                    ' on sheet 3, 담당계 on sheet 4 and S/#계 on sheet 5. Other sheets get only the
                    ' colour, with the data value left in place.
                    If Trim(DROW("SEL")) = "2" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 5, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT1_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 5, ROW, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        ' 각 총계 '팀계', '과계', '담당계' 표시
                        If vS1.ActiveSheetIndex = 2 Then
                            Call M_SPREAD.setData(vS1, 5, ROW, "팀계", "")
                        ElseIf vS1.ActiveSheetIndex = 3 Then
                            Call M_SPREAD.setData(vS1, 5, ROW, "과계", "")
                        ElseIf vS1.ActiveSheetIndex = 4 Then
                            Call M_SPREAD.setData(vS1, 5, ROW, "담당계", "")
                        ElseIf vS1.ActiveSheetIndex = 5 Then
                            Call M_SPREAD.setData(vS1, 5, ROW, "S/#계", "")
                        End If
                    ElseIf Trim(DROW("SEL")) = "3" Then
                        ' SEL 3 rows are labelled 계, in column 5 on sheet 1 and in column 4 on
                        ' every other sheet. The colour runs from that column to the end,
                        ' overwriting the data value there.
                        If vS1.ActiveSheetIndex = 1 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 5, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT4
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 5, ROW, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                            Call M_SPREAD.setData(vS1, 5, ROW, "계") ' 소계 
                        Else
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 4, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT4
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 4, ROW, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                            Call M_SPREAD.setData(vS1, 4, ROW, "계") ' 소계 
                        End If
                    ElseIf Trim(DROW("SEL")) = "4" Then
                        ' Total rows move their label further left as the level rises: SEL 4 uses
                        ' column 3, SEL 6 column 2, and SEL 8 and 9 column 1. Each colour band
                        ' starts at its label column.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 3, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT1
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 3, ROW, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        Call M_SPREAD.setData(vS1, 3, ROW, "소 계") ' 소계 
                    ElseIf Trim(DROW("SEL")) = "6" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 2, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT2
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 2, ROW, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        Call M_SPREAD.setData(vS1, 2, ROW, "합 계") ' 총합 
                    ElseIf Trim(DROW("SEL")) = "8" Then
                        ' The grand total row (SEL 8) is coloured from column 0. Its sequence
                        ' number is replaced with spaces, so it does not repeat or merge with
                        ' detail numbers.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT3
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 1, ROW, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        Call M_SPREAD.setData(vS1, 0, ROW, "       ")
                        Call M_SPREAD.setData(vS1, 1, ROW, "전체합계") ' 전체총합 
                    ElseIf Trim(DROW("SEL")) = "9" Then
                        ' SEL 9 rows get a different run of spaces in column 0 from SEL 8 rows.
                        ' Their label is 부서합계 under 업무 and 분류합계 for every other 공정.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT6
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 1, ROW, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        Call M_SPREAD.setData(vS1, 0, ROW, "         ")
                        If objGUBUN4.SelectIndex = 7 Then
                            Call M_SPREAD.setData(vS1, 1, ROW, "부서합계") ' 전체총합 
                        Else
                            Call M_SPREAD.setData(vS1, 1, ROW, "분류합계") ' 전체총합 
                        End If
                    End If
                    ' COMP takes this row's first shown field after the row is finished. The next
                    ' row's sequence test therefore always compares with its direct predecessor.
                    COMP = Trim(DROW(CCOL + 1))
                    ' Every PAGE_MAX_ROW rows the current block closes, and on even-numbered
                    ' blocks a space is appended to column 0. Example: with pROW 5 and
                    ' PAGE_MAX_ROW 40, rows 5 to 44 get the space when ROW is 44, and rows 45 to
                    ' 84 are rewritten unchanged. Equal numbers on either side of a boundary then
                    ' differ in text, so they do not merge across it.
                    If ROW > pROW And (((ROW - pROW + 1) Mod PAGE_MAX_ROW) = 0) Then
                        Dim xSpace As String = ""
                        If SIGN Mod 2 = 0 Then
                            xSpace = " "
                            For MSEQ = ROW1 To ROW
                                Call M_SPREAD.setData(vS1, 0, MSEQ, M_SPREAD.getData(vS1, 0, MSEQ) & xSpace)
                            Next
                        Else
                            For MSEQ = ROW1 To ROW
                                Call M_SPREAD.setData(vS1, 0, MSEQ, M_SPREAD.getData(vS1, 0, MSEQ))
                            Next
                        End If
                        ROW1 = ROW + 1
                        SIGN = SIGN + 1
                    End If
                    ROW = ROW + 1
                Next
                ' After the loop, ROW is one past the last row, so the still-open block runs from
                ' ROW1 to ROW - 1. If the last row closed a block, ROW1 equals ROW and nothing is
                ' rewritten.
                If ROW > pROW Then
                    Dim xSpace As String = ""
                    If SIGN Mod 2 = 0 Then
                        xSpace = " "
                        For MSEQ = ROW1 To ROW - 1
                            Call M_SPREAD.setData(vS1, 0, MSEQ, M_SPREAD.getData(vS1, 0, MSEQ) & xSpace)
                        Next
                    Else
                        For MSEQ = ROW1 To ROW - 1
                            Call M_SPREAD.setData(vS1, 0, MSEQ, M_SPREAD.getData(vS1, 0, MSEQ))
                        Next
                    End If
                    ROW1 = ROW + 1
                    SIGN = SIGN + 1
                End If

                ' Heights are set again for every filled row from the template down, so rows
                ' touched after insertion all end at rHEIGHT.
                For ROW = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                    vS1.ActiveSheet.SetRowHeight(ROW, rHEIGHT)
                Next

                ' The header is reset only after all rows are written, and before the grid is
                ' shown again.
                Call HEADER_SETTING("", 0)
                ' The progress panel is hidden, the suspended layout is resumed, and the grid is
                ' enabled, shown and closed, mirroring the setup at the start of the fill.
                Me.ProgressBar1.Visible = False : Me.PanelP11.Visible = False : vS1.ResumeLayout(True) : vS1.Enabled = True : vS1.Visible = True : Call M_SPREAD.SPR_END(vS1)
                Return True
            End If
        Catch ex As Exception
            ' Any exception is logged and returns False. The progress panel is hidden and
            ' the grid is shown again with its layout resumed.
            Me.ProgressBar1.Visible = False : Me.PanelP11.Visible = False : vS1.ResumeLayout(True) : vS1.Enabled = True : vS1.Visible = True : Call M_SPREAD.SPR_END(vS1)
            Call M_CTR.MsgLogBox(ex) : Return False
        End Try
    End Function
#End Region
End Class
