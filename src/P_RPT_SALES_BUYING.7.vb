' Relabels the header captions of the vS1 spread report to match the current filter selections,
' and prepares the print settings for that spread. COL_SET reads the selected indexes of the
' objGUBUN combos and OBJQTYAMT_CHK. It then rewrites text in the header row at pROW - 2 (pROW - 3
' in one branch), first by substring replacement across columns and then by overwriting the
' rightmost columns with a fixed caption set. form_print_setting_VS1 loads the stored layout for
' xREPORT_NAME through T_REPORT, combines it with fixed options in the shared pi object, and
' attaches pi to the active sheet. COL_SET only edits captions already present in vS1, so it has
' an effect only after those header rows are filled.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Partial Public Class P_RPT_SALES_BUYING
    Inherits Calvenex.B_PFP1

    Dim PRGTAG As String = ""

    ''' <summary>
    ''' Shared PrintInfo that form_print_setting_VS1 fills and assigns to the active sheet; every
    ''' call reconfigures this same instance.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' pROW anchors the header rows that COL_SET edits: with pROW = 18, captions are read and
    ''' written in spread row 16, the white-text case also recolors row 17, and the sales-company
    ''' rename in one branch uses row 15.
    ''' </summary>
    Dim pROW = 18, PAGE_MAX_ROW = 60, NUMCOL As Integer = 0, rHEIGHT = 10, COL() As Integer = {}, mCOL_TEXT() As String = {}
    Dim tCallProcedure As String = ""
    Dim title As String = ""
    Dim xR_SEL As String = "SB_AMT"
    Dim xRGCD_CODE As String = ""
    Dim STNO As String = ""
    Dim PONO As String = ""
    Dim FLAG01 As String = "KNITTING"
    ''' <summary>
    ''' Declared with upper bound 15, so it holds 16 elements, indexes 0 through 15.
    ''' </summary>
    Dim H_FLAG(15) As Integer
    Dim clickCount As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Rewrites header captions of the active sheet according to the combo selections. It does
    ''' simple find-and-replace passes over columns 1 to the last column, then, for the objGUBUN1
    ''' index 2 and 3 layouts, lays a fixed caption array over the rightmost columns.
    ''' </summary>
    Private Sub COL_SET()
        ' i is the read position in strCAP and starts at 0. Only one of the two strCAP loops can
        ' run per call, because they sit in mutually exclusive branches, so i is never reused.
        Dim i = 0, j, k As Integer
        ' a/b/c are search texts and d/e/f their replacements. strCAP stays Nothing unless one of
        ' the branches below assigns it, and the later loops check for that.
        Dim a As String = "", b As String = "", c As String = "", d As String = "", e As String = "", f As String = "", strCAP() As String
        Dim G_FLAG As String = ""

        '-2는 소계단 명수 찾기 +2는 제목 2줄
        a = "오더" : d = "수주"
        ' b, c, e and f get values only when objGUBUN4 is at index 2; otherwise they keep their
        ' initial values.
        If objGUBUN4.SelectIndex = 2 Then '원사별 제외
            b = "원사,원단명" : e = "원단명" : c = "콤보명" : f = "칼라명"
        End If


        ' This pass starts at column 1, so column 0 is never touched, and it replaces the text in
        ' every matching column rather than stopping at the first match.
        For k = 1 To vS1.ActiveSheet.ColumnCount - 1
            If InStr(M_SPREAD.getData(vS1, k, pROW - 2), a, CompareMethod.Binary) >= 1 Then
                M_SPREAD.setData(vS1, k, pROW - 2, Replace(M_SPREAD.getData(vS1, k, pROW - 2), a, d), "", False)
            End If
            If InStr(M_SPREAD.getData(vS1, k, pROW - 2), b, CompareMethod.Binary) >= 1 Then
                M_SPREAD.setData(vS1, k, pROW - 2, Replace(M_SPREAD.getData(vS1, k, pROW - 2), b, e), "", False)
            End If
            If InStr(M_SPREAD.getData(vS1, k, pROW - 2), c, CompareMethod.Binary) >= 1 Then
                M_SPREAD.setData(vS1, k, pROW - 2, Replace(M_SPREAD.getData(vS1, k, pROW - 2), c, f), "", False)
            End If
        Next

        ' Only indexes 1, 2 and 3 of objGUBUN1 change anything further. Any other index leaves the
        ' captions as the first pass made them.
        If objGUBUN1.SelectIndex = 1 Then

            If objGUBUN3.SelectIndex = 2 Then
                ' A match on either objGUBUN5 or objGUBUN5_1 selects the pair, and the first true
                ' test in this chain wins. Index 3 on objGUBUN5_1 is checked before index 4 on
                ' objGUBUN5.
                If objGUBUN5.SelectIndex = 3 Or objGUBUN5_1.SelectIndex = 3 Then
                    a = "필요" : d = "출고"
                ElseIf objGUBUN5.SelectIndex = 4 Or objGUBUN5_1.SelectIndex = 4 Then
                    a = "생산지시" : d = "입고"
                ElseIf objGUBUN5.SelectIndex = 5 Or objGUBUN5_1.SelectIndex = 5 Then
                    a = "출고지시" : d = "생산"
                ElseIf objGUBUN5.SelectIndex = 8 Or objGUBUN5_1.SelectIndex = 8 Then
                    a = "수주" : d = "출고"
                ElseIf objGUBUN5.SelectIndex = 10 Or objGUBUN5_1.SelectIndex = 10 Then
                    a = "수주" : d = "청구"
                End If

                ' Exit For limits the replacement to the leftmost column whose caption contains
                ' the search text.
                For k = 1 To vS1.ActiveSheet.ColumnCount - 1
                    If InStr(M_SPREAD.getData(vS1, k, pROW - 2), a, CompareMethod.Binary) >= 1 Then
                        M_SPREAD.setData(vS1, k, pROW - 2, Replace(M_SPREAD.getData(vS1, k, pROW - 2), a, d), "", False)
                        Exit For
                    End If
                Next
            End If


            a = "업체" : d = "매출업체"

            For k = 1 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, k, pROW - 2), a, CompareMethod.Binary) >= 1 Then
                    ' Unlike the other passes, this writes d as the whole caption instead of
                    ' replacing only the matching substring.
                    M_SPREAD.setData(vS1, k, pROW - 2, d, "", False)
                    Exit For
                End If
            Next
        ElseIf objGUBUN1.SelectIndex = 2 Then
            If objGUBUN2.SelectIndex = 1 Then
                a = "매입업체" : d = "영업부서"
            ElseIf objGUBUN2.SelectIndex = 2 Then
                a = "매입업체" : d = "바이어"
            ElseIf objGUBUN2.SelectIndex = 3 Then
                a = "매입업체" : d = "벤더"
            ElseIf objGUBUN2.SelectIndex = 5 Then
                a = "매입업체" : d = "매출업체"
            End If

            For k = 1 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, k, pROW - 2), a, CompareMethod.Binary) >= 1 Then
                    M_SPREAD.setData(vS1, k, pROW - 2, Replace(M_SPREAD.getData(vS1, k, pROW - 2), a, d), "", False)
                    Exit For
                End If
            Next


            ' Quantity layouts (OBJQTYAMT_CHK index 1) list every caption twice, so each measure
            ' spans two columns; amount layouts list it once. For example, index 3 gives 12
            ' quantity captions against 6 amount captions.
            If objGUBUN5_1.SelectIndex = 3 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    If objGUBUN3.SelectIndex = 1 Then

                        strCAP = {"필요량", "필요량", "입고량", "입고량", "반품량", "반품량", "입고량계", "입고량계", "입고량누계", "입고량누계", "미입고량", "미입고량"}
                    Else
                        strCAP = {"출고량", "출고량", "입고량", "입고량", "반품량", "반품량", "입고량계", "입고량계", "입고량누계", "입고량누계", "미입고량", "미입고량"}
                    End If
                Else
                    If objGUBUN3.SelectIndex = 1 Then
                        strCAP = {"필요금", "입고금", "반품금", "입고금계", "입고금누계", "미입고금"}
                    Else
                        strCAP = {"출고금", "입고금", "반품금", "입고금계", "입고금누계", "미입고금"}
                    End If
                End If
            ElseIf objGUBUN5_1.SelectIndex = 4 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    If objGUBUN3.SelectIndex = 1 Then

                        strCAP = {"생산지시량", "생산지시량", "생산량", "생산량", "불량", "불량", "생산량계", "생산량계", "생산량누계", "생산량누계", "미생산량", "미생산량"}
                    Else
                        strCAP = {"입고량", "입고량", "생산량", "생산량", "불량", "불량", "생산량계", "생산량계", "생산량누계", "생산량누계", "미생산량", "미생산량"}
                    End If
                Else
                    If objGUBUN3.SelectIndex = 1 Then
                        strCAP = {"생산지시금", "생산금", "불량금", "생산금계", "생산금누계", "미생산금"}
                    Else
                        strCAP = {"입고금", "생산금", "불량금", "생산금계", "생산금누계", "미생산금"}
                    End If
                End If
            ElseIf objGUBUN5_1.SelectIndex = 5 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    If objGUBUN3.SelectIndex = 1 Then

                        strCAP = {"출고지시량", "출고지시량", "출고량", "출고량", "반입량", "반입량", "출고량계", "출고량계", "출고량누계", "출고량누계", "미출고량", "미출고량"}
                    Else

                        strCAP = {"생산량", "생산량", "출고량", "출고량", "반입량", "반입량", "출고량계", "출고량계", "출고량누계", "출고량누계", "미출고량", "미출고량"}
                    End If
                Else
                    If objGUBUN3.SelectIndex = 1 Then
                        strCAP = {"출고지시금", "출고금", "반입금", "출고금계", "출고금누계", "미출고금"}
                    Else
                        strCAP = {"생산금", "출고금", "반입금", "출고금계", "출고금누계", "미출고금"}
                    End If
                End If
            ElseIf objGUBUN5_1.SelectIndex = 7 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    If objGUBUN3.SelectIndex = 1 Then

                        strCAP = {"전일재고량", "전일재고량", "입고량", "입고량", "사용량", "사용량", "LOSS량", "LOSS량", "처리량", "처리량", "재고량", "재고량"}
                    Else

                        strCAP = {"전일재고량", "전일재고량", "입고량", "입고량", "사용량", "사용량", "LOSS량", "LOSS량", "처리량", "처리량", "재고량", "재고량"}
                    End If
                Else
                    If objGUBUN3.SelectIndex = 1 Then
                        strCAP = {"전일재고금", "입고금", "사용금", "LOSS금", "처리금", "재고금"}
                    Else
                        strCAP = {"전일재고금", "입고금", "사용금", "LOSS금", "처리금", "재고금"}
                    End If
                End If
            ElseIf objGUBUN5_1.SelectIndex = 8 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    If objGUBUN3.SelectIndex = 1 Then

                        strCAP = {"작지량", "작지량", "전일청구량", "전일청구량", "청구량", "청구량", "청구량누계", "청구량누계", "미청구량", "미청구량"}
                    ElseIf objGUBUN3.SelectIndex = 2 Then


                        strCAP = {"출고량", "출고량", "전일청구량", "전일청구량", "청구량", "청구량", "청구량누계", "청구량누계", "미청구량", "미청구량"}
                    End If
                Else
                    If objGUBUN3.SelectIndex = 1 Then
                        strCAP = {"작지금", "전일청구금", "청구금", "청구금누계", "미청구금"}
                    Else
                        strCAP = {"출고금", "전일청구금", "청구금", "청구금누계", "미청구금"}
                    End If
                End If
            ElseIf objGUBUN5_1.SelectIndex = 9 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    ' Indexes 9 and 11 fill strCAP only when objGUBUN3 is at index 2, in both the
                    ' quantity and the amount branch.
                    If objGUBUN3.SelectIndex = 2 Then


                        strCAP = {"정상미청구량", "정상미청구량", "당월미청구량", "당월미청구량", "장기미청구량", "장기미청구량", "악성미청구량", "악성미청구량", "미청구량계", "미청구량계"}
                    End If
                Else
                    If objGUBUN3.SelectIndex = 2 Then
                        strCAP = {"정상미청구금", "당월미청구금", "장기미청구금", "악성미청구금", "미청구금계"}
                    End If
                End If
            ElseIf objGUBUN5_1.SelectIndex = 10 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    If objGUBUN3.SelectIndex = 1 Then

                        strCAP = {"작지량", "작지량", "전일지급량", "전일지급량", "지급량", "지급량", "지급량누계", "지급량누계", "미지급량", "미지급량"}
                    Else

                        strCAP = {"청구량", "청구량", "전일지급량", "전일지급량", "지급량", "지급량", "지급량누계", "지급량누계", "미지급량", "미지급량"}
                    End If

                    ' G_FLAG is set only for quantity layouts of indexes 10 and 11. It makes the
                    ' caption loop below paint those header cells white.
                    G_FLAG = "1"
                Else

                    If objGUBUN3.SelectIndex = 1 Then
                        strCAP = {"작지금", "전일지급금", "지급금", "지급금누계", "미지급금"}
                    Else
                        strCAP = {"청구금", "전일지급금", "지급금", "지급금누계", "미지급금"}
                    End If
                End If
            ElseIf objGUBUN5_1.SelectIndex = 11 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    If objGUBUN3.SelectIndex = 2 Then


                        strCAP = {"정상미지급량", "정상미지급량", "당월미지급량", "당월미지급량", "장기미지급량", "장기미지급량", "악성미지급량", "악성미지급량", "미지급량계", "미지급량계"}
                    End If

                    G_FLAG = "1"
                Else
                    If objGUBUN3.SelectIndex = 2 Then
                        strCAP = {"정상미지급금", "당월미지급금", "장기미지급금", "악성미지급금", "미지급금계"}
                    End If
                End If
            End If

            ' The captions are right-aligned to the sheet. With 20 columns and 12 captions, j runs
            ' from 8 to 19, and strCAP(0) lands in column 8 while strCAP(11) lands in column 19.
            If Not strCAP Is Nothing Then
                For j = vS1.ActiveSheet.ColumnCount - strCAP.Length To vS1.ActiveSheet.ColumnCount - 1
                    M_SPREAD.setData(vS1, j, pROW - 2, strCAP(i), "", False)
                    If G_FLAG = "1" Then
                        ' Both caption rows, pROW - 2 and pROW - 1, of each overwritten column get
                        ' white text.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 2, j).ForeColor = Color.White
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 1, j).ForeColor = Color.White
                    End If
                    i = i + 1
                Next
            End If
        ElseIf objGUBUN1.SelectIndex = 3 Then
            If objGUBUN2.SelectIndex = 1 Then
                a = "매출업체" : d = "영업부서"
            ElseIf objGUBUN2.SelectIndex = 2 Then
                a = "매출업체" : d = "바이어"
            ElseIf objGUBUN2.SelectIndex = 3 Then
                a = "매출업체" : d = "벤더"
            End If

            For k = 1 To vS1.ActiveSheet.ColumnCount - 1
                ' This branch searches the row above the other branches (pROW - 3) for the
                ' sales-company caption, and it changes only the first match.
                If InStr(M_SPREAD.getData(vS1, k, pROW - 3), a, CompareMethod.Binary) >= 1 Then
                    M_SPREAD.setData(vS1, k, pROW - 3, Replace(M_SPREAD.getData(vS1, k, pROW - 3), a, d), "", False)
                    Exit For
                End If
            Next

            ' Here the caption set depends on objGUBUN5 alone, whereas the index 2 branch used
            ' objGUBUN5_1.
            If objGUBUN5.SelectIndex = 2 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    strCAP = {"필요량", "필요량", "필요량누계", "필요량누계", "필요량", "필요량", "필요량누계", "필요량누계", "차이량", "차이량", "차이량누계", "차이량누계"}
                Else
                    strCAP = {"필요금", "필요금누계", "필요금", "필요금누계", "차이금", "차이금누계"}
                End If
            ElseIf objGUBUN5.SelectIndex = 3 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    strCAP = {"입고량", "입고량", "입고량누계", "입고량누계", "입고량", "입고량", "입고량누계", "입고량누계", "차이량", "차이량", "차이량누계", "차이량누계"}
                Else
                    strCAP = {"입고금", "입고금누계", "입고금", "입고금누계", "차이금", "차이금누계"}
                End If
            ElseIf objGUBUN5.SelectIndex = 4 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    strCAP = {"생산량", "생산량", "생산량누계", "생산량누계", "생산량", "생산량", "생산량누계", "생산량누계", "차이량", "차이량", "차이량누계", "차이량누계"}
                Else
                    strCAP = {"생산금", "생산금누계", "생산금", "생산금누계", "차이금", "차이금누계"}
                End If
            ElseIf objGUBUN5.SelectIndex = 5 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    strCAP = {"출고량", "출고량", "출고량누계", "출고량누계", "출고량", "출고량", "출고량누계", "출고량누계", "차이량", "차이량", "차이량누계", "차이량누계"}
                Else
                    strCAP = {"출고금", "출고금누계", "출고금", "출고금누계", "차이금", "차이금누계"}
                End If
            ElseIf objGUBUN5.SelectIndex = 7 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    ' Index 7 uses a shorter set (6 quantity or 3 amount captions), so fewer
                    ' trailing columns are overwritten.
                    strCAP = {"재고량", "재고량", "재고량", "재고량", "차이량", "차이량"}
                Else
                    strCAP = {"재고금", "재고금", "차이금"}
                End If
            ElseIf objGUBUN5.SelectIndex = 8 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    strCAP = {"청구량", "청구량", "청구량누계", "청구량누계", "청구량", "청구량", "청구량누계", "청구량누계", "차이량", "차이량", "차이량누계", "차이량누계"}
                Else
                    strCAP = {"청구금", "청구금누계", "청구금", "청구금누계", "차이금", "차이금누계"}
                End If
            ElseIf objGUBUN5.SelectIndex = 10 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    strCAP = {"입금량", "입금량", "입금량누계", "입금량누계", "지급량", "지급량", "지급량누계", "지급량누계", "차이량", "차이량", "차이량누계", "차이량누계"}
                    ' Only the quantity variant of index 10 turns the header text white in this
                    ' branch.
                    G_FLAG = "1"
                Else
                    strCAP = {"입금", "입금누계", "지급금", "지급금누계", "차이금", "차이금누계"}
                End If
            ElseIf objGUBUN5.SelectIndex = 1 Then
                If OBJQTYAMT_CHK.SelectIndex = 1 Then
                    strCAP = {"수주량", "수주량", "수주량누계", "수주량누계", "작지량", "작지량", "작지량누계", "작지량누계", "차이량", "차이량", "차이량누계", "차이량누계"}
                Else
                    strCAP = {"수주금", "수주금누계", "작지금", "작지금누계", "차이금", "차이금누계"}
                End If
            End If

            If Not strCAP Is Nothing Then
                ' Same right-aligned write as the earlier loop: the last strCAP.Length columns
                ' receive the captions in order.
                For j = vS1.ActiveSheet.ColumnCount - strCAP.Length To vS1.ActiveSheet.ColumnCount - 1
                    M_SPREAD.setData(vS1, j, pROW - 2, strCAP(i), "", False)
                    If G_FLAG = "1" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 2, j).ForeColor = Color.White
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 1, j).ForeColor = Color.White
                    End If
                    i = i + 1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Configures pi from the stored report record plus fixed options and attaches it to vS1's
    ''' active sheet. Any exception is passed to MsgLogBox instead of being raised.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try
            'Print Option

            If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ") = False Then
                ' If no stored report matches xREPORT_NAME, the method leaves both pi and the
                ' sheet's print settings unchanged. Single quotes in the name are doubled before
                ' it is put into the WHERE clause.
                Exit Sub
            End If

            Dim smartPrint As New SmartPrintRulesCollection()
            ' The scale rule tries factors from 1.0 down to 0.1 in steps of 0.01 when fitting a
            ' page.
            smartPrint.Add(New ScaleRule(ResetOption.AllPerPage, 1.0F, 0.1F, 0.01F))
            smartPrint.Add(New BestFitColumnRule(ResetOption.AllPerPage))
            smartPrint.Add(New LandscapeRule(ResetOption.AllPerPage))
            pi.SmartPrintRules = smartPrint


            With pi

                .ZoomFactor = 1.0
                .FirstPageNumber = 1
                .PrintType = FarPoint.Win.Spread.PrintType.All '인쇄유형
                .PageOrder = FarPoint.Win.Spread.PrintPageOrder.OverThenDown '페이지 방향
                .BestFitCols = False '스프레드창에 폭을 조절하여 출력여부
                .BestFitRows = False '스프레드창에 높이을 조절하여 출력여부
                .PageStart = -1
                .PageEnd = -1
                .Preview = True '프리뷰 옵션
                .ShowBorder = False
                .ShowGrid = False
                .ShowColor = True
                .ShowShadows = True
                .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.AllPages
                .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.AllPages
                .ShowColumnFooter = FarPoint.Win.Spread.PrintHeader.Blank
                .ShowColumnFooterEachPage = True
                .ShowTitle = FarPoint.Win.Spread.PrintTitle.FirstPage
                .ShowSubtitle = FarPoint.Win.Spread.PrintTitle.FirstPage
                .ShowPrintDialog = False '프린트 다이어로그 출력
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows 0 through the stored RepeatRowEnd repeat at the top of each printed page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 100
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.Overwrite
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.SaveDialog

                ' Top and bottom margins, repeat rows, orientation and centering come from
                ' T_REPORT.D_REPORT, read after the search above succeeded.
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                .Orientation = T_REPORT.D_REPORT.ORIENTATION  '출력물 방향 2 가로
                .Centering = T_REPORT.D_REPORT.CENTERING

                'LEFT & RIGHT마진 최대로 하고싶으면 => DEFAUT 50, 50
                .Margin.Right = 15 '우측 여백
                ' Left and right margins are fixed at 15 and ignore the stored record.
                .Margin.Left = 15

                ' FarPoint header/footer codes: /r right-aligns the text, /fz sets the font size
                ' to 7, and /p inserts the page number.
                .Footer = "/r /fz""7"" Page No : /p"



                ' This overrides the False set earlier in the block, so the print dialog is shown.
                .ShowPrintDialog = True

            End With

            ' The settings take effect only once pi is assigned to the active sheet. Changes made
            ' to pi after this line also reach that sheet, because it is the same instance.
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi

        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

End Class
