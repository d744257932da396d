' Sets up a stock-survey report screen on a FarPoint spread. Choosing a report loads its XML
' layout, resets the data rows from pROW, reshapes the header spans and writes the grouping column
' caption. Changing the location combo toggles the process and TMS filters and rebuilds the
' header. The window title is shared state: the report handler sets it, and COL_SET and the span
' layout read it back, so the title must be set before they run. xREPORT_NAME, also set by the
' report handler, is the key form_print_setting_VS1 looks up to fill the shared PrintInfo before
' attaching it to the active sheet.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Misc
Partial Public Class P_RPT_REALSTOCK_NEW
    Inherits B_PFP1

    ''' <summary>
    ''' One PrintInfo kept for the form; each settings call overwrites its properties and assigns it
    ''' to the active sheet again.
    ''' </summary>
    Private pi As New PrintInfo

    ''' <summary>
    ''' Set by objReportindexchanger; names both the XML layout file and the T_REPORT row read for
    ''' print settings.
    ''' </summary>
    Dim xREPORT_NAME As String = ""

    Private Sub form_print_setting_VS1()
        ' Any exception is shown, and a failure keeps the old print settings.
        Try
            ''# 인쇄 환경 설정            
            ''-----------------------------------------
            ''리포트 세팅 READ
            ''-----------------------------------------
            Dim iREPORT_CNT As Boolean = T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ")
            ' False means no matching report row, so the method returns before touching pi and the
            ' sheet keeps whatever PrintInfo it had.
            If iREPORT_CNT = False Then Return
            ''-----------------------------------------

            Dim smartRules As New SmartPrintRulesCollection()
            ' Smart print first tries scaling from 1.0 down to 0.1 in steps of 0.01, then best-fit
            ' columns, then landscape.
            smartRules.Add(New ScaleRule(ResetOption.None, 1.0F, 0.1F, 0.01F))
            smartRules.Add(New BestFitColumnRule(ResetOption.None))
            smartRules.Add(New LandscapeRule(ResetOption.None)) ''# 자동용지방향

            pi.SmartPrintRules = smartRules

            With pi
                .ZoomFactor = 1.0F

                .FirstPageNumber = 1
               
                .PrintType = FarPoint.Win.Spread.PrintType.All
                .PageOrder = PrintPageOrder.OverThenDown

                .BestFitCols = False
                .BestFitRows = False

                ' A start and end of -1 leave the page range open, so every page prints.
                .PageStart = -1
                .PageEnd = -1


                ' 미리보기
                .Preview = True


                .ShowBorder = False
                .ShowGrid = False
                .ShowColor = True
                .ShowShadows = True

                .ShowColumnHeader = PrintHeader.Hide
                .ShowRowHeader = PrintHeader.Hide
                .ShowColumnFooter = PrintHeader.Inherit
                .ShowColumnFooterEachPage = True
                .ShowTitle = PrintTitle.Inherit
                .ShowSubtitle = PrintTitle.Inherit
                .ShowPrintDialog = False

                .UseMax = True

                ' 스마트프린트
                .UseSmartPrint = True


                '' 윗쪽 여백
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                '' 아래 여백
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                ' Rows 0 through this report value repeat on each page, since RepeatRowStart is
                ' set to 0 below.
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND


                .Opacity = 255
                .PrintNotes = PrintNotes.None
                .PrintShapes = True
                ' -1 for both column bounds means no columns repeat.
                .RepeatColStart = -1
                .RepeatColEnd = -1
                .RepeatRowStart = 0
                ' With UseSmartPrint on, output is fitted to one page wide while up to 100 pages
                ' tall are allowed.
                .SmartPrintPagesTall = 100
                .SmartPrintPagesWide = 1

                .HeaderHeight = -1
                .FooterHeight = 10

                .PrintToPdf = False
                .PdfWriteMode = PdfWriteMode.[New]
                .PdfWriteTo = PdfWriteTo.File

                .Orientation = T_REPORT.D_REPORT.ORIENTATION
                .Centering = T_REPORT.D_REPORT.CENTERING

                ' FarPoint footer codes: right aligned, font size 7, current page /p and page
                ' count /pc, giving for example "Page No : 2 of 5".
                .Footer = "/r /fz""7"" Page No :  /p of /pc"

                ' This later assignment overrides the False set above, so the print dialog is
                ' shown.
                .ShowPrintDialog = True

            End With
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi

        Catch ex As Exception
            MsgLogBox(ex)

        End Try
    End Sub

    ''' <summary>
    ''' First data row. The caption goes at pROW - 2 (16), and rows 1 to pROW - 4 (14) are the
    ''' narrow spacer rows; it is reset to 18 on each report load.
    ''' </summary>
    Dim pROW = 18
    Dim rHEIGHT_Head = 15, rHEIGHT = 13
    Dim TextCellType1 As New FarPoint.Win.Spread.CellType.TextCellType
    ''' <summary>
    ''' Ten flags (indices 0 to 9) handed to HEADER_SETTING when the location changes.
    ''' </summary>
    Dim H_FLAG(9) As Integer

    Dim STNO As String = "", PONO As String = "", SPNAME As String = "", CPNAME As String = ""
    ''' <summary>
    ''' Grouping captions chosen by COL_SET from the window title; they keep their previous value
    ''' when the title matches no grouping.
    ''' </summary>
    Dim mCOL_TEXT() As String = {}, mCOL_TEXT2() As String = {}
    Public Sub New()

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

    End Sub


    Private Sub objLOC_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objLOC.cboTextSelectedIndexChanged
        ' With no data source bound, the process picker and flags are left as they are.
        If IsNothing(objLOC.cboText.DataSource) = False Then
            ' SelectedIndex is an Integer, so each string is converted to a number for the
            ' comparison: "011" matches index 11. Both branches clear the process code and the six
            ' objprccd flags and differ only in whether the process picker is shown.
            If objLOC.cboText.SelectedIndex = "000" Or objLOC.cboText.SelectedIndex = "001" Or objLOC.cboText.SelectedIndex = "002" Or _
                objLOC.cboText.SelectedIndex = "003" Or objLOC.cboText.SelectedIndex = "004" Or objLOC.cboText.SelectedIndex = "005" Or _
                 objLOC.cboText.SelectedIndex = "006" Or objLOC.cboText.SelectedIndex = "007" Or objLOC.cboText.SelectedIndex = "008" Or _
                 objLOC.cboText.SelectedIndex = "011" Or objLOC.cboText.SelectedIndex = "013" Or objLOC.cboText.SelectedIndex = "014" Then ''자동창고ㅐ
                objSTOCK_GONGJUNG.Visible = False : objSTOCK_GONGJUNG.Code = "" : objSTOCK_GONGJUNG.Data = ""
                objprccd(0) = False
                objprccd(1) = False
                objprccd(2) = False
                objprccd(3) = False
                objprccd(4) = False
                objprccd(5) = False
            Else
                objSTOCK_GONGJUNG.Visible = True : objSTOCK_GONGJUNG.Code = "" : objSTOCK_GONGJUNG.Data = ""
                objprccd(0) = False
                objprccd(1) = False
                objprccd(2) = False
                objprccd(3) = False
                objprccd(4) = False
                objprccd(5) = False
            End If
        End If

        ' This sits outside the DataSource check, so the TMS fields follow the index even before
        ' the combo is bound; only index 1 shows them.
        If objLOC.cboText.SelectedIndex = "001" Then ''자동창고ㅐ
            OBJTMS_NO.Visible = True : OBJTMS_STYLE.Visible = True : OBJTMS_YCODE.Visible = True : OBJTMS_GCODE.Visible = True
        Else
            OBJTMS_NO.Visible = False : OBJTMS_STYLE.Visible = False : OBJTMS_YCODE.Visible = False : OBJTMS_GCODE.Visible = False
        End If

        ' The caption is rewritten and the XML and header rebuilt for the new location, using
        ' header mode 1 with H_FLAG.
        COL_SET()
        SET_XML(True)
        HEADER_SETTING("", 1, H_FLAG)
    End Sub

    Private Sub objReportindexchanger(ByVal sender As Object, ByVal e As System.EventArgs) Handles OBJREPORT.SelectIndexChange

        Dim fileName As String = ""

        '' '##################################################################
        If OBJREPORT.SelectIndex = 1 Then
            ' Only index 1 uses the process layout; every other index loads the general one.
            xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_YARN_NEW_GONGJUNG"
        Else
            xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_YARN_NEW"
        End If

        ' Indexes outside 1 to 5 leave the title unchanged, yet the title still decides the span
        ' layout here and the caption in COL_SET.
        If OBJREPORT.SelectIndex = 1 Then
            Me.Text = "실물재고조사표_속지_공정별" & " [" & Me.Name & "]"
        ElseIf OBJREPORT.SelectIndex = 2 Then
            Me.Text = "실물재고조사표_속지_업체별" & " [" & Me.Name & "]"
        ElseIf OBJREPORT.SelectIndex = 3 Then
            Me.Text = "실물재고조사표_속지_바이어별" & " [" & Me.Name & "]"
        ElseIf OBJREPORT.SelectIndex = 4 Then
            Me.Text = "실물재고조사표_속지_부서별" & " [" & Me.Name & "]"
        ElseIf OBJREPORT.SelectIndex = 5 Then
            Me.Text = "실물재고조사표_속지_벤더별" & " [" & Me.Name & "]"
        End If

        ' Without the REPORT_XML folder nothing is loaded and the sheet stays as it was.
        If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then
            fileName = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

            If fileName = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If

            fileName = fileName & ".xml"
            OpenSpreadFile(fileName)

            ' Row pROW loses only its data and keeps its formatting, while every row after it is
            ' cleared including formatting.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)  ''# 그 이후 행을 전부 삭제

            pROW = 18
            ''''''''''''''''''''''''''''''''''

            If vS1.ActiveSheet.RowCount < pROW + 1 Then
                ' Runs only when the layout has fewer than 19 rows: 11 rows are inserted at the
                ' top and filled by copying from row 1.
                vS1.ActiveSheet.AddRows(0, 11)
                vS1.ActiveSheet.CopyRange(1, 0, 0, 0, 11, 1, True)
                ''헥심...2번째 줄을 복사 한다...
            End If

            Dim tr As Integer = 0
            ' Header band: row 0 is 14 high and rows 1 to 14 are 6 high.
            vS1.ActiveSheet.SetRowHeight(0, 14)
            For tr = 1 To pROW - 4
                vS1.ActiveSheet.SetRowHeight(tr, 6)
            Next

            ' The process layout is one column narrower at the left. Its labels span 2 columns and
            ' the large block starts at column 2, 8 wide; otherwise the labels span 3 columns and
            ' the block starts at column 3, 9 wide.
            If InStr(Me.Text, "공정") >= 1 Then

                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 0, 1, 2)
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 0, 1, 2)
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(14, 0, 1, 2)
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 3, 1, 1) '' 출고십자

                vS1.ActiveSheet.CopyRange(13, 3, 9, 2, 1, 1, False)

                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 2, 3, 8)
                ' The sign box is moved only when the layout has a shape named rectangle1.
                If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                    vS1.ActiveSheet.GetShape("rectangle1").Top = SignBoxTopMargin
                End If
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 0, 1, 3)
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 0, 1, 3)
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(14, 0, 1, 3)
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 5, 1, 1)

                vS1.ActiveSheet.CopyRange(13, 5, 9, 3, 1, 1, False)
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 3, 3, 9)

                If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                    vS1.ActiveSheet.GetShape("rectangle1").Top = SignBoxTopMargin
                End If
            End If

            ' Header mode 0 with no flags here, unlike the location handler; COL_SET runs after
            ' the header, so the caption is written last.
            HEADER_SETTING("", 0, Nothing)
            COL_SET()
        End If
    End Sub
    Private Sub COL_SET()
        ' Suffixes are tested in this order and the first match wins.
        If InStr(Me.Text, "_벤더별") >= 1 Then
            mCOL_TEXT = New String() {"벤더"}

        ElseIf InStr(Me.Text, "_바이어별") >= 1 Then
            mCOL_TEXT = New String() {"바이어"}

        ElseIf InStr(Me.Text, "_부서별") >= 1 Then
            mCOL_TEXT = New String() {"부서"}

        ElseIf InStr(Me.Text, "_업체별") >= 1 Then
            mCOL_TEXT = New String() {"업체"}

        ElseIf InStr(Me.Text, "_공정별") >= 1 Then
            mCOL_TEXT = New String() {"공정"}
            ' Only the process report fills mCOL_TEXT2, and only that branch reads it.
            mCOL_TEXT2 = New String() {"부서"} ''기존에는 바이어 이나 부서 로 바뀜
        End If

        Dim c As Integer

        ' Non-process reports write mCOL_TEXT with 1 and pROW - 2 (16). The process report writes
        ' mCOL_TEXT2 with 3 instead, looping over mCOL_TEXT's length, which is one entry, the same
        ' as mCOL_TEXT2.
        If InStr(Me.Text, "_공정별") < 1 Then
            For c = 0 To mCOL_TEXT.Length - 1
                setData(vS1, 1, pROW - 2, mCOL_TEXT(c), "", False)

            Next
        End If

        If InStr(Me.Text, "_공정별") >= 1 Then
            For c = 0 To mCOL_TEXT.Length - 1
                setData(vS1, 3, pROW - 2, mCOL_TEXT2(c), "", False)

            Next
        End If


    End Sub
    Dim BEF_SHEET_INDEX As Integer = 0

    ''' <summary>
    ''' Top position given to the rectangle1 shape after each report load.
    ''' </summary>
    Dim SignBoxTopMargin As Integer = 35
End Class
