' Builds a spreadsheet report in vS1. The form title sets a mode in xSUB_GUBUN and a template in
' xREPORT_NAME; FORM_INIT opens that template and labels its quantity headers, and btnSearch_Click
' checks the style filter through DATA_CHECK before DATA_SEARCH01 runs the mode's procedure and
' writes one sheet row per result row from row pROW down. HEADER_SETTING and LEFT_HEADER_SET
' refill the title and the fifteen lines above the grid. The dept, part and team combos cascade,
' each choice refilling or clearing the next level, and PRCCDChange switches mode by changing
' Me.Text and calling the Load handler again.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Public Class P_RPT_ORDER_REMAINDER_DELI
    ''' <summary>
    ''' Result row count plus one from the last search; when it is above 10000, DATA_SEARCH01 also
    ''' starts the PRG_SET progress display.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Copied from cPRGTAG at load and written back into cPRGTAG by LEFT_HEADER_SET just before the
    ''' business-unit header line is built from it.
    ''' </summary>
    Dim PRGTAG As String = ""
    ''' <summary>
    ''' One PrintInfo instance for the form; form_print_setting_VS1 fills it and assigns it to the
    ''' active sheet before each print.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Template file name without extension, looked up under REPORT_XML beside the executable; the
    ''' same name is the key passed to SEARCH_REPORT for stored print settings.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' pROW is the template data row: DATA_SEARCH01 writes the first result row there and copies
    ''' its format to every later row, while rows pROW - 1 and pROW - 2 hold the column headers that
    ''' the colouring and week checks read. xSUB_GUBUN is the mode chosen from the form title.
    ''' </summary>
    Dim tSCOL = 0, tECOL = 0, xSUB_GUBUN = "", pROW = 18
    ''' <summary>
    ''' Eighteen-element arrays (indexes 0 to 17), re-dimensioned to zeroes at the start of each
    ''' search.
    ''' </summary>
    Dim xQTY_1(17) As Double, xQTY_2(17) As Double, xQTY_3(17) As Double, xQTY_T(17) As Double, xQTY_KR(17) As Double, xQTY_VN(17) As Double, xQTY_GT(17) As Double
    Dim SHEET_INDEX As Object
    ''' <summary>
    ''' Row height given to each data row added during a search, and again to all rows from pROW to
    ''' the last non-empty row once the search finishes.
    ''' </summary>
    Dim rHEIGHT As Object = 10
    ''' <summary>
    ''' mCOL_TEXT starts empty (upper bound -1, length 0), so the header loops that write it do
    ''' nothing unless REM or REM_WEEK2 assigned the four labels. NUMCOL is the first column whose
    ''' header row contains 량; the labels go at NUMCOL, NUMCOL + 2, NUMCOL + 4 and NUMCOL + 6.
    ''' </summary>
    Dim mCOL_TEXT(-1) As String, NUMCOL As Integer = 0
    ''' <summary>
    ''' Set to 1 by PRCCDChange before it reloads the form. Load then picks the WEEK2 template
    ''' without the _PRCCD suffix, FORM_INIT switches to sheet 0 and shows the period controls for
    ''' modes other than REM, and the choice of initial lookup changes.
    ''' </summary>
    Dim JUMP_CHECK As Integer = 0
    ''' <summary>
    ''' Keeps Load from resetting objDATE after the first time, so the reloads started by
    ''' PRCCDChange keep the date the user chose.
    ''' </summary>
    Dim DATE_CHECK As Integer = 0
    ''' <summary>
    ''' Top position given to the rectangle1 shape that carries the signature image, in both the
    ''' Pub.NAT 3 branch and the other one.
    ''' </summary>
    Dim SignBoxTopMargin As Integer = 35
    ''' <summary>
    ''' Maps the untouched form title to a template and mode before the title gets its ' [Name]'
    ''' suffix. PRCCDChange sets Me.Text and calls this handler again, so the Select Case must come
    ''' first; a title that matches no case, such as one still carrying the suffix, leaves the
    ''' previous template and mode in place.
    ''' </summary>
    Private Sub P_RPT_ORDER_REMAINDER_DELI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case Me.Text
            Case "오더 잔량 납기일(전체)"
                xREPORT_NAME = "F_RPT_REMAINDER_ORDER_ALL"
                xSUB_GUBUN = "REM"
            Case "오더 잔량 납기일 세부(전체)"
                xREPORT_NAME = "F_RPT_REMAINDER_ORDER_WEEK"
                xSUB_GUBUN = "REM_WEEK"
            Case "오더 잔량 납기일(주)"
                ' The WEEK2 template without the _PRCCD suffix is used only when this handler is
                ' reached through PRCCDChange with JUMP_CHECK already set to 1.
                If JUMP_CHECK = 1 Then
                    xREPORT_NAME = "F_RPT_REMAINDER_ORDER_WEEK2"
                Else
                    xREPORT_NAME = "F_RPT_REMAINDER_ORDER_WEEK2_PRCCD"
                End If

                xSUB_GUBUN = "REM_WEEK2"
        End Select

        Me.Text = Me.Text & " [" & Name & "]"

        PRGTAG = cPRGTAG
        ' The date filter is switched on and locked, so DATA_SEARCH01 takes its date range from
        ' OBJDELI_COMBO instead of the fixed wide fallback range, and the period controls stay
        ' visible through OBJNDATE_CHK_CheckedChanged.
        OBJNDATE_CHK.Checked = True

        OBJNDATE_CHK.Enabled = False
        ' FORM_INIT must run before DATA_INIT, because it opens the template into which
        ' HEADER_SETTING then writes the title and left header lines.
        FORM_INIT()
        DATA_INIT()
        If DATE_CHECK = 0 Then
            objDATE.SDATE = STR2DATE(Pub.DAT)
            DATE_CHECK = 1
        End If
    End Sub
    ''' <summary>
    ''' Held as a string but compared with numbers such as 15 and 16 throughout the file; it starts
    ''' as 1 and is assigned in PRCCDChange.
    ''' </summary>
    Private PRCCD As String = "1"
    ''' <summary>
    ''' Filled by DATA_CHECK from objSTYLE: PONO is passed to each report procedure, and STNO
    ''' appears in the title after S# when a style is entered.
    ''' </summary>
    Private STNO As String = ""
    Private PONO As String = ""

    ''' <summary>
    ''' Opens the template for xREPORT_NAME and prepares it: clears the data row, cuts the sheet
    ''' down to headers plus one template row, inserts the header block, places the signature image,
    ''' labels the quantity headers, runs the first period lookup for the mode and passes the header
    ''' rows through WORDCONV_LAN. Everything after the toolbar and condition-panel setup is skipped
    ''' when the REPORT_XML folder does not exist.
    ''' </summary>
    Private Sub FORM_INIT()

        ' Toolbar Setting
        TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True})

        grpCondHide(New Control() {vS1})

        grpCond.Visible = False

        ' The option group is locked with its first option selected, which makes DATA_SEARCH01
        ' send SETT and xOUT as 1.
        OBJPSEL.Enabled = False

        OBJPSEL(0) = True

        Dim path As String = "", xuser As String = ""

        Dim count As Integer = 0

        If System.IO.Directory.Exists(Application.StartupPath & "\" & "REPORT_XML\") = True Then
            path = Application.StartupPath & "\" & "REPORT_XML\" & xREPORT_NAME

            If path = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If

            path = path & ".xml"

            ' Open errors are shown by OpenSpreadFile and not raised, so the steps below then run
            ' on whatever the spreadsheet already held.
            OpenSpreadFile(path)

            ' The first ClearRange empties only the values of row pROW (data-only flag True); the
            ' second removes values and formatting from the rows below, except the last two
            ' columns; then the row count drops to pROW + 1 so only headers and the template row
            ' remain.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)

            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount - 2, False)

            vS1.ActiveSheet.RowCount = pROW + 1

            ' For any mode other than REM, a JUMP_CHECK of 1 switches to sheet 0 and shows the
            ' period selector and combo here.
            If JUMP_CHECK = 1 And xSUB_GUBUN <> "REM" Then

                vS1.ActiveSheetIndex = 0
                OBJDELI_STAN.Visible = True
                OBJDELI_COMBO.Visible = True

            End If

            ' Ten rows are inserted at the top for the header block. LEFT_HEADER_SET later writes
            ' fifteen lines into column 0 of rows 0 to 14, which is why exactly those rows get the
            ' small heights below: 12 for row 0 and 6 for rows 1 to 14. The copy and clear that
            ' follow act on column 0 of rows 0 to 9 only.
            vS1.ActiveSheet.AddRows(0, 10)

            vS1.ActiveSheet.CopyRange(10, 0, 0, 0, 10, 1, True)
            vS1.ActiveSheet.ClearRange(0, 0, 10, 1, True)

            vS1.ActiveSheet.SetRowHeight(0, 12)
            vS1.ActiveSheet.SetRowHeight(1, 6)
            vS1.ActiveSheet.SetRowHeight(2, 6)
            vS1.ActiveSheet.SetRowHeight(3, 6)
            vS1.ActiveSheet.SetRowHeight(4, 6)
            vS1.ActiveSheet.SetRowHeight(5, 6)
            vS1.ActiveSheet.SetRowHeight(6, 6)
            vS1.ActiveSheet.SetRowHeight(7, 6)
            vS1.ActiveSheet.SetRowHeight(8, 6)
            vS1.ActiveSheet.SetRowHeight(9, 6)
            vS1.ActiveSheet.SetRowHeight(10, 6)
            vS1.ActiveSheet.SetRowHeight(11, 6)
            vS1.ActiveSheet.SetRowHeight(12, 6)
            vS1.ActiveSheet.SetRowHeight(13, 6)
            vS1.ActiveSheet.SetRowHeight(14, 6)

            vS1.TabStripInsertTab = False

            ' When Pub.NAT is 3, rectangle1 gets the Vietnamese signature image here; for other
            ' values its picture is set after the headers further down. In both cases the shape
            ' ends up at SignBoxTopMargin.
            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                If Pub.NAT = "3" Then
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = System.Drawing.Image.FromFile(Application.StartupPath & "/" & "SIGN_VIET.PNG")
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                Else
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                End If
            End If

            ' 열 머리 배열
            If xSUB_GUBUN = "REM" Or xSUB_GUBUN = "REM_WEEK2" Then
                mCOL_TEXT = {"작지오더량", "실제 생산량", "작지 생산량", "잔량"}
            End If

            ' REM works on the whole period here, so the period selector is fixed at index 2,
            ' which OBJDELI_STAN_SelectIndexChange maps to ALL, and then locked.
            If xSUB_GUBUN = "REM" Then
                OBJDELI_STAN.SelectIndex = 2
                OBJDELI_STAN.Enabled = False
            End If

            ' Finds the first column whose header row (pROW - 2) contains 량 and stores it in
            ' NUMCOL; the check after the count exits on that first match. If no column matches,
            ' NUMCOL keeps its earlier value, 0 on first load. Example: a match in column 5 puts
            ' the four labels in columns 5, 7, 9 and 11.
            Dim xCNT As Integer = 0

            For intCount = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(getData(vS1, intCount, pROW - 2), "량") > 0 Then
                    xCNT = xCNT + 1
                    NUMCOL = intCount
                    If xCNT > 0 Then Exit For
                End If
            Next

            For intCount = 0 To mCOL_TEXT.Length - 1
                setData(vS1, NUMCOL + (intCount * 2), pROW - 2, mCOL_TEXT(intCount))
            Next

            ' The initial lookup depends on the mode and JUMP_CHECK: REM and the jumped REM_WEEK2
            ' load the ALL list at index 2, plain REM_WEEK2 loads the WEEK list at index 1, and
            ' REM_WEEK loads ALL and then locks the selector. REM with JUMP_CHECK 1 matches no
            ' branch, so no lookup runs.
            If xSUB_GUBUN = "REM" And JUMP_CHECK = 0 Then
                OBJDELI_STAN.SelectIndex = 2
                Call SEARCH_DELI("ALL")
            ElseIf xSUB_GUBUN = "REM_WEEK2" And JUMP_CHECK = 0 Then
                OBJDELI_STAN.SelectIndex = 1
                Call SEARCH_DELI("WEEK")
            ElseIf xSUB_GUBUN = "REM_WEEK2" And JUMP_CHECK = 1 Then
                OBJDELI_STAN.SelectIndex = 2
                Call SEARCH_DELI("ALL")
            ElseIf xSUB_GUBUN = "REM_WEEK" And JUMP_CHECK = 0 Then
                If Not OBJDELI_STAN.SelectIndex = 2 Then
                    OBJDELI_STAN.SelectIndex = 2
                End If
                Call SEARCH_DELI("ALL")
                OBJDELI_STAN.Enabled = False
            End If

            ' Runs after the labels and lookups so the header texts just written in rows pROW - 1
            ' and pROW - 2 also pass through WORDCONV_LAN; a cell in row pROW - 1 is skipped when
            ' getData returns Nothing.
            For intCount = 0 To vS1.ActiveSheet.ColumnCount - 1
                If Not IsNothing(getData(vS1, intCount, pROW - 1)) Then
                    setData(vS1, intCount, pROW - 1, WORDCONV_LAN(getData(vS1, intCount, pROW - 1)))
                End If
                setData(vS1, intCount, pROW - 2, WORDCONV_LAN(getData(vS1, intCount, pROW - 2)))
            Next

            ' For Pub.NAT values other than 3, SIGN.PNG is loaded from the startup folder;
            ' Image.FromFile throws when that file is absent.
            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) And Pub.NAT <> "3" Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = System.Drawing.Image.FromFile(Application.StartupPath & "/" & "SIGN.PNG")
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            End If

        End If

    End Sub

    ''' <summary>
    ''' Single path for period-list changes; CALC_DELI receives the WEEK or ALL selector and the
    ''' OBJDELI_COMBO control whose value DATA_SEARCH01 and LEFT_HEADER_SET later split on ~.
    ''' </summary>
    Private Sub SEARCH_DELI(ByVal SEL As String)

        CALC_DELI(SEL, OBJDELI_COMBO)

    End Sub

    ''' <summary>
    ''' Called from Load after FORM_INIT: JDATE_SET runs first, then HEADER_SETTING writes the title
    ''' and the left header lines for the still empty report.
    ''' </summary>
    Private Sub DATA_INIT()

        JDATE_SET()

        HEADER_SETTING("")

    End Sub

    ''' <summary>
    ''' Resets the sheet to headers plus the template row, writes the quantity labels again, and
    ''' searches only when DATA_CHECK accepts the style filter; both paths reach the toolbar reset
    ''' through the SEARCH_END label.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        vS1.ActiveSheet.RowCount = pROW + 1

        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)

        ' REM_WEEK reopens its template on every search because DATA_SEARCH01 inserts four columns
        ' per extra week in that mode; reloading drops the columns added by the previous search
        ' before new ones are built, and the header block and signature are set up again as in
        ' FORM_INIT.
        If xSUB_GUBUN = "REM_WEEK" Then

            Dim path As String = "", xuser As String = ""

            xREPORT_NAME = "F_RPT_REMAINDER_ORDER_WEEK"

            If System.IO.Directory.Exists(Application.StartupPath & "\" & "REPORT_XML\") = False Then Exit Sub

            path = Application.StartupPath & "\" & "REPORT_XML\" & xREPORT_NAME

            If path = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If

            path = path & ".xml"

            OpenSpreadFile(path)

            vS1.ActiveSheet.AddRows(0, 10)

            vS1.ActiveSheet.CopyRange(10, 0, 0, 0, 10, 1, True)
            vS1.ActiveSheet.ClearRange(0, 0, 10, 1, True)

            vS1.ActiveSheet.SetRowHeight(0, 12)
            vS1.ActiveSheet.SetRowHeight(1, 6)
            vS1.ActiveSheet.SetRowHeight(2, 6)
            vS1.ActiveSheet.SetRowHeight(3, 6)
            vS1.ActiveSheet.SetRowHeight(4, 6)
            vS1.ActiveSheet.SetRowHeight(5, 6)
            vS1.ActiveSheet.SetRowHeight(6, 6)
            vS1.ActiveSheet.SetRowHeight(7, 6)
            vS1.ActiveSheet.SetRowHeight(8, 6)
            vS1.ActiveSheet.SetRowHeight(9, 6)
            vS1.ActiveSheet.SetRowHeight(10, 6)
            vS1.ActiveSheet.SetRowHeight(11, 6)
            vS1.ActiveSheet.SetRowHeight(12, 6)
            vS1.ActiveSheet.SetRowHeight(13, 6)
            vS1.ActiveSheet.SetRowHeight(14, 6)

            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                If Pub.NAT = "3" Then
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = System.Drawing.Image.FromFile(Application.StartupPath & "/" & "SIGN_VIET.PNG")
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                Else
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                End If
            End If

            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) And Pub.NAT <> "3" Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = System.Drawing.Image.FromFile(Application.StartupPath & "/" & "SIGN.PNG")
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            End If
        End If

        Dim j = 0

        ' Template reloads and earlier searches may have overwritten the header row, so the four
        ' labels are written again at NUMCOL + 0, 2, 4 and 6.
        For intCount = 0 To mCOL_TEXT.Length - 1
            setData(vS1, NUMCOL + (intCount * 2), pROW - 2, mCOL_TEXT(intCount))
        Next

        ' A False from DATA_CHECK skips the search but still reaches the toolbar reset below.
        If DATA_CHECK() = False Then GoTo SEARCH_END

        DATA_SEARCH01()

SEARCH_END:
        TLS_SET(tlsMain, , {False, False, False, False, True})
    End Sub

    ''' <summary>
    ''' Shared handler for the title buttons of the four lookup controls; sender tells which lookup
    ''' dialog to open.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles objGCODE.btnTitleClick, _
            objPERSON.btnTitleClick, objSTYLE.btnTitleClick, _
            objBUYER.btnTitleClick

        '***************************************************************************
        '사용방법: 구분 버튼이 Click 되었을 때 작동하는 프로세스 구현
        '***************************************************************************
        If sender.Equals(objGCODE.btnTitle) = True Then
            ' A new group code makes the dept, part and team lists stale, so all three are unbound
            ' and the dept list is rebuilt; part and team refill only once a dept is chosen.
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") = True Then

                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing

                KEY_COUNT_DEPT()

            End If
        End If

        If sender.Equals(objPERSON.btnTitle) = True Then Call OBJ_SANO(objPERSON, Keys.F1, "2")


        If sender.Equals(objSTYLE.btnTitle) = True Then Call OBJ_STYLE(objSTYLE)


        If sender.Equals(objBUYER.btnTitle) = True Then Call OBJ_BUYER(objBUYER)

    End Sub
    ''' <summary>
    ''' Handles key presses in the four lookup text boxes; the group-code box reopens its lookup
    ''' and, when a code is accepted, rebuilds the dept list the same way the title-button handler
    ''' does.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles objGCODE.txtTextKeyDown, _
            objPERSON.txtTextKeyDown, _
            objSTYLE.txtTextKeyDown, _
             objBUYER.txtTextKeyDown

        '***************************************************************************
        '사용방법: 구분박스에서 KEY_DOWN code "값"을 받아와 Search_Code로 보낸후 결과값을 받아 보여준다
        '***************************************************************************

        If sender.Equals(objGCODE.txtText) Then

            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") = True Then

                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing

                KEY_COUNT_DEPT()

            End If

        End If

        ' Checked on every key press from any of the four boxes: once the group code is empty, the
        ' cascading lists and the person box are cleared so no stale filter reaches the search.
        If objGCODE.Code = "" Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            objPERSON.Data = ""
        End If

        If sender.Equals(objPERSON.txtText) Then
            Call OBJ_SANO(objPERSON, Keys.F1, "2")
        End If


        If sender.Equals(objSTYLE.txtText) Then
            Call OBJ_STYLE(objSTYLE)
        End If

        If sender.Equals(objBUYER.txtText) Then
            Call OBJ_BUYER(objBUYER)
        End If

    End Sub

    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown

        vS_KeyDown(vS1, sender, e)

    End Sub

    ''' <summary>
    ''' Turns the third toolbar flag on while the grid has focus; vS1_LostFocus turns it back off.
    ''' </summary>
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        If vS1.ActiveSheet.ActiveRow.Index = -1 Then
        End If

        TLS_SET(tlsMain, , {False, False, True, False, True})

    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        TLS_SET(tlsMain, , {False, False, False, False, True})

    End Sub
    ''' <summary>
    ''' Runs the mode's stored procedure and turns its first result table into sheet rows from pROW,
    ''' each new row copying the template row's format. Per row it maps result columns after SEL to
    ''' sheet columns, colours signed numbers, numbers groups in column 0, styles subtotal rows by
    ''' their SEL code and marks 60-row blocks; afterwards it sets merges, spans and shortened
    ''' labels. Returns False when there is no data or an error occurs, True otherwise.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean

        Dim xSEL_VAL As String, xWEEKEND As String

        Try

            vS1.Enabled = False
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            Dim ROW As DataRow = Nothing, i As Integer = 0, ii As Integer = 0, iii As Integer = 0, intTAG1 As Integer = 1, intTAG3 As Integer = 0, xTag As Integer = 0, xRow As Integer = 0, xCOUNT As Integer = 0, intROW As Integer = pROW, ROW_1 = 0, ROW_2 = 0, vROW As Integer = pROW, vTAG As Integer = 0, xCNT As Integer = 0, SETT = "0", SAMF = "0", xOUT = "0", intCNT As Integer = 0, xSORT As String = "", xVAL As String = "", cellborder As FarPoint.Win.ComplexBorder

            ' The four normal sides are 1-pixel gray and NEW_light2 is a 2-pixel red side.
            ' ComplexBorder takes left, top, right, bottom, so NEW_border has a red bottom edge
            ' and NEW_border2 a red top edge.
            Dim light As New FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim dark As New FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim dark2 As New FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim light2 As New FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim NEW_light2 As New FarPoint.Win.ComplexBorderSide(Color.Red, 2, Drawing2D.DashStyle.Solid)
            Dim border1 As New FarPoint.Win.ComplexBorder(dark, light, dark2, light2)
            Dim NEW_border As New FarPoint.Win.ComplexBorder(dark, light, dark2, NEW_light2)
            Dim NEW_border2 As New FarPoint.Win.ComplexBorder(dark, NEW_light2, dark2, light2)

            tSCOL = 5 : tECOL = 14

            ReDim xQTY_1(17), xQTY_2(17), xQTY_3(17), xQTY_T(17), xQTY_KR(17), xQTY_VN(17), xQTY_GT(17)

            ' SETT and xOUT become 1 when the first option is selected and SAMF when the second
            ' is; all three go to the procedures as strings.
            If OBJPSEL(0) = True Then
                SETT = "1"
                xOUT = "1"
            End If
            If OBJPSEL(1) = True Then
                SAMF = "1"
            End If

            vS1.Sheets(vS1.ActiveSheetIndex).Columns(0, vS1.ActiveSheet.ColumnCount - 1).CellPadding.Top = 1

            ' The combo value holds a range as start~end; for example A~B gives xSORT A and xVAL
            ' B. A value without ~ makes xVALUE(1) fail and the search ends in the Catch. With the
            ' checkbox off, a fixed wide range is used instead.
            If OBJNDATE_CHK.Checked = True Then
                Dim xVALUE() As String : xVALUE = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
                xSORT = xVALUE(0) : xVAL = xVALUE(1)
            Else
                xSORT = "2001-01-01"
                xVAL = "2100-12-31"
            End If

            Cursor = Cursors.WaitCursor

            Dim xPERSON = "" : If objPERSON.Code = "" Then xPERSON = "" Else xPERSON = objPERSON.Code

            ' Name columns 1 and 2 get a read-only, wrapping, shrink-to-fit text type while the
            ' rest of the template row uses TextCellType1; later rows take these types when they
            ' copy row pROW.
            Dim txt_STYLE As New FarPoint.Win.Spread.CellType.TextCellType

            With txt_STYLE
                .ShrinkToFit = True
                .Static = True
                .ReadOnly = True
                .WordWrap = True
            End With

            vS1.ActiveSheet.Cells(pROW, 0, pROW, 0).CellType = TextCellType1
            vS1.ActiveSheet.Cells(pROW, 3, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1
            vS1.ActiveSheet.Cells(pROW, 1, pROW, 2).CellType = txt_STYLE

            ' Each mode calls its own procedure; REM_WEEK and REM_WEEK2 also pass the xSORT and
            ' xVAL range, and all three pass objDATE.SDATE twice as the date parameters.
            If xSUB_GUBUN = "REM" Then

                DS01 = PrcDS("[USP_RPT_PROCESSING_LIST_N_REMAINDER_DELI_NEW2_1_VER2]", cn, DATE2STR(objDATE.SDATE),
                          DATE2STR(objDATE.SDATE), SETT, SAMF, xOUT, "1", objBUYER.Code, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue,
                          objTEAM.cboText.SelectedValue, objPERSON.Code, PONO)
            ElseIf xSUB_GUBUN = "REM_WEEK" Then
                DS01 = PrcDS("[USP_RPT_PROCESSING_LIST_N_REMAINDER_DELI_NEW2_2_VER2]", cn, DATE2STR(objDATE.SDATE),
                          DATE2STR(objDATE.SDATE), xSORT, xVAL, SETT, SAMF, xOUT, "1", objBUYER.Code, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue,
                          objTEAM.cboText.SelectedValue, objPERSON.Code, PONO)
            ElseIf xSUB_GUBUN = "REM_WEEK2" Then

                DS01 = PrcDS("[USP_RPT_PROCESSING_LIST_N_REMAINDER_DELI_NEW2_3_VER3]", cn, DATE2STR(objDATE.SDATE),
                    DATE2STR(objDATE.SDATE), xSORT, xVAL, SETT, SAMF, xOUT, "1", objBUYER.Code, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue,
                      objTEAM.cboText.SelectedValue, objPERSON.Code, PONO)

            End If

            ' No rows: the progress UI is hidden, a message shown and the headers rewritten, and
            ' the function returns False before any sheet row is touched.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False

                SPR_END(vS1)
                Cursor = Cursors.Arrow

                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")

                HEADER_SETTING()

                Return False
            End If

            Dsu01 = DS01.Tables(0).Rows.Count + 1

            ' The grid is hidden and its layout suspended while rows are added; both are undone at
            ' the end of the Try and in the Catch.
            vS1.Visible = False
            vS1.SuspendLayout()
            vS1.Enabled = True

            ' Runs above 10000 rows also use the PRG_SET display. ProgressBar1 is capped at the
            ' row count plus one, and it is only assigned while xRow is below that cap, so the
            ' value never exceeds Maximum.
            If Dsu01 > 10000 Then PRG_SET(prg, Me, Dsu01)

            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            ' xRow is the sheet row being written; vROW and intROW are the first rows of the
            ' current 60-row block for column 0 and for the label columns.
            xRow = pROW : xCOUNT = pROW : vROW = pROW

            ' Index of SEL in the result. Sheet column iROW reads result column iROW + xSEL_COL,
            ' so the columns after SEL line up with sheet columns 1, 2, 3 and on. Example: with
            ' SEL at index 2, sheet column 1 takes result column 3.
            Dim xSEL_COL As Integer = DS01.Tables(0).Columns.IndexOf("SEL")

            ' The template row is emptied, given a white background and the gray border before it
            ' becomes the source for every copied row.
            vS1.ActiveSheet.ClearRange(xRow, 0, 1, vS1.ActiveSheet.ColumnCount, True)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Border = border1

            Dim intJJ As Integer = 2

            ' REM_WEEK widens the sheet from the second result table: for each column index past
            ' 7, four columns are inserted at (index - 1) * 4, the previous block's three header
            ' rows copied in, and widths set to 24, 25, 56 and 56. Example: index 8 inserts at
            ' column 28 and copies the header from columns 24 to 27.
            If xSUB_GUBUN = "REM_WEEK" Then

                For Each ROW In DS01.Tables(1).Rows

                    Dim COLCNT As Integer = DS01.Tables(1).Columns.Count

                    For intCOl As Integer = 0 To COLCNT
                        If intCOl > 7 Then

                            vS1.ActiveSheet.AddColumns((intCOl - 1) * 4, 4)

                            vS1.ActiveSheet.CopyRange(pROW - 2, ((intCOl - 1) * 4) - 4, pROW - 2, (intCOl - 1) * 4, 3, 4, False)
                            vS1.ActiveSheet.SetColumnWidth((intCOl - 1) * 4, 24)
                            vS1.ActiveSheet.SetColumnWidth(((intCOl - 1) * 4) + 1, 25)
                            vS1.ActiveSheet.SetColumnWidth(((intCOl - 1) * 4) + 2, 56)
                            vS1.ActiveSheet.SetColumnWidth(((intCOl - 1) * 4) + 3, 56)

                        End If

                    Next
                Next

                ' Writes each value of the second table into header row pROW - 2, starting at
                ' column 2 and stepping by 4 (columns 2, 6, 10 and on), one label per four-column
                ' block.
                For Each ROW In DS01.Tables(1).Rows

                    Dim COLCNT As Integer = DS01.Tables(1).Columns.Count - 1

                    For intCOl As Integer = 0 To COLCNT

                        setData(vS1, intJJ, pROW - 2, ROW(intCOl), )

                        intJJ = intJJ + 4

                    Next
                Next
            End If


            ' One pass per result row; xRow grows by one each pass, so sheet rows follow result
            ' rows in order from pROW.
            For Each ROW In DS01.Tables(0).Rows

                PRG_VALUE(prg, xRow + 1)
                If ProgressBar1.Maximum > xRow Then ProgressBar1.Value = xRow + 1

                ' The first result row is written onto the template row itself, so its group
                ' number and SEL value are set here; later rows get theirs after they are
                ' inserted.
                If xRow = pROW Then
                    setData(vS1, 0, xRow, intTAG1)
                    setCell(vS1, 0, xRow, ROW("sel"))
                End If

                ' intTAG3 picks which result column, counted from SEL, marks a new group. Example:
                ' with SEL at index 0 in REM mode, the value in column 6 is compared with the
                ' previous row's.
                If xSUB_GUBUN = "REM_WEEK2" And vS1.ActiveSheetIndex = 1 Then
                    intTAG3 = 3
                ElseIf xSUB_GUBUN = "REM_WEEK2" And vS1.ActiveSheetIndex = 0 And PRCCD = 16 Then
                    intTAG3 = 1
                ElseIf xSUB_GUBUN = "REM_WEEK2" And vS1.ActiveSheetIndex = 0 And PRCCD <> 16 Then
                    intTAG3 = 3
                ElseIf xSUB_GUBUN = "REM_WEEK" Then
                    intTAG3 = 1
                ElseIf xSUB_GUBUN = "REM" Then
                    intTAG3 = 6
                Else
                    intTAG3 = 4
                End If


                ' intTAG1 is the running group number shown in column 0; it grows only on rows
                ' with SEL = 1 whose group value differs from the previous row's xSEL_VAL.
                ' Example: group values X, X, Y on SEL 1 rows give numbers 1, 1, 2.
                If xRow > pROW And Not xSEL_VAL = Trim(ROW(xSEL_COL + intTAG3)) And ROW("SEL") = 1 Then intTAG1 = intTAG1 + 1


                ' Each later row is inserted at xRow, given the data height, copied from template
                ' row pROW for formats and cell types, then emptied of values so only the
                ' formatting remains before the border is reapplied.
                If xRow > pROW Then
                    vS1.ActiveSheet.AddRows(xRow, 1)
                    vS1.ActiveSheet.SetRowHeight(xRow, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, xRow, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(xRow, 0, 1, vS1.ActiveSheet.ColumnCount, True)

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).Border = border1

                End If

                vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).ForeColor = Color.Black

                ' REM_WEEK iterates over the result's column count and other modes over the sheet
                ' width minus two; iROW starts at 1 so column 0 stays free for the group number.
                If xSUB_GUBUN = "REM_WEEK" Then
                    xCNT = DS01.Tables(0).Columns.Count - 1
                Else
                    xCNT = vS1.ActiveSheet.ColumnCount - 2
                End If

                For iROW As Integer = 1 To xCNT - 0

                    ' VB evaluates And before Or, so an empty value is always skipped, while 0 and
                    ' 0.00 are skipped only on rows whose SEL is 1; zeros on subtotal rows are
                    ' still written.
                    If Trim(ROW(iROW + xSEL_COL)) = "" Or (Trim(ROW(iROW + xSEL_COL)) = "0.00" Or Trim(ROW(iROW + xSEL_COL)) = "0") And Trim(ROW("SEL")) = "1" Then
                    Else

                        If IsNumeric(ROW(iROW + xSEL_COL)) = True Then

                            ' Sign colouring: negatives are red, positives in a column whose
                            ' header row contains 잔량 get a leading + and blue, the rest black.
                            ' Example: -3 shows red as -3, and 5 under a 잔량 header shows blue as
                            ' +5. REM_WEEK and the PRCCD 16 layout of REM_WEEK2 ignore COLOR here;
                            ' the other layouts first show the cell gray when COLOR is GRAY.
                            If xSUB_GUBUN = "REM_WEEK" Or (xSUB_GUBUN = "REM_WEEK2" And PRCCD = 16) Then
                                If ROW(iROW + xSEL_COL) < 0 Then
                                    setData(vS1, iROW, xRow, Trim(ROW(iROW + xSEL_COL)))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, iROW, xRow, iROW).ForeColor = Color.Red
                                ElseIf ROW(iROW + xSEL_COL) > 0 And InStr(getData(vS1, iROW, pROW - 2), "잔량") >= 1 Then
                                    setData(vS1, iROW, xRow, "+" & Trim(ROW(iROW + xSEL_COL)))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, iROW, xRow, iROW).ForeColor = Color.Blue
                                Else
                                    setData(vS1, iROW, xRow, Trim(ROW(iROW + xSEL_COL)))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, iROW, xRow, iROW).ForeColor = Color.Black
                                End If
                            ElseIf ROW("COLOR").ToUpper = "GRAY" Then
                                setData(vS1, iROW, xRow, Trim(ROW(iROW + xSEL_COL)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, iROW, xRow, iROW).ForeColor = Color.Gray
                            ElseIf ROW(iROW + xSEL_COL) < 0 Then
                                setData(vS1, iROW, xRow, Trim(ROW(iROW + xSEL_COL)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, iROW, xRow, iROW).ForeColor = Color.Red
                            ElseIf ROW(iROW + xSEL_COL) > 0 And InStr(getData(vS1, iROW, pROW - 2), "잔량") >= 1 Then
                                setData(vS1, iROW, xRow, "+" & Trim(ROW(iROW + xSEL_COL)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, iROW, xRow, iROW).ForeColor = Color.Blue
                            Else
                                setData(vS1, iROW, xRow, Trim(ROW(iROW + xSEL_COL)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, iROW, xRow, iROW).ForeColor = Color.Black
                            End If

                        Else

                            ' Non-numeric values are copied as text; in REM mode columns 1 and 2
                            ' also receive WEEKEND and HEAD_3 through setCell, which the
                            ' week-border check reads back with getCell.
                            setData(vS1, iROW, xRow, Trim(ROW(iROW + xSEL_COL)))
                            If xSUB_GUBUN = "REM" Then
                                setCell(vS1, 1, xRow, ROW("WEEKEND"))
                                setCell(vS1, 2, xRow, ROW("HEAD_3"))
                            End If
                        End If
                    End If


                    ' A column whose header row pROW - 1 reads 처음납기 is shown gray. In the other
                    ' layouts a COLOR of GRAY grays the whole row instead, overriding the per-cell
                    ' colours set above.
                    If xSUB_GUBUN = "REM_WEEK" Or (xSUB_GUBUN = "REM_WEEK2" And PRCCD = 16) Then
                        If getData(vS1, iROW, pROW - 1) = "처음납기" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, iROW, xRow, iROW).ForeColor = Color.Gray
                        End If
                    ElseIf ROW("COLOR").ToUpper = "GRAY" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).ForeColor = Color.Gray
                    ElseIf getData(vS1, iROW, pROW - 1) = "처음납기" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, iROW, xRow, iROW).ForeColor = Color.Gray
                    End If

                Next

                ' REM_WEEK repeats the group number at the start of every four-column block
                ' (columns 0, 4, 8 and on), one for each column of the second table.
                If xRow > pROW Then

                    If xSUB_GUBUN = "REM_WEEK" Then
                        For iitem2 As Integer = 0 To DS01.Tables(1).Columns.Count - 1 Step 1
                            setData(vS1, iitem2 * 4, xRow, intTAG1)
                        Next
                        setCell(vS1, 0, xRow, ROW("sel"))
                    Else
                        setData(vS1, 0, xRow, intTAG1)
                        setCell(vS1, 0, xRow, ROW("sel"))
                    End If

                End If


                ' REM draws a red top border on the first SEL 1 row of each new WEEKEND value, so
                ' a red line separates weeks. intCNT counts rows since the last change and is
                ' reset to 0 there when column 1 of the two previous rows holds the same value.
                If xSUB_GUBUN = "REM" Then

                    cellborder = New FarPoint.Win.ComplexBorder(dark, light, dark2, NEW_light2)
                    Dim cellborder2 = New FarPoint.Win.ComplexBorder(dark, NEW_light2, dark2, light2)
                    If xRow > pROW And Not xWEEKEND = Trim(ROW("WEEKEND")) And ROW("SEL") = "1" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).Border = cellborder2
                        If xRow > 1 Then
                            Dim xxx = getCell(vS1, 1, xRow - 1) : Dim xxx2 = getCell(vS1, 1, xRow - 2)
                            Dim xxy = getCell(vS1, 2, xRow - 1) : Dim xxy2 = getCell(vS1, 2, xRow - 2)

                            If xRow > pROW And xxx = xxx2 And ROW("SEL") = "1" Then
                                intCNT = 0

                            End If

                        End If


                    ElseIf xRow > pROW Then
                        intCNT = intCNT + 1
                    End If

                End If
                ' Total rows are recognised by SEL: the PRCCD 16 layout of REM_WEEK2 uses 222 and
                ' 33333, the others 2, 3 and 4, each with its own back colour, label and cleared
                ' columns. On sheets other than 0, the 222 and 33333 rows also blank columns 3 to
                ' 9 so only the label remains.
                If xSUB_GUBUN = "REM_WEEK2" And PRCCD = 16 Then
                    If vS1.ActiveSheetIndex = 0 Then
                        If Trim(ROW("SEL")) = "222" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                            setData(vS1, 1, xRow, "주계")
                            setData(vS1, 0, xRow, "주계")
                        ElseIf Trim(ROW("SEL")) = "33333" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT6_TMS
                            setData(vS1, 1, xRow, "전체합계")
                            setData(vS1, 0, xRow, "전체합계")
                        End If
                    Else
                        If Trim(ROW("SEL")) = "222" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                            setData(vS1, 9, xRow, "")
                            setData(vS1, 8, xRow, "")
                            setData(vS1, 7, xRow, "")
                            setData(vS1, 6, xRow, "")
                            setData(vS1, 5, xRow, "")
                            setData(vS1, 4, xRow, "")
                            setData(vS1, 3, xRow, "")
                            setData(vS1, 2, xRow, "주계")
                            setData(vS1, 1, xRow, "주계")
                            setData(vS1, 0, xRow, "주계")
                        ElseIf Trim(ROW("SEL")) = "33333" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT6_TMS
                            setData(vS1, 9, xRow, "")
                            setData(vS1, 8, xRow, "")
                            setData(vS1, 7, xRow, "")
                            setData(vS1, 6, xRow, "")
                            setData(vS1, 5, xRow, "")
                            setData(vS1, 4, xRow, "")
                            setData(vS1, 3, xRow, "")
                            setData(vS1, 2, xRow, "전체합계")
                            setData(vS1, 1, xRow, "전체합계")
                            setData(vS1, 0, xRow, "전체합계")
                        End If
                    End If
                ElseIf Trim(ROW("SEL")) = "2" Then
                    setData(vS1, 3, xRow, "")
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 2, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                    setData(vS1, 2, xRow, "계")
                    setData(vS1, 1, xRow, getData(vS1, 1, xRow - 1))
                ElseIf Trim(ROW("SEL")) = "3" Then
                    If xSUB_GUBUN = "REM_WEEK2" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                        setData(vS1, 4, xRow, "")
                        setData(vS1, 3, xRow, "")
                        setData(vS1, 2, xRow, "주 계")
                        setData(vS1, 1, xRow, "주 계")
                        setData(vS1, 0, xRow, "주 계")
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                        setData(vS1, 3, xRow, "")
                        setData(vS1, 2, xRow, "")
                        setData(vS1, 1, xRow, "소 계")
                        setData(vS1, 0, xRow, "      ")
                    End If

                ElseIf Trim(ROW("SEL")) = "4" Then
                    If xSUB_GUBUN = "REM_WEEK2" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        setData(vS1, 4, xRow, "")
                        setData(vS1, 3, xRow, "")
                        setData(vS1, 2, xRow, "합 계")
                        setData(vS1, 1, xRow, "합 계")
                        setData(vS1, 0, xRow, "합 계")
                    ElseIf xSUB_GUBUN = "REM_WEEK" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        ' Clears the first two columns of every four-column block on the last
                        ' non-empty row of the sheet.
                        If xRow > pROW And xSUB_GUBUN = "REM_WEEK" Then

                            For i4 As Integer = 0 To DS01.Tables(1).Columns.Count - 1

                                setData(vS1, i4 * 4, vS1.ActiveSheet.NonEmptyRowCount - 1, "")
                                setData(vS1, (i4 * 4) + 1, vS1.ActiveSheet.NonEmptyRowCount - 1, "")
                            Next
                        End If
                        setData(vS1, 1, xRow, "합 계")
                        setData(vS1, 0, xRow, "")
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        setData(vS1, 5, xRow, "    ")
                        setData(vS1, 4, xRow, "    ")
                        setData(vS1, 3, xRow, "    ")
                        setData(vS1, 2, xRow, "    ")
                        setData(vS1, 1, xRow, "합 계")
                        setData(vS1, 0, xRow, "    ")
                    End If
                End If

                ' In REM_WEEK2 outside PRCCD 16, a 주 계 or 합 계 label in column 0 is spanned over
                ' columns 0 to 2 of that row.
                If xSUB_GUBUN = "REM_WEEK2" Then

                    Dim intPMS As Integer = 0

                    If PRCCD <> "16" Then

                        If InStr(getData(vS1, intPMS, xRow), "주 계") >= 1 Or InStr(getData(vS1, intPMS, xRow), "합 계") >= 1 Then
                            vS1.ActiveSheet.AddSpanCell(xRow, 0, 1, 3)
                        End If
                    Else
                        If InStr(getData(vS1, intPMS, xRow), "주계") >= 1 Or InStr(getData(vS1, intPMS, xRow), "전체합계") >= 1 Then

                        End If
                    End If
                End If

                ' Remembered for the next row's group and week comparisons; updating them only
                ' after the row is written is what lets the checks above compare against the
                ' previous row.
                xSEL_VAL = Trim(ROW(xSEL_COL + intTAG3))
                If xSUB_GUBUN = "REM" Then
                    xWEEKEND = Trim(ROW("WEEKEND"))
                End If

                ' Every 60 rows counted from pROW, and on the last row, a block of column-0 texts
                ' closes. Even-numbered blocks get a trailing space and odd ones are left as they
                ' are, so equal texts on either side of a block boundary no longer match and the
                ' Always merges set later do not run across it. Example: rows pROW to pROW + 59
                ' form block 0 and gain the space.
                If xRow > pROW And (((xRow - pROW + 1) Mod 60 = 0) Or ((xRow - pROW + 1) = DS01.Tables(0).Rows.Count)) Then

                    Dim xSpace As String = " "

                    If vTAG Mod 2 = 0 Then
                        xSpace = " "
                        For intR As Integer = vROW To xRow
                            setData(vS1, 0, intR, getData(vS1, 0, intR) & xSpace)
                        Next
                    Else
                        For intR As Integer = vROW To xRow
                            setData(vS1, 0, intR, getData(vS1, 0, intR))
                        Next
                    End If

                    vROW = xRow + 1
                    vTAG = vTAG + 1

                End If

                ' The same block marking for the label columns: REM and the non-16 REM_WEEK2
                ' layout mark column 1 only, the other layouts columns 1 and 2, tracked by intROW
                ' and ROW_1.
                If xSUB_GUBUN = "REM" Or (xSUB_GUBUN = "REM_WEEK2" And PRCCD <> 16) Then
                    If xRow > pROW And (((xRow - pROW + 1) Mod 60 = 0) Or ((xRow - pROW + 1) = DS01.Tables(0).Rows.Count)) Then

                        Dim xSpace As String = " "

                        If ROW_1 Mod 2 = 0 Then
                            xSpace = " "
                            For intR As Integer = intROW To xRow
                                setData(vS1, 1, intR, getData(vS1, 1, intR) & xSpace)
                            Next
                        Else
                            For intR As Integer = intROW To xRow
                                setData(vS1, 1, intR, getData(vS1, 1, intR))
                            Next
                        End If

                        intROW = xRow + 1
                        ROW_1 = ROW_1 + 1

                    End If
                Else

                    If xRow > pROW And (((xRow - pROW + 1) Mod 60 = 0) Or ((xRow - pROW + 1) = DS01.Tables(0).Rows.Count)) Then

                        Dim xSpace As String = " "

                        If ROW_1 Mod 2 = 0 Then
                            xSpace = " "
                            For intR As Integer = intROW To xRow
                                setData(vS1, 1, intR, getData(vS1, 1, intR) & xSpace)
                                setData(vS1, 2, intR, getData(vS1, 2, intR) & xSpace)
                            Next
                        Else
                            For intR As Integer = intROW To xRow
                                setData(vS1, 1, intR, getData(vS1, 1, intR))
                                setData(vS1, 2, intR, getData(vS1, 2, intR))
                            Next
                        End If

                        intROW = xRow + 1
                        ROW_1 = ROW_1 + 1

                    End If

                End If

                xRow = xRow + 1

            Next

            ' Always merges equal neighbouring cells in a column, Restricted only where the column
            ' to its left also merges. REM with PRCCD 15 restricts columns 2 to 13, other REM runs
            ' merge only columns 0 and 1, and the remaining modes restrict columns 2 to 11.
            If xSUB_GUBUN = "REM" Then
                If PRCCD = 15 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(10, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(11, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(12, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(13, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Else
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
                End If
            Else

                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(10, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(11, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            End If

            Dim i2 As Integer = 0, i3 As Integer = 0


            ' In the non-16 REM_WEEK2 layout, the column-1 label on the single row just above a 주
            ' 계 row, when that row follows the 주차 header row or another 주 계 row, is cut with
            ' Mid(text, 5, 3); example ABCDEFGH becomes EFG. Runs only with more than 15 non-empty
            ' rows.
            If xSUB_GUBUN = "REM_WEEK2" And PRCCD <> 16 Then
                If vS1.ActiveSheet.NonEmptyRowCount > 15 Then
                    For iRowchk2 = 0 To vS1.ActiveSheet.NonEmptyRowCount - 3

                        If Trim(getData(vS1, 1, iRowchk2)) = "주차" Then
                            If Trim(getData(vS1, 0, iRowchk2 + 3)) = "주 계" Then
                                setData(vS1, 1, iRowchk2 + 2, Mid(getData(vS1, 1, iRowchk2 + 2), 5, 3))
                            End If
                        End If

                        If Trim(getData(vS1, 0, iRowchk2)) = "주 계" Then
                            If Trim(getData(vS1, 0, iRowchk2 + 2)) = "주 계" Then
                                setData(vS1, 1, iRowchk2 + 1, Mid(getData(vS1, 1, iRowchk2 + 1), 5, 3))
                            End If
                        End If

                    Next

                End If

            End If
            ' REM shortens a column-1 label that differs from both neighbours to Mid(text, 5, 4),
            ' trimmed; example ABCDEFGH becomes EFGH. Labels shared with a neighbour stay whole,
            ' since they merge into one cell. With exactly 16 non-empty rows only row 14 is
            ' shortened.
            If xSUB_GUBUN = "REM" Then
                If vS1.ActiveSheet.NonEmptyRowCount = 16 Then
                    setData(vS1, 1, 14, Mid(getData(vS1, 1, 14), 5, 3))
                Else
                    For iRowchk = 0 To vS1.ActiveSheet.NonEmptyRowCount - 2

                        If iRowchk > pROW - 1 Then
                            Dim xnow = getData(vS1, 1, iRowchk - 1)
                            Dim xnow_1 = getData(vS1, 1, iRowchk)
                            Dim xnow_2 = getData(vS1, 1, iRowchk + 1)

                            If Not xnow_1 = xnow And Not xnow_1 = xnow_2 Then
                                setData(vS1, 1, iRowchk, Trim(Mid(getData(vS1, 1, iRowchk), 5, 4)))
                            End If
                        End If


                    Next
                End If
            End If

            ' PRCCD 16 on sheet 0: where column 0 of a row equals column 1 of the next row, a span
            ' over columns 0 and 1 grows with i2, the run length. Example: two matches in a row
            ' first add a two-row span at the first row, then a three-row span from that same row.
            If xSUB_GUBUN = "REM_WEEK2" And PRCCD = 16 And vS1.ActiveSheetIndex = 0 Then
                For iRowchk = 13 To vS1.ActiveSheet.NonEmptyRowCount - 2

                    If Trim(getData(vS1, 0, iRowchk)) = Trim(getData(vS1, 1, iRowchk + 1)) Then
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i2, 0, i2 + 2, 2)
                        i2 = i2 + 1
                    Else
                        i2 = 0
                    End If

                    If vS1.ActiveSheet.NonEmptyRowCount = 16 Then
                        If Trim(getData(vS1, 0, iRowchk + 1)) = "전체합계" Then
                            vS1.ActiveSheet.AddSpanCell(iRowchk + 1, 0, 1, 2)
                        End If
                    End If

                Next

                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(10, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(11, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            ElseIf xSUB_GUBUN = "REM_WEEK2" And PRCCD = 16 And vS1.ActiveSheetIndex = 1 Then
                For iRowchk = 13 To vS1.ActiveSheet.NonEmptyRowCount - 2

                    If Trim(getData(vS1, 0, iRowchk)) = Trim(getData(vS1, 1, iRowchk + 1)) Then
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i2, 0, i2 + 2, 3)
                        i2 = i2 + 1
                    Else
                        i2 = 0
                    End If

                Next
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(10, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(11, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

                i2 = 0 : i3 = 0


                For iRowchk = 0 To vS1.ActiveSheet.NonEmptyRowCount - 1

                    If Trim(getData(vS1, 0, iRowchk)) = "주계" Then
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 3, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 4, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 5, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 6, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 7, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 8, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 9, i3 + 1, 1)
                        i3 = i3 + 1
                    Else
                        i3 = 0
                    End If

                Next

                i2 = 0 : i3 = 0

                For iRowchk = 0 To vS1.ActiveSheet.NonEmptyRowCount - 1

                    If Trim(getData(vS1, 0, iRowchk)) = "전체합계" Then
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 3, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 4, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 5, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 6, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 7, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 8, i3 + 1, 1)
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 9, i3 + 1, 1)
                        i3 = i3 + 1
                    Else
                        i3 = 0

                    End If

                Next

                i2 = 0 : i3 = 0


                For iRowchk = 0 To vS1.ActiveSheet.NonEmptyRowCount - 2

                    If Trim(getData(vS1, 10, iRowchk)) = Trim(getData(vS1, 10, iRowchk + 1)) Then
                        vS1.ActiveSheet.AddSpanCell(iRowchk - i3, 10, i3 + 2, 1)
                        i3 = i3 + 1
                    Else
                        i3 = 0
                    End If


                Next
            End If


            ' In columns whose header row contains 주차, a 999 in the first data row is blanked
            ' together with the next column when the value stored by setCell in column 0 of that
            ' row is 1.
            For iRowCheck = 0 To vS1.ActiveSheet.NonEmptyColumnCount - 1

                If InStr(getData(vS1, iRowCheck, pROW - 2), "주차") >= 1 Then

                    If InStr(getData(vS1, iRowCheck, pROW), "999") >= 1 And getCell(vS1, 0, pROW) = 1 Then
                        setData(vS1, iRowCheck, pROW, "")
                        setData(vS1, iRowCheck + 1, pROW, "")
                    End If
                End If
            Next


            ' Columns headed 주차 or 주별순번 are set back to black for every non-empty row, undoing the
            ' sign and gray colours applied above.
            For iRowCheck = 0 To vS1.ActiveSheet.NonEmptyColumnCount - 1

                If InStr(getData(vS1, iRowCheck, pROW - 2), "주차") >= 1 Or InStr(getData(vS1, iRowCheck, pROW - 2), "주별순번") >= 1 Then
                    For iRowchk = 0 To vS1.ActiveSheet.NonEmptyRowCount - 1
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRowchk, iRowCheck, iRowchk, iRowCheck).ForeColor = Color.Black
                    Next
                End If

            Next


            ' After the loop ROW still holds the last result row and xRow is one past the last
            ' written row; this repeats the REM week-border test with those values.
            If xSUB_GUBUN = "REM" Then
                light = New FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
                dark = New FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
                dark2 = New FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
                light2 = New FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
                NEW_light2 = New FarPoint.Win.ComplexBorderSide(Color.Red, 2, Drawing2D.DashStyle.Solid)
                NEW_border = New FarPoint.Win.ComplexBorder(dark, light, dark2, NEW_light2)
                NEW_border2 = New FarPoint.Win.ComplexBorder(dark, NEW_light2, dark2, light2)


                If xRow > pROW And Not xWEEKEND = Trim(ROW("WEEKEND")) And ROW("SEL") = "1" Then

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xRow, 0, xRow, vS1.ActiveSheet.ColumnCount - 1).Border = NEW_border2

                End If
            End If
            ' Final pass over the last block from intROW: an even block first gets the trailing
            ' space, then column 0 keeps its text only on rows whose stored setCell value is 1 or
            ' 2 (only 1 on sheets 3 and above), and every other row's column 0 is blanked.
            Dim xxCNT4 = 0, xSTR As String = ""
            If xRow > pROW Then
                xSTR = ""

                If ROW_1 Mod 2 = 0 Then
                    xSTR = " "
                    For intR As Integer = intROW To xRow - 1

                        setData(vS1, 0, intR, getData(vS1, 0, intR) & xSTR)

                        If Not vS1.ActiveSheetIndex >= 3 Then
                            If Not getCell(vS1, 0, intR) = "1" And Not getCell(vS1, 0, intR) = "2" Then
                                setData(vS1, 0, intR, "")
                            End If
                        Else
                            If Not getCell(vS1, 0, intR) = "1" Then
                                setData(vS1, 0, intR, "")
                            End If
                        End If


                    Next

                Else
                    For intR As Integer = intROW To xRow - 1

                        setData(vS1, 0, intR, getData(vS1, 0, intR))

                        If Not vS1.ActiveSheetIndex >= 3 Then
                            If Not getCell(vS1, 0, intR) = "1" And Not getCell(vS1, 0, intR) = "2" Then
                                setData(vS1, 0, intR, "")
                            End If
                        Else
                            If Not getCell(vS1, 0, intR) = "1" Then
                                setData(vS1, 0, intR, "")
                            End If
                        End If

                    Next
                End If

            End If


            For intRow = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(intRow, rHEIGHT)
            Next

            Cursor = Cursors.Arrow

            ' HEADER_SETTING runs after the rows are written so the title reflects the filters of
            ' this search; the grid is then shown, unlocked and resumed.
            HEADER_SETTING()


            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.Enabled = True
            vS1.Visible = True
            vS1.ResumeLayout(True)
            SPR_END(vS1)

            Return True

        Catch ex As Exception
            ' Any failure, including a range value without ~, restores the cursor, progress panel
            ' and grid before logging and returning False.
            Cursor = Cursors.Arrow
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.Enabled = True
            vS1.Visible = True
            vS1.ResumeLayout(True)
            MsgLogBox(ex) : Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes STOT(0) to STOT(xROW2 - xROW1) across row j into columns xROW1 to xROW2. Example:
    ''' xROW1 5 and xROW2 8 put four values in columns 5 to 8; with the default xROW2 of 0 and a
    ''' positive xROW1 the loop does not run.
    ''' </summary>
    Private Function STOT_DISPLAY01(ByVal j As Long, ByRef STOT As Object, ByVal xROW1 As Long, Optional ByVal xROW2 As Long = 0) As Boolean

        Dim vCNT As Integer = 0

        For vCNT = 0 To xROW2 - xROW1
            setData(vS1, xROW1 + vCNT, j, STOT(vCNT))
        Next

    End Function
    ''' <summary>
    ''' Builds the report title at row 12 from the period, the selected options and the dept, code,
    ''' part, team, person and style filters, then centres it, makes it bold and underlined, and
    ''' sizes the font through REPORT_HEADER_FONT_SIZE from its length. It also calls
    ''' LEFT_HEADER_SET, so one call refreshes all header text.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        Dim xPGCOUNT As String, xWORK_GUBUN As String, xSUBGUBUN As String, xCO_GUBUN As String, xROW As Integer, xCOL As Integer

        xSUBGUBUN = "" : xCO_GUBUN = ""
        ' Index 1 gives 세부 전체 for REM_WEEK and 주 otherwise; other indexes give 주 only for
        ' REM_WEEK2 whose title contains (주), else 전체. xPGCOUNT then appends 체크 to that word.
        If OBJDELI_STAN.SelectIndex = 1 Then
            If xSUB_GUBUN = "REM_WEEK" Then
                xSUBGUBUN = "세부 전체"
            Else
                xSUBGUBUN = "주"
            End If
        Else
            If xSUB_GUBUN = "REM_WEEK" Then
                xSUBGUBUN = "전체"
            ElseIf xSUB_GUBUN = "REM_WEEK2" And InStr(Me.Text, "오더 잔량 납기일(주)") >= 1 Then
                xSUBGUBUN = "주"
            Else
                xSUBGUBUN = "전체"
            End If
        End If


        xPGCOUNT = IIf(Not xSUBGUBUN = "", xSUBGUBUN, "") & "체크"

        ' The title column depends on mode and template: REM 7, REM_WEEK 5, REM_WEEK2 5 for PRCCD
        ' 1 to 15, otherwise 4 on sheet 0 and 6 on other sheets.
        xROW = 12

        If xSUB_GUBUN = "REM" Then
            xCOL = 7
        ElseIf xSUB_GUBUN = "REM_WEEK" Then
            xCOL = 5
        ElseIf xSUB_GUBUN = "REM_WEEK2" Then

            If PRCCD >= 1 And PRCCD <= 15 Then
                xCOL = 5
            ElseIf vS1.ActiveSheetIndex = 0 Then
                xCOL = 4
            Else
                xCOL = 6
            End If
        End If

        ' Option labels are joined with a dot, the second option's label first: both selected
        ' gives cPSEL_DTAIL2.cPSEL_DTAIL1.
        If OBJPSEL(1) = True Then
            If xWORK_GUBUN = "" Then : xWORK_GUBUN = xWORK_GUBUN & cPSEL_DTAIL2 : Else : xWORK_GUBUN = xWORK_GUBUN & "." & cPSEL_DTAIL2 : End If
        End If
        If OBJPSEL(0) = True Then
            If xWORK_GUBUN = "" Then : xWORK_GUBUN = xWORK_GUBUN & cPSEL_DTAIL1 : Else : xWORK_GUBUN = xWORK_GUBUN & "." & cPSEL_DTAIL1 : End If
        End If

        Dim xNATION As String = ""

        xNATION = cNATION3

        LEFT_HEADER_SET()

        Dim xPERSON As String

        xPERSON = objPERSON.Data


        Dim xxPERSON As String = ""
        ' Each filter part gets a leading space only when it has a value, and the parts join as
        ' dept, group code, part, team, person. Example: dept A and person B give ' A B'.
        Dim xCODE As String = IIf(Not objGCODE.Code = "", " " & objGCODE.Data, "")

        Dim xDEPT As String = "", xPART As String = "", xTEAM As String = ""
        ' The names come from the bound row of each combo, so these lines rely on the DEPT_NAME,
        ' PART_NAME and TEAM_NAME columns loaded by the KEY_COUNT methods.
        If Not objDEPT.cboText.SelectedValue = "" Then xDEPT = IIf(Not Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) = "", " " & Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")), "")
        If Not objPART.cboText.SelectedValue = "" Then xPART = IIf(Not Trim(objPART.cboText.SelectedItem("PART_NAME")) = "", " " & Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
        If Not objTEAM.cboText.SelectedValue = "" Then xTEAM = IIf(Not Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) = "", " " & Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")

        xxPERSON = xDEPT & xCODE & xPART & xTEAM & IIf(Not xPERSON = "", " " & xPERSON, "")

        xCO_GUBUN = "제직"



        ' REM_WEEK uses the 잔량납기일세부 wording and the other modes 잔량납기일; S# with STNO appears only
        ' when a style is entered.
        If xSUB_GUBUN = "REM_WEEK" Then

            setData(vS1, xCOL, xROW, WORDCONV_LAN(xWORK_GUBUN) & IIf(Not xxPERSON = "" Or Not objSTYLE.Data = "", WORDCONV_LAN(xxPERSON), "") & IIf(Not objSTYLE.Data = "", " S#" & STNO, "") & IIf(Not xCO_GUBUN = "", " " & WORDCONV_LAN(xCO_GUBUN), "") & WORDCONV_LAN(" 작지오더") & " 잔량납기일세부" & " " & WORDCONV_LAN(xPGCOUNT))
        Else

            setData(vS1, xCOL, xROW, WORDCONV_LAN(xWORK_GUBUN) & IIf(Not xxPERSON = "" Or Not objSTYLE.Data = "", WORDCONV_LAN(xxPERSON), "") & IIf(Not objSTYLE.Data = "", " S#" & STNO, "") & IIf(Not xCO_GUBUN = "", " " & WORDCONV_LAN(xCO_GUBUN), "") & WORDCONV_LAN(" 작지오더") & " 잔량납기일" & " " & WORDCONV_LAN(xPGCOUNT))
        End If

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(xROW, xCOL)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            .Font = New System.Drawing.Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, xCOL, xROW))), FontStyle.Bold Or FontStyle.Underline)
        End With

    End Sub
    ''' <summary>
    ''' Writes fifteen header lines into column 0, rows 0 to 14, in a 4-point font: business unit,
    ''' query date with period, creation time, author, then fixed criteria and option texts. Rows 5,
    ''' 7, 11 and 14 are light gray, and only row 0 is bottom aligned.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()

        Dim xDATE As String, xxPERSON As String, xNATION As String, xCO_GUBUN As String = "", xxCOL As String = ""

        xCO_GUBUN = cPsel1

        xxCOL = cWCHK3

        If OBJNDATE_CHK.Checked = True Then
            Dim xVALUE() As String : xVALUE = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")

            ' Index 2 means the whole period; otherwise the dates come from the combo value and
            ' the label from the combo item's text from its sixth character on. Example: item text
            ' ABCDEFGH gives FGH.
            If OBJDELI_STAN.SelectIndex = 2 Then
                xDATE = "(전체)"
            Else
                xDATE = " 납기일:" & STR2DATE_KOR(xVALUE(0)) & "~" & STR2DATE_KOR(xVALUE(1)) & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"
            End If
        Else
            xDATE = "(전체)"
        End If

        xNATION = cNATION3

        cPRGTAG = PRGTAG
        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")")
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(objDATE.SDATE) & WORDCONV_LAN(xDATE))
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word))
        ' The author line shows cADMIN when Pub.SAN equals cPEACESAN, otherwise Pub.NAM.
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM))
        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES1)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & xNATION)
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3)
        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(xCO_GUBUN))
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & cWSEL3)
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & cWCHK1)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2)
        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR3)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3)
        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & WORDCONV_LAN("전체"))

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New System.Drawing.Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

    End Sub
    ''' <summary>
    ''' Splits objSTYLE.Data with GET_SPLIT_STYLE. With two or more parts PONO is the second, passed
    ''' through REPLACE_SYMBOL2; with fewer, OBJ_STYLE2 gets one chance to complete the entry before
    ''' the search is refused. STNO is the first part, and an empty style clears both.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Dim tmpStyle() As String = {"", ""}

        Try

            If objSTYLE.Data <> "" Then
                tmpStyle = GET_SPLIT_STYLE(objSTYLE.Data)
                If tmpStyle.Length >= 2 Then
                    PONO = REPLACE_SYMBOL2(tmpStyle(1).ToString())
                Else

                    If OBJ_STYLE2(objSTYLE) = True Then
                        tmpStyle = GET_SPLIT_STYLE(objSTYLE.Data)
                        PONO = REPLACE_SYMBOL2(tmpStyle(1).ToString())
                    Else
                        MsgBox("PONO가 필요 합니다.")
                        Return False
                    End If
                End If
                STNO = tmpStyle(0).ToString()
            Else
                STNO = ""
                PONO = ""
            End If

            Return True

        Catch ex As Exception : MsgLogBox(ex) : Return False
        End Try
    End Function
    ''' <summary>
    ''' Only the fifth button acts: print settings are applied to the active sheet, which is then
    ''' printed with the preview and print dialog that the settings request.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)

        If vS1.ActiveSheet.ActiveRow.Index = -1 Then
        End If

        If btn.Equals(tsbMain1) = True Then
        End If
        If btn.Equals(tsbMain2) Then

        End If
        If btn.Equals(tsbMain3) Then

        End If
        If btn.Equals(tsbMain5) Then
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If

    End Sub


    Public Overrides Sub cmsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Errors are shown to the user and swallowed, so callers carry on with whatever the grid held
    ''' before.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim path As String = filename

        Try
            vS1.Open(path)
        Catch ex As Exception
            MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Loads stored print settings for xREPORT_NAME through SEARCH_REPORT and stops without
    ''' touching the sheet when that call returns False; otherwise fills pi and assigns it to the
    ''' active sheet.
    ''' </summary>
    Private Sub form_print_setting_VS1()


        ' Single quotes in the report name are doubled so the name stays inside the SQL string
        ' literal of the WHERE clause.
        Try

            '   Setting 
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ") = False Then Exit Sub
            With pi
                Dim smartRules As New FarPoint.Win.Spread.SmartPrintRulesCollection()
                ' ScaleRule starts at full size and steps down by 0.01 to a floor of 0.1; these
                ' rules are stored on pi while UseSmartPrint is set to False below.
                smartRules.Add(New ScaleRule(ResetOption.None, 1.0F, 0.1F, 0.01F))
                smartRules.Add(New BestFitColumnRule(ResetOption.None))
                smartRules.Add(New LandscapeRule(ResetOption.None))

                .SmartPrintRules = smartRules
                .ZoomFactor = 1
                .FirstPageNumber = 1
                .PrintType = PrintType.CellRange
                .PageOrder = PrintPageOrder.OverThenDown
                .BestFitCols = False
                .BestFitRows = False
                .PageStart = -1
                .PageEnd = -1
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
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = -1
                .PrintToPdf = False
                .PdfWriteMode = PdfWriteMode.[New]
                .PdfWriteTo = PdfWriteTo.Default

                ' Margins, repeated rows and orientation come from the record SEARCH_REPORT loaded
                ' into D_REPORT; RepeatRowStart 0 with that end repeats the top rows on each page.
                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = D_REPORT.REPEATROWEND
                .Orientation = D_REPORT.ORIENTATION

                Dim HERADER_ROW = 6

                ' The widened REM_WEEK layout prints flush left with a 19 left margin instead of
                ' the stored centering.
                If xSUB_GUBUN = "REM_WEEK" Then
                    .Centering = Centering.None
                    .Margin.Left = 19
                Else
                    .Centering = D_REPORT.CENTERING
                End If

                ' Spread footer codes: right aligned, 8-point, Page current of total.
                .Footer = "/r /fz""8"" Page /p of /pc"

                ' Set after the earlier False, so the print dialog is shown.
                .ShowPrintDialog = True

            End With
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception : MsgLogBox(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Switches layouts after PRCCD changes. REM with PRCCD 16 reloads under the (주) title with
    ''' JUMP_CHECK 1; the jumped REM_WEEK2 state reloads under the (전체) title and clears JUMP_CHECK;
    ''' REM_WEEK turns 16 back to 1. Each reload goes through the Load handler, which picks template
    ''' and mode from Me.Text, and the period selector is fixed afterwards.
    ''' </summary>
    Private Sub PRCCDChange(ByVal sender As Object, ByVal e As System.EventArgs)
        PRCCD = "2"
        If xSUB_GUBUN = "REM_WEEK" And PRCCD = 16 Then
            MsgBoxEx("해당 레포트는 전체를 선택 할 수 없습니다.")
            PRCCD = 1
            Exit Sub
        End If

        If xSUB_GUBUN = "REM" And JUMP_CHECK = 0 Then
            If PRCCD = 16 Then
                ' Load reads Me.Text for its Select Case, so the title is set before the call and
                ' restored after it.
                Me.Text = "오더 잔량 납기일(주)"
                JUMP_CHECK = 1
                P_RPT_ORDER_REMAINDER_DELI_Load(sender, e)
                PRCCD = 16
                Me.Text = "오더 잔량 납기일(전체)"
                OBJDELI_STAN.SelectIndex = 2
                OBJDELI_STAN.Enabled = False
            End If
        ElseIf xSUB_GUBUN = "REM_WEEK2" And JUMP_CHECK = 1 Then

            Me.Text = "오더 잔량 납기일(전체)"
            P_RPT_ORDER_REMAINDER_DELI_Load(sender, e)

            ' JUMP_CHECK is cleared only after the reload, so FORM_INIT's REM lookup branch, which
            ' needs 0, is skipped during it.
            JUMP_CHECK = 0

            OBJDELI_STAN.SelectIndex = 2
            OBJDELI_STAN.Enabled = False
        End If

        ' Here the title carries the ' [Name]' suffix added by Load, so Load's Select Case matches
        ' nothing and keeps the xREPORT_NAME set just before the call. PRCCD 16 selects the WEEK2
        ' template with the selector locked; other values select the _PRCCD template with it
        ' enabled.
        If xSUB_GUBUN = "REM_WEEK2" And InStr(Me.Text, "오더 잔량 납기일(주)") >= 1 Then

            If PRCCD = 16 Then
                xREPORT_NAME = "F_RPT_REMAINDER_ORDER_WEEK2"
                P_RPT_ORDER_REMAINDER_DELI_Load(sender, e)
                OBJDELI_STAN.SelectIndex = 1
                OBJDELI_STAN.Enabled = False
            Else
                xREPORT_NAME = "F_RPT_REMAINDER_ORDER_WEEK2_PRCCD"
                P_RPT_ORDER_REMAINDER_DELI_Load(sender, e)
                OBJDELI_STAN.SelectIndex = 1
                OBJDELI_STAN.Enabled = True
            End If

        End If
        ' Each reload rewrites the header rows from the template, so the quantity labels are
        ' written again at their NUMCOL positions.
        If xSUB_GUBUN = "REM" Or xSUB_GUBUN = "REM_WEEK2" Then
            mCOL_TEXT = {"작지오더량", "실제 생산량", "작지 생산량", "잔량"}
        End If
        For intCount = 0 To mCOL_TEXT.Length - 1
            setData(vS1, NUMCOL + (intCount * 2), pROW - 2, mCOL_TEXT(intCount))
        Next
    End Sub
    ''' <summary>
    ''' Index 1 loads the weekly period list and index 2 the whole-period list; other indexes change
    ''' nothing.
    ''' </summary>
    Private Sub OBJDELI_STAN_SelectIndexChange(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OBJDELI_STAN.SelectIndexChange

        If OBJDELI_STAN.SelectIndex = 1 Then
            Call SEARCH_DELI("WEEK")
        ElseIf OBJDELI_STAN.SelectIndex = 2 Then
            Call SEARCH_DELI("ALL")
        End If

    End Sub
    ''' <summary>
    ''' The period selector and combo are visible only while the date filter is on.
    ''' </summary>
    Private Sub OBJNDATE_CHK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OBJNDATE_CHK.CheckedChanged
        If OBJNDATE_CHK.Checked = True Then
            OBJDELI_STAN.Visible = True
            OBJDELI_COMBO.Visible = True
        Else
            OBJDELI_STAN.Visible = False
            OBJDELI_COMBO.Visible = False
        End If
    End Sub

    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub
    ''' <summary>
    ''' The two week checkboxes act as a pair: changing one sets the other to the opposite state.
    ''' CheckedChanged fires only on an actual change, so one click can raise both handlers and call
    ''' SEARCH_DELI twice with the same selector.
    ''' </summary>
    Private Sub OBJWEEK_CHK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OBJWEEK_CHK.CheckedChanged
        If OBJWEEK_CHK.Checked = True Then
            OBJWEEK_CHK_ALL.Checked = False
            Call SEARCH_DELI("WEEK")
        Else
            OBJWEEK_CHK_ALL.Checked = True
            Call SEARCH_DELI("ALL")
        End If

    End Sub
    Private Sub OBJWEEK_CHK_ALL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OBJWEEK_CHK_ALL.CheckedChanged
        If OBJWEEK_CHK_ALL.Checked = True Then
            OBJWEEK_CHK.Checked = False
            Call SEARCH_DELI("ALL")
        Else
            OBJWEEK_CHK.Checked = True
            Call SEARCH_DELI("WEEK")
        End If
    End Sub
    ''' <summary>
    ''' Loads the departments for the current group code into objDEPT with an extra all row whose
    ''' code is empty; sorting by code puts that empty code first, so index 0 selects it, and
    ''' objDEPT's change handler treats index 0 as clearing part and team. An empty result leaves
    ''' the combo as it was. DS01 is later replaced by other calls; the combo keeps the table it was
    ''' bound to.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        '**************************************************************************
        '사용법 : 해당 콤보 박스의 값을 구한다.
        '***************************************************************************
        Try

            '   DataSource 생성
            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, objGCODE.Code, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow = DS01.Tables(0).NewRow()
                row("DEPT_NAME") = "사업부 전체"
                row("DEPT_CODE") = ""
                DS01.Tables(0).Rows.Add(row)

                DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"
                '   ComboBox DataSource에 바인드 
                objDEPT.cboText.DataSource = DS01.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME"
                objDEPT.cboText.ValueMember = "DEPT_CODE"
                '   첫번째 아이템을 선택한다. 
                objDEPT.cboText.SelectedIndex = 0

            End If

        Catch ex As Exception : MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for parts, filtered by group code and the selected dept; called only when a
    ''' dept other than the all row is chosen.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        '**************************************************************************
        '사용법 : 해당 콤보 박스의 값을 구한다.
        '***************************************************************************
        Try

            '   DataSource 생성
            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow = DS01.Tables(0).NewRow()
                row("PART_NAME") = "부서 전체"
                row("PART_CODE") = ""
                DS01.Tables(0).Rows.Add(row)

                DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"
                '   ComboBox DataSource에 바인드 
                objPART.cboText.DataSource = DS01.Tables(0)
                objPART.cboText.DisplayMember = "PART_NAME"
                objPART.cboText.ValueMember = "PART_CODE"
                '   첫번째 아이템을 선택한다. 
                objPART.cboText.SelectedIndex = 0

            End If

        Catch ex As Exception : MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for teams, filtered by group code, dept and part; called only when a part other
    ''' than the all row is chosen.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        '**************************************************************************
        '사용법 : 해당 콤보 박스의 값을 구한다.
        '***************************************************************************
        Try

            '   DataSource 생성
            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow = DS01.Tables(0).NewRow()
                row("TEAM_NAME") = "팀 전체"
                row("TEAM_CODE") = ""
                DS01.Tables(0).Rows.Add(row)

                DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"
                '   ComboBox DataSource에 바인드 
                objTEAM.cboText.DataSource = DS01.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME"
                objTEAM.cboText.ValueMember = "TEAM_CODE"
                '   첫번째 아이템을 선택한다. 
                objTEAM.cboText.SelectedIndex = 0

            End If

        Catch ex As Exception : MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 is the all row added by KEY_COUNT_DEPT, so choosing it unbinds the part and team
    ''' lists instead of filtering them.
    ''' </summary>
    Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_PART()
        End If
    End Sub

    ''' <summary>
    ''' Likewise the all-parts row unbinds the team list, and any other part reloads teams for that
    ''' part.
    ''' </summary>
    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_TEAM()
        End If
    End Sub

End Class
