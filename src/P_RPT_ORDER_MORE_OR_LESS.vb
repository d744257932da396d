Option Explicit On

Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports FarPoint.Win


''' <summary>
''' Form that loads a spreadsheet template, fills it with over/under-shortage rows from a stored
''' procedure and prints it. The left header block sits in rows 0-14 of column 0, the title is at
''' row 12 column 3, column labels are at row pROW - 2, and data starts at row pROW.
''' </summary>
Public Class P_RPT_ORDER_MORE_OR_LESS

#Region "'클래스 변수 지정 부분"
    Inherits Calvenex.B_PFP1
    ''' <summary>
    ''' Result row count plus one. It is compared with 10000 to decide whether the PRG_SET progress
    ''' display is used.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Copy of the global cPRGTAG taken at load. LEFT_HEADER_SET writes it back to cPRGTAG before
    ''' printing the site line, so the header shows this form's tag.
    ''' </summary>
    Dim PRGTAG As String = ""

    ''' <summary>
    ''' One PrintInfo instance that form_print_setting_VS1 refills and reassigns to the active sheet
    ''' before each print.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo    '페이지 설정
    ''' <summary>
    ''' Base name of the XML template under REPORT_XML. The same name is the REPORT_NAME key used to
    ''' look up print margins.
    ''' </summary>
    Dim xREPORT_NAME As String = ""

    Dim tSCOL As Object = 0
    Dim tECOL As Object = 0
    Dim xSUB_GUBUN As Object = ""
    ''' <summary>
    ''' Index of the first data row. Row pROW is kept as the formatting template that each later
    ''' data row copies. Row pROW - 2 holds the column labels that the search tests, such as the
    ''' week-date and shortage headers.
    ''' </summary>
    Dim pROW As Object = 18
    Dim SHEET_INDEX As Object

    ''' <summary>
    ''' Each of these seven arrays has 18 slots, indexes 0-17. DATA_SEARCH01 reallocates all of them
    ''' to zeros at the start of every search.
    ''' </summary>
    Dim xQTY_1(17) As Double
    Dim xQTY_2(17) As Double
    Dim xQTY_3(17) As Double
    Dim xQTY_T(17) As Double
    Dim xQTY_KR(17) As Double
    Dim xQTY_VN(17) As Double
    Dim xQTY_GT(17) As Double
    ''' <summary>
    ''' Height applied to every data row from pROW to the last non-empty row after a search.
    ''' </summary>
    Dim rHEIGHT As Object = 10

    ''' <summary>
    ''' Label written at column 10 (combined mode) or column 8 by COL_SET. mCOL_TEXT2 holds the pair
    ''' written at columns 4 and 6 in the single-order modes.
    ''' </summary>
    Dim mCOL_TEXT() As String = {}
    Dim mCOL_TEXT2() As String = {}
    Dim NUMCOL As Integer = 0

    ''' <summary>
    ''' Top offset given to the "rectangle1" signature shape each time it is positioned.
    ''' </summary>
    Dim SignBoxTopMargin As Integer = 35

    ''' <summary>
    ''' String process code that selects column labels and branches. Where it is compared with the
    ''' number 16, VB converts it to a numeric comparison, so the value "2" follows the non-16
    ''' branches.
    ''' </summary>
    Dim PRCCD as String = "2"

    Private Sub P_RPT_ORDER_MORE_OR_LESS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '폼 로드 이벤트 

        xREPORT_NAME = "F_RPT_MORE_OR_LESS"

        ' The form name is appended to the caption before the caption tests below, so the mode is
        ' picked from the caption text plus the name.
        Me.Text = Me.Text & " [" & Me.Name & "]"

        ' Captured before FORM_INIT and DATA_INIT, which reach LEFT_HEADER_SET; that method copies
        ' this value back into cPRGTAG.
        PRGTAG = cPRGTAG

        ' Checked and then locked, so the delivery-range condition always applies and
        ' DATA_SEARCH01 takes its start and end from the delivery combo.
        OBJNDATE_CHK.Checked = True
        OBJNDATE_CHK.Enabled = False

        objDATE.SDATE = STR2DATE(Pub.DAT)

        ' The caption decides the order mode: index 3 is the combined report with the wide
        ' template, index 1 and index 2 use the "-1" template. The combined phrase is tested first
        ' because the index 1 phrase is related to it.
        If InStr(Me.Text, "예비오더. 작지오더 과부족 전체체크") >= 1 Then
            OBJ_ORDER_GUBN.SelectIndex = 3 : xREPORT_NAME = "F_RPT_MORE_OR_LESS"
        ElseIf InStr(Me.Text, "예비오더 과부족 전체체크") >= 1 Then
            OBJ_ORDER_GUBN.SelectIndex = 1 : xREPORT_NAME = "F_RPT_MORE_OR_LESS-1"
        Else
            OBJ_ORDER_GUBN.SelectIndex = 2 : xREPORT_NAME = "F_RPT_MORE_OR_LESS-1"
        End If

        ' FORM_INIT must come after the mode and template name are set, because it opens the
        ' template by name and lays out labels by mode. DATA_INIT then writes headers into the
        ' loaded sheet.
        FORM_INIT()
        DATA_INIT()

    End Sub

    ''' <summary>
    ''' Opens the XML template, trims it to header plus one template data row, inserts the ten-row
    ''' left header block, places the signature shape, prepares the delivery combo and writes the
    ''' mode-specific column labels.
    ''' </summary>
    Private Sub FORM_INIT()
        ' 폼 초기화 

        TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True}, Nothing)

        grpCondHide(New Control() {vS1})
        grpCond.Visible = False

        OBJPSEL.Enabled = False
        OBJPSEL(0) = True

        Dim fn As String = ""
        Dim rowsel As Integer = 0

        '$ 레포트 초기화
        Dim SUBDIR As String = Application.StartupPath & "\REPORT_XML\"

        ' If the REPORT_XML folder is missing, the template is not opened and none of the layout
        ' below runs.
        If System.IO.Directory.Exists(SUBDIR) Then
            fn = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If fn = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            fn = fn & ".xml"
            OpenSpreadFile(fn)

            ' Row pROW keeps its formatting (data only cleared) as the style source for data rows.
            ' Rows below it lose content and formatting except the last column. RowCount then cuts
            ' the sheet back to the template row.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, (vS1.ActiveSheet.ColumnCount - 2), False)
            vS1.ActiveSheet.RowCount = pROW + 1

            ' Ten rows inserted at the top push the template down to make room for the 15-line
            ' left header block (rows 0-14).
            vS1.ActiveSheet.AddRows(0, 10)

            ' Copies column 0 of rows 10-19 up to rows 0-9, data only, and then clears the data
            ' there, leaving rows 0-9 empty in column 0 for LEFT_HEADER_SET.
            vS1.ActiveSheet.CopyRange(10, 0, 0, 0, 10, 1, True)
            vS1.ActiveSheet.ClearRange(0, 0, 10, 1, True)

            ' Row 0 gets height 12 and rows 1-14 get height 6, sized for the 4-point font that
            ' LEFT_HEADER_SET applies to those header lines.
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

            ' The signature shape is optional in a template. Its picture is loaded from SIGN.PNG
            ' here only when Pub.NAT is "3", but it is moved to SignBoxTopMargin either way.
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                If Pub.NAT = "3" Then
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                Else
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                End If
            End If

            ' Index 2 selects the whole delivery range. The selectors are hidden, so
            ' SEARCH_DELI("ALL") fills the combo that the search and header read.
            OBJDELI_STAN.SelectIndex = 2 : OBJDELI_STAN.Visible = False : OBJDELI_COMBO.Visible = False

            SEARCH_DELI("ALL")

            With vS1.ActiveSheet
                ' Despite its name, rowsel walks over columns here, translating the two label rows
                ' above the data with WORDCONV_LAN.
                For rowsel = 0 To .ColumnCount - 1
                    '' 2015-08-08 스프레드 초기화시 한번지워지면 서버에 있는 양식도 지워지므로 기존자료있으면 
                    If IsNothing(getData(vS1, rowsel, pROW - 1)) = False Then
                        setData(vS1, rowsel, pROW - 1, WORDCONV_LAN(getData(vS1, rowsel, pROW - 1)))
                    End If
                    setData(vS1, rowsel, pROW - 2, WORDCONV_LAN(getData(vS1, rowsel, pROW - 2)))
                Next
            End With

            Dim dtlCnt As Integer = 0
            ' Combined mode keeps the production label at column 10. Modes 1 and 2 move it to
            ' column 8 and add an order/actual label pair.
            Dim ColIndex As Integer = 10
            mCOL_TEXT = {"작지생산량"}

            If OBJ_ORDER_GUBN.SelectIndex = 1 Then
                mCOL_TEXT2 = {"예비오더량", "실제생산량"}
                ColIndex = 8
            ElseIf OBJ_ORDER_GUBN.SelectIndex = 2 Then
                mCOL_TEXT2 = {"작지오더량", "실제생산량"}
                ColIndex = 8
            End If

            With vS1.ActiveSheet
                For dtlCnt = 0 To mCOL_TEXT.Length - 1
                    setData(vS1, ColIndex, pROW - 2, mCOL_TEXT(dtlCnt))
                Next

                If OBJ_ORDER_GUBN.SelectIndex <> 3 Then
                    For dtlCnt = 0 To mCOL_TEXT2.Length - 1
                        ' 4 + 2 * dtlCnt puts the first label at column 4 and the second at column
                        ' 6.
                        setData(vS1, (4) + (2 * dtlCnt), pROW - 2, mCOL_TEXT2(dtlCnt))
                    Next
                End If

                ' COL_SET rewrites the same labels according to PRCCD, so its choice replaces the
                ' defaults just written.
                COL_SET()


                ' The signature picture is loaded again here regardless of Pub.NAT, so after
                ' FORM_INIT the shape has the image in both cases.
                If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                End If


            End With

        End If


    End Sub

    ''' <summary>
    ''' Fills OBJDELI_COMBO through CALC_DELI. "WEEK" and "ALL" are the modes used by the handlers
    ''' in this form.
    ''' </summary>
    Private Sub SEARCH_DELI(ByVal SEL As String)

        CALC_DELI(SEL, OBJDELI_COMBO)

    End Sub

    ''' <summary>
    ''' JDATE_SET runs first, then HEADER_SETTING writes the title and (through LEFT_HEADER_SET) the
    ''' left header block.
    ''' </summary>
    Private Sub DATA_INIT()
        ' 데이터 초기화 

        JDATE_SET()

        HEADER_SETTING()

    End Sub

    ''' <summary>
    ''' Each search starts from a trimmed sheet: rows past the template row are dropped and the
    ''' template row's data is cleared, so old results never mix with new ones.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        vS1.ActiveSheet.RowCount = pROW + 1

        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)

        DATA_SEARCH01()

        ' When both OBJPSEL options are on, all five toolbar flags are turned off. Otherwise only
        ' the fifth is left on.
        If OBJPSEL(0) = True And OBJPSEL(1) = True Then
            TLS_SET(tlsMain, Nothing, {False, False, False, False, False}, Nothing)
        Else
            TLS_SET(tlsMain, Nothing, {False, False, False, False, True}, Nothing)
        End If

    End Sub

    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub vS1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        vS_KeyDown(vS1, sender, e)
    End Sub

    ''' <summary>
    ''' Turns on the third and fifth toolbar flags while the grid has focus. LostFocus below turns
    ''' the third off again.
    ''' </summary>
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim rowsel As Integer = vS1.ActiveSheet.ActiveRow.Index

        TLS_SET(tlsMain, Nothing, {False, False, True, False, True}, Nothing)
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        TLS_SET(tlsMain, Nothing, {False, False, False, False, True}, Nothing)
    End Sub

    ''' <summary>
    ''' Runs when the user switches sheets. Condition controls are cleared, and a sheet shorter than
    ''' the template layout gets the ten-row header block inserted.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As EventArgs) Handles vS1.ActiveSheetChanged
        '액티브 시트가 바뀔때 마다 빈 행렬을 첨가

        CTR_CLEAR(pnlTop)
        CTR_CLEAR(grpCond)

        ' A sheet with fewer than pROW + 1 rows has not been laid out yet. For such a sheet the
        ' data row is taken to start at row 8 before the insert.
        If vS1.ActiveSheet.RowCount < pROW + 1 Then

            pROW = 8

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

            ' 8 + 7 + 2 + 1 = 18: after ten rows are inserted at the top, the data row moves from
            ' 8 back to the default 18.
            pROW = pROW + 7 + 2 + 1
        End If

        ' Headers and column labels are rewritten because the newly active sheet has its own
        ' cells.
        HEADER_SETTING()

        LEFT_HEADER_SET()

        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
        End If

        COL_SET()

    End Sub

    ''' <summary>
    ''' Runs the report query and fills the grid. Returns True when rows are written. Returns False
    ''' for mode 1, for an empty result and on any exception; each of these paths restores the
    ''' cursor and grid state.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean


        Try

            Dim tmpDR As DataRow = Nothing
            Dim rowsel01 As Integer = 0

            vS1.Enabled = False

            ProgressBar1.Visible = True : PanelP11.Visible = True

            Dim I, col1, I2, colmax, J, istartrow1, istartrow2, istartrow3, tmprow1, tmprow2 As Integer
            Dim I3, tmprow3, I4, tmprow4, I5, tmprow5 As Integer
            I = 0 : J = 0 : I2 = 0 : col1 = 0 : colmax = 0 : I3 = 0 : I4 = 0 : I5 = 0
            istartrow1 = pROW : istartrow2 = pROW : istartrow3 = pROW : tmprow1 = 0 : tmprow2 = 0 : tmprow3 = 0 : tmprow4 = 0 : tmprow5 = 0
            Dim WPRCCD As String = "0" : Dim WFRCCD As String = "0" : Dim WORDER As String = "0"

            Dim WSALESCUST, WSALESCUST_NAME, WPERSON As String
            WSALESCUST = "" : WSALESCUST_NAME = "" : WPERSON = ""

            Dim STRM_U, STRM_L, WITEM, AITEM, GONo As String
            STRM_U = "" : STRM_L = "" : WITEM = "" : AITEM = "" : GONo = ""

            ' CB1 and CB2 use thin gray lines on all sides. CB4 differs only in its second side, a
            ' red 2-pixel line, and is used to mark a change of SORT_1 group.
            Dim Linecolor As New  FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim UPcolor As New  FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim DNcolor As New  FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim SIcolor As New  FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim RdLine As New  FarPoint.Win.ComplexBorderSide(Color.Red, 2, Drawing2D.DashStyle.Solid)
            Dim CB1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(UPcolor, Linecolor, DNcolor, SIcolor)
            Dim CB2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(UPcolor, Linecolor, DNcolor, SIcolor)
            Dim CB3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(UPcolor, Linecolor, DNcolor, RdLine)
            Dim CB4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(UPcolor, RdLine, DNcolor, SIcolor)

            Dim D_GUBUN As String = "3"

            tSCOL = 5 : tECOL = 14

            ' The running total arrays are reset for every search.
            ReDim xQTY_1(17) : ReDim xQTY_2(17) : ReDim xQTY_3(17) : ReDim xQTY_T(17) : ReDim xQTY_KR(17) : ReDim xQTY_VN(17) : ReDim xQTY_GT(17)

            ' Each OBJPSEL option turns on "1" flags passed to the procedure. Option 0 sets two
            ' flags, option 1 sets one.
            If OBJPSEL(0) = True Then WPRCCD = "1" : WORDER = "1"
            If OBJPSEL(1) = True Then WFRCCD = "1"

            With vS1.Sheets(vS1.ActiveSheetIndex)
                .Columns(0, vS1.ActiveSheet.ColumnCount - 1).CellPadding.Top = 1
            End With

            Dim GSTART As String = ""
            Dim GEND As String = ""

            If OBJNDATE_CHK.Checked = True Then
                ' SelectedValue must look like "start~end". Without a "~", IN_VAL(1) throws and
                ' the Catch below logs it.
                Dim IN_VAL() As String : IN_VAL = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")

                GSTART = IN_VAL(0)
                GEND = IN_VAL(1)
            Else
                ' With the date filter off, a very wide fixed range stands in for "no limit".
                GSTART = "2001-01-01"
                GEND = "2100-12-31"
            End If

            Me.Cursor = Cursors.WaitCursor

            'DATA INPUT

            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            Dim sqlTBL As String = ""
            Dim C1 As String = ""
            ' Index 1 maps to TNA2 and index 2 to TNA1. Every other index, including combined mode
            ' 3, maps to TNA3.
            If OBJ_ORDER_GUBN.SelectIndex = 1 Then
                sqlTBL = "TNA2"
            ElseIf OBJ_ORDER_GUBN.SelectIndex = 2 Then
                sqlTBL = "TNA1"
            Else
                sqlTBL = "TNA3"
            End If
            Dim C5 As String = ""

            ' In mode 1 the method shows the no-data message and returns False without calling the
            ' procedure.
            If OBJ_ORDER_GUBN.SelectIndex = 1 Then
                ProgressBar1.Visible = False : PanelP11.Visible = False
                SPR_END(vS1)
                Me.Cursor = Cursors.Arrow
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.") : vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW, 0, pROW, vS1.ActiveSheet.NonEmptyColumnCount - 1).Border = CB2
                HEADER_SETTING()
                Return False : Exit Function
            End If

            ' The arguments are positional: the report date is passed twice as both range ends,
            ' followed by the delivery range and the three flags. The long run of empty strings
            ' fills the procedure's remaining parameters.
            DS01 = PrcDS("[USP_RPT_PROCESSING_LIST_N_REMAINDER_DELI_NEW10_1_VER2]", cn, sqlTBL, M_G_CONV.DATE2STR(objDATE.SDATE), M_G_CONV.DATE2STR(objDATE.SDATE), GSTART, GEND, WPRCCD _
                                                                        , WFRCCD, WORDER, "", "3", C1, "", "", "", "", "", "", "" _
                                                                        , "", "", "", "", "", "", "", "", "2", D_GUBUN, C5, WSALESCUST, "", WPERSON, "1")

            ' An empty result leaves the cleared template row with border CB2, and the title is
            ' refreshed so the header still matches the conditions.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False : PanelP11.Visible = False
                SPR_END(vS1)
                Me.Cursor = Cursors.Arrow
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.") : vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW, 0, pROW, vS1.ActiveSheet.NonEmptyColumnCount - 1).Border = CB2
                HEADER_SETTING()
                Return False : Exit Function
            End If

            Dsu01 = DS01.Tables(0).Rows.Count + 1

            ' The grid is hidden and its layout suspended while rows are added. Both the success
            ' path and the Catch restore Visible and ResumeLayout.
            vS1.Visible = False : vS1.SuspendLayout() : vS1.Enabled = True
            If Dsu01 > 10000 Then
                PRG_SET(prg, Me, Dsu01)
            End If

            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1
            I = pROW
            ' Result columns after "SEL" map to sheet columns: sheet column c reads DataRow column
            ' c + rowsel01. For example, with SEL at index 2, sheet column 0 reads result column
            ' 3.
            tmprow1 = pROW : tmprow2 = pROW : tmprow3 = pROW : rowsel01 = DS01.Tables(0).Columns.IndexOf("SEL") + 1

            vS1.ActiveSheet.ClearRange(I, 0, 1, vS1.ActiveSheet.ColumnCount, True)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(I, 0, I, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Border = CB1

            Dim TMPSTR1 As String = ""

            Dim SORT1_TMP As String = ""

            For Each tmpDR In DS01.Tables(0).Rows

                PRG_VALUE(prg, I + 1)

                If ProgressBar1.Maximum > I Then
                    ProgressBar1.Value = I + 1
                End If

                ' The first result row reuses the template row. Each later row is inserted, copies
                ' the template row's formatting, has its data cleared and gets border CB1.
                If I > pROW Then
                    vS1.ActiveSheet.AddRows(I, 1)
                    vS1.ActiveSheet.SetRowHeight(I, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, I, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(I, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(I, 0, I, vS1.ActiveSheet.ColumnCount - 1).Border = CB1
                End If

                vS1.Sheets(vS1.ActiveSheetIndex).Cells(I, 0, I, vS1.ActiveSheet.ColumnCount - 1).ForeColor = Color.Black

                ' Fills every column except the last, whose template content FORM_INIT also left
                ' in place.
                For col1 = 0 To vS1.ActiveSheet.ColumnCount - 2
                    If Not Trim(tmpDR(col1 + rowsel01)) = "" Then
                        ' Numbers are colored by sign. Negatives are red. Positives under the
                        ' remainder or shortage header get a "+" prefix and blue. Other non-zero
                        ' values are black. Zero stays blank.
                        If IsNumeric(tmpDR(col1 + rowsel01)) Then
                            If tmpDR(col1 + rowsel01) < 0 Then
                                ''2015-06-30 소수점표현 안되는 문제해결
                                setData(vS1, col1, I, Trim(tmpDR(col1 + rowsel01)), "")
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(I, col1, I, col1).ForeColor = Color.Red
                            ElseIf tmpDR(col1 + rowsel01) > 0 And (getData(vS1, col1, pROW - 2) = "잔량" Or getData(vS1, col1, pROW - 2) = "과부족량") Then
                                setData(vS1, col1, I, "+" & Trim(tmpDR(col1 + rowsel01)), "")
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(I, col1, I, col1).ForeColor = Color.Blue
                            ElseIf Not tmpDR(col1 + rowsel01) = 0 Then
                                setData(vS1, col1, I, Trim(tmpDR(col1 + rowsel01)), "")
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(I, col1, I, col1).ForeColor = Color.Black
                            End If
                        Else
                            ' Text values are written as they are, and the row's SEL code is
                            ' attached through setCell. The week-date pass after the loop reads
                            ' that code back with getCell.
                            setData(vS1, col1, I, Trim(tmpDR(col1 + rowsel01)), "")
                            setCell(vS1, col1, I, tmpDR("SEL"))
                        End If
                    End If
                Next

                ' SEL "333" marks a subtotal row and "999" the grand total; each gets its label
                ' and background. The different counts of blank spaces make these cells unequal to
                ' their neighbors, so columns merged with MergePolicy.Always do not join them to
                ' adjacent rows.
                If Trim(tmpDR("SEL")) = "333" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(I, 0, I, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                    setData(vS1, 0, I, "주계")
                    setData(vS1, 1, I, " ")
                    setData(vS1, 2, I, " ")

                    ' The week-date column is 14 in combined mode and 12 in the other modes, which
                    ' matches the merge setup after the loop.
                    If OBJ_ORDER_GUBN.SelectIndex = 3 Then setData(vS1, 14, I, "")
                    If OBJ_ORDER_GUBN.SelectIndex <> 3 Then setData(vS1, 12, I, "")


                ElseIf Trim(tmpDR("SEL")) = "777" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(I, 0, I, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT6_TMS
                    setData(vS1, 1, I, "   ")
                    setData(vS1, 2, I, "   ")
                ElseIf Trim(tmpDR("SEL")) = "999" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(I, 0, I, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                    setData(vS1, 0, I, "전체합계")
                    setData(vS1, 1, I, "    ")
                    setData(vS1, 2, I, "    ")

                    If OBJ_ORDER_GUBN.SelectIndex = 3 Then setData(vS1, 14, I, " " & getData(vS1, 14, I) & " ")
                    If OBJ_ORDER_GUBN.SelectIndex <> 3 Then setData(vS1, 12, I, " " & getData(vS1, 12, I) & " ")


                End If

                ' Rows are grouped into 60-row blocks counted from pROW, and the final row always
                ' closes a block. For example, with pROW 18 and 100 results, blocks end at I = 77
                ' and I = 117. Even-numbered blocks get a trailing space in column 0 so equal
                ' values in adjacent blocks stop merging across the boundary.
                If I > pROW And (((I - pROW + 1) Mod 60) = 0 Or (I - pROW + 1) = DS01.Tables(0).Rows.Count) Then
                    Dim xSpace As String = ""
                    If I3 Mod 2 = 0 Then
                        xSpace = " "
                        For I5 = tmprow1 To I
                            setData(vS1, 0, I5, getData(vS1, 0, I5) & xSpace)
                        Next
                    Else
                        For I5 = tmprow1 To I
                            setData(vS1, 0, I5, getData(vS1, 0, I5))
                        Next
                    End If
                End If

                ' Same block rule for column 1. tmprow1 and I3 advance only here, after both
                ' columns are handled, so the column 0 pass above must stay before this one.
                If I > pROW And (((I - pROW + 1) Mod 60) = 0 Or (I - pROW + 1) = DS01.Tables(0).Rows.Count) Then
                    Dim xSpace As String = ""
                    If I3 Mod 2 = 0 Then
                        xSpace = " "
                        For I5 = tmprow1 To I
                            setData(vS1, 1, I5, getData(vS1, 1, I5) & xSpace)
                        Next
                    Else
                        For I5 = tmprow1 To I
                            setData(vS1, 1, I5, getData(vS1, 1, I5))
                        Next
                    End If

                    tmprow1 = I + 1
                    I3 = I3 + 1
                End If

                ' The PRCCD 16 branch also closes blocks every 14 rows when there are more than 16
                ' results. Otherwise the week-date column uses the same 60-row blocks, tracked by
                ' its own tmprow2 and I4 counters.
                If PRCCD = 16 Then
                    If DS01.Tables(0).Rows.Count > 16 AndAlso (I > pROW And (((I - pROW + 1) Mod 60) = 0 Or ((I - pROW + 1) Mod 14) = 0 Or (I - pROW + 1) = DS01.Tables(0).Rows.Count)) Then
                        Dim xSpace As String = ""
                        If I4 Mod 2 = 0 Then
                            xSpace = " "
                            For I5 = tmprow2 To I

                                If OBJ_ORDER_GUBN.SelectIndex = 3 Then
                                    setData(vS1, 14, I5, getData(vS1, 14, I5) & xSpace)
                                Else
                                    setData(vS1, 12, I5, getData(vS1, 12, I5) & xSpace)
                                End If

                            Next
                        Else
                            For I5 = tmprow2 To I
                                If OBJ_ORDER_GUBN.SelectIndex = 3 Then
                                    setData(vS1, 14, I5, getData(vS1, 14, I5))
                                Else
                                    setData(vS1, 12, I5, getData(vS1, 12, I5))
                                End If

                            Next
                        End If

                        tmprow2 = I + 1
                        I4 = I4 + 1
                    End If
                Else

                    If I > pROW And (((I - pROW + 1) Mod 60) = 0 Or (I - pROW + 1) = DS01.Tables(0).Rows.Count) Then
                        Dim xSpace As String = ""
                        If I4 Mod 2 = 0 Then
                            xSpace = " "
                            For I5 = tmprow2 To I
                                If OBJ_ORDER_GUBN.SelectIndex = 3 Then
                                    setData(vS1, 14, I5, getData(vS1, 14, I5) & xSpace)
                                Else
                                    setData(vS1, 12, I5, getData(vS1, 12, I5) & xSpace)
                                End If
                            Next
                        Else
                            For I5 = tmprow2 To I
                                If OBJ_ORDER_GUBN.SelectIndex = 3 Then
                                    setData(vS1, 14, I5, getData(vS1, 14, I5))
                                Else
                                    setData(vS1, 12, I5, getData(vS1, 12, I5))
                                End If
                            Next
                        End If

                        tmprow2 = I + 1
                        I4 = I4 + 1
                    End If
                End If

                ' Only detail rows with SEL "1" and PRCCD 16 get the red CB4 border, and only when
                ' SORT_1 differs from the previous row's value. SORT1_TMP is updated on every row,
                ' including total rows.
                If tmpDR("SEL") = "1" And PRCCD = 16 Then
                    If I > pROW And Not Trim(CStr(tmpDR("SORT_1"))) = SORT1_TMP Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(I, 0, I, vS1.ActiveSheet.ColumnCount - 1).Border = CB4
                    End If
                End If
                SORT1_TMP = Trim(tmpDR("SORT_1"))
                I = I + 1
            Next

            ' Column 0 merges under the Restricted policy and column 1 under Always. The week-date
            ' column merges under Always as well.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Always)
            If OBJ_ORDER_GUBN.SelectIndex = 3 Then
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(14, MergePolicy.Always)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(12, MergePolicy.Always)
            End If

            For I = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(I, rHEIGHT)
            Next

            '' 2015-10-26 마지막 열의 주차일자 부분에 대해서 물결표 표현을 위해서 작업수정
            Dim J2 As Integer = 0
            ' In week-date cells tagged "1", characters 1-7 and 9-15 are kept and the 8th is
            ' replaced with "~". For example, a 15-character "aaaaaaaXbbbbbbb" becomes
            ' "aaaaaaa~bbbbbbb". The PRCCD 16 branch joins the two halves without a separator.
            If PRCCD <> 16 Then
                For J = 0 To vS1.ActiveSheet.NonEmptyColumnCount - 1
                    If getData(vS1, J, pROW - 2) = "주차일자" Then
                        For J2 = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                            If getCell(vS1, J, J2) = "1" Then
                                setData(vS1, J, J2, Mid(CStr(getData(vS1, J, J2)), 1, 7) & "~" & Mid(CStr(getData(vS1, J, J2)), 9, 7))
                            End If
                        Next
                    End If
                Next
            End If
            If PRCCD = 16 Then
                For J = 0 To vS1.ActiveSheet.NonEmptyColumnCount - 1
                    If getData(vS1, J, pROW - 2) = "주차일자" Then
                        For J2 = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                            If getCell(vS1, J, J2) = "1" Then
                                setData(vS1, J, J2, Mid(CStr(getData(vS1, J, J2)), 1, 7) & Mid(CStr(getData(vS1, J, J2)), 9, 7))
                            End If
                        Next
                    End If
                Next

                ' With exactly 16 results in the PRCCD 16 branch, the week-date cell of the first
                ' data row is cleared.
                If DS01.Tables(0).Rows.Count = 16 Then
                    If OBJ_ORDER_GUBN.SelectIndex = "3" Then
                        setData(vS1, 14, pROW, "")
                    Else
                        setData(vS1, 12, pROW, "")
                    End If
                End If
            End If

            Me.Cursor = Cursors.Arrow

            ' The title is rewritten after filling, and SPR_END runs once the grid is visible
            ' again.
            HEADER_SETTING()

            ProgressBar1.Visible = False : PanelP11.Visible = False
            vS1.Enabled = True

            vS1.Visible = True
            vS1.ResumeLayout(True)

            SPR_END(vS1)

            Return True : Exit Function

        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            ProgressBar1.Visible = False : PanelP11.Visible = False
            vS1.Enabled = True
            vS1.Visible = True
            vS1.ResumeLayout(True)
            MsgLogBox(ex)
            Return False : Exit Function
        End Try


    End Function

    ''' <summary>
    ''' Writes STOT elements 0 through xROW2 - xROW1 into row j. Going by setData's argument order
    ''' elsewhere, xROW1 + i is the column. The return value is never assigned, so the result is
    ''' False.
    ''' </summary>
    Private Function STOT_DISPLAY01(ByVal j As Long, ByRef STOT As Object, ByVal xROW1 As Long, ByVal xROW2 As Long) As Boolean
        Dim i As Integer = 0
        Dim I2 As Integer = 0

        For i = 0 To xROW2 - xROW1
            setData(vS1, xROW1 + i, j, STOT(i))
        Next

    End Function

    ''' <summary>
    ''' Builds the report title in row 12, column 3 from the OBJPSEL labels, the order mode and the
    ''' delivery standard. It also calls LEFT_HEADER_SET, so every title refresh rewrites the left
    ''' header block too.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        '제목 바 설정하는 부분 ..
        Dim SEL_TMP As String = ""
        Dim SEL_TMP2 As String = ""
        Dim SEL_TMP3 As String = ""
        Dim SEL_TMP4 As String = ""
        Dim SEL_TMP5 As String = ""
        Dim Hrow As Integer = 0 : Dim HCol As Integer = 0
        Dim SEL_TMP6 As String = ""

        Dim SEL_TMP65 As String = ""
        ' The delivery label is empty when the date filter is off. Otherwise it is the weekly
        ' label for index 1, the whole-range label for index 2 and empty for any other index.
        SEL_TMP6 = IIf(OBJNDATE_CHK.Checked = False, "", IIf(OBJDELI_STAN.SelectIndex = 1, "주별", IIf(OBJDELI_STAN.SelectIndex = 2, "전체", "")))
        SEL_TMP65 = IIf(SEL_TMP6 <> "", SEL_TMP6, "") & "체크"

        Hrow = 12 : HCol = 3

        ' The OBJPSEL(1) label comes first and the OBJPSEL(0) label is appended after a "."; with
        ' both on, the result is cPSEL_DTAIL2.cPSEL_DTAIL1.
        If OBJPSEL(1) = True Then

            If SEL_TMP = "" Then
                SEL_TMP = SEL_TMP & cPSEL_DTAIL2
            Else
                SEL_TMP = SEL_TMP & "." & cPSEL_DTAIL2
            End If
        End If

        If OBJPSEL(0) = True Then


            If SEL_TMP = "" Then
                SEL_TMP = SEL_TMP & cPSEL_DTAIL1
            Else
                SEL_TMP = SEL_TMP & "." & cPSEL_DTAIL1
            End If

        End If

        LEFT_HEADER_SET()
        Dim SEL_TMP7 As String = ""

        Dim SEL_TMP75 As String = ""

        If OBJ_ORDER_GUBN.SelectIndex = 2 Then
            SEL_TMP7 = "작지오더"
        ElseIf OBJ_ORDER_GUBN.SelectIndex = 1 Then
            SEL_TMP7 = "예비오더"
        Else
            SEL_TMP7 = "예비오더.작지오더"
        End If

        ' SEL_TMP2, SEL_TMP3 and SEL_TMP5 are never filled in this method, so SEL_TMP4 stays empty
        ' and adds nothing to the title.
        SEL_TMP4 = SEL_TMP2 & _
                   SEL_TMP3 & _
                   SEL_TMP5
        SEL_TMP4 = SEL_TMP4 & IIf(SEL_TMP5 <> "", " " & SEL_TMP5, "")
        If SEL_TMP4 <> "" Then SEL_TMP4 = " " & SEL_TMP4

        SEL_TMP75 = "제직"


        setData(vS1, HCol, Hrow, _
               WORDCONV_LAN(SEL_TMP) & IIf(SEL_TMP4 <> "", WORDCONV_LAN(SEL_TMP4), "") & IIf(SEL_TMP75 <> "", " " & WORDCONV_LAN(SEL_TMP75), "") & " " & SEL_TMP7 & " " & WORDCONV_LAN("과부족") & " " & IIf(SEL_TMP6 <> "", WORDCONV_LAN(SEL_TMP6), "") & "체크")

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(Hrow, HCol)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Bottom
            ' The font size comes from Report_HEADER_FONT_SIZE based on the length of the final
            ' title text, so the title must be written before this line.
            .Font = New Font("굴림", Report_HEADER_FONT_SIZE(Len(getData(vS1, HCol, Hrow))), FontStyle.Bold Or FontStyle.Underline)
        End With

    End Sub

    ''' <summary>
    ''' Writes the fifteen "label : value" lines of the left header into rows 0-14 of column 0. The
    ''' labels are translated, and the values come from the report date, the delivery range, the
    ''' signed-in user and fixed global condition strings.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        '제목 바 설정하는 부분 ..
        Dim SEL_TMP1 As String = ""
        Dim SEL_PSEL1, SEL_WSEL1 As String
        SEL_PSEL1 = "" : SEL_WSEL1 = ""
        SEL_PSEL1 = cPsel1 : SEL_WSEL1 = cWCHK3
        Dim SEL_NATsel1 As String
        SEL_NATsel1 = "전체"


        If OBJNDATE_CHK.Checked = True Then
            Dim IN_VAL() As String : IN_VAL = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
            ' For a specific delivery range, the text shows both combo dates and the combo item's
            ' text from its 6th character on. For example, item "12345ABC" (length 8) gives
            ' Mid(..., 6, 3) = "ABC".
            If OBJDELI_STAN.SelectIndex = 2 Then
                SEL_TMP1 = "(전체)"
            Else
                SEL_TMP1 = " 납기일:" & STR2DATE_KOR(IN_VAL(0)) & "~" & STR2DATE_KOR(IN_VAL(1)) & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"
            End If
        Else
            SEL_TMP1 = "(전체)"
        End If

        ' Restores this form's tag into the global before it is printed in row 0.
        cPRGTAG = PRGTAG

        Dim nation_sel_2 As String
        nation_sel_2 = ""
        nation_sel_2 = cNATION3

        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")")


        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(objDATE.SDATE) & WORDCONV_LAN(SEL_TMP1))
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word()))
        ' Prints cADMIN instead of the user's own name when Pub.SAN equals cPEACESAN.
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM))
        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES1)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & nation_sel_2)
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3)
        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(SEL_PSEL1))
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & cWSEL3)
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & cWCHK1)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2)
        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR3)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3)
        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & SEL_NATsel1)

        ' Rows 5, 7, 11 and 14 are dimmed to light gray.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray


        ' The 4-point font and zero top padding fit the text into the 6-high rows set during
        ' layout.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment = CellVerticalAlignment.Bottom
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left


    End Sub

    ''' <summary>
    ''' Has no checks and returns True unless the empty Try throws.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try

            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Only tsbMain5 does anything: it sets up printing and then prints the active sheet.
    ''' PrintSheet still runs when form_print_setting_VS1 exits early, using whatever PrintInfo the
    ''' sheet already has.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As ToolStripSplitButton)

        Dim rowsel As Integer = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then
        ElseIf btn.Equals(tsbMain3) Then
        ElseIf btn.Equals(tsbMain5) Then
            form_print_setting_VS1() : vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If
    End Sub

    Public Overrides Sub cmsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Open errors are shown in a message box rather than raised, so callers go on to format
    ''' whatever sheet is loaded.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim FileName1 As String = filename
        Try
            vS1.Open(FileName1)
        Catch ex As System.Exception
            Dim strMsg As String = ex.Message
            MsgBoxEx(strMsg).ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the shared PrintInfo for the active sheet. Margins, repeated rows, orientation and
    ''' centering come from the report record matching xREPORT_NAME. If no record is found, the
    ''' method returns without touching the sheet's PrintInfo.
    ''' </summary>
    Private Sub form_print_setting_VS1()


        Try

            If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then

                Exit Sub

            End If

            Dim spm = New FarPoint.Win.Spread.SmartPrintRulesCollection
            ' The scale rule's arguments are a start factor of 1.0, an end factor of 0.1 and an
            ' interval of 0.01.
            spm.Add(New ScaleRule(ResetOption.None, 1.0F, 0.1F, 0.01F))
            spm.Add(New BestFitColumnRule(ResetOption.None))
            spm.Add(New LandscapeRule(ResetOption.None))

            pi.SmartPrintRules = spm

            With pi
                .ZoomFactor = 1.0F

                .FirstPageNumber = 1

                ' Prints a cell range with preview. Grid lines, borders, row headers and column
                ' headers are hidden, while colors and shapes such as the signature are printed.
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

                .ShowTitle = PrintTitle.NoInclude
                .ShowSubtitle = PrintTitle.NoInclude

                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = PrintNotes.NoInclude
                .PrintShapes = True

                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows from 0 through the stored REPEATROWEND are repeated at the top of every
                ' page.
                .RepeatRowStart = 0

                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = -1

                .PrintToPdf = False
                .PdfWriteMode = PdfWriteMode.Overwrite
                .PdfWriteTo = PdfWriteTo.File


                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON


                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                .Orientation = T_REPORT.D_REPORT.ORIENTATION

                .Centering = T_REPORT.D_REPORT.CENTERING

                .Margin.Left = 22
                ' Footer codes: /r aligns right, /fz sets the font size to 8, and /p and /pc print
                ' the page number and page count.
                .Footer = "/r /fz" & Chr(34) & "8" & Chr(34) & " Page /p of /pc"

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
    ''' Picks the template for the new order mode, and for PRCCD 16 picks the "_ALL" variants. The
    ''' sheet is reloaded only when the name actually changes; either way the headers and column
    ''' labels are rewritten.
    ''' </summary>
    Private Sub objprccd_SelectIndexChange(sender As Object, e As EventArgs) Handles OBJ_ORDER_GUBN.SelectIndexChange
        Dim fn As String = ""
        Dim xxREPORT_NAME As String = xREPORT_NAME
        If OBJ_ORDER_GUBN.SelectIndex = 3 Then
            If PRCCD = 16 Then
                xREPORT_NAME = "F_RPT_MORE_OR_LESS_ALL"
            Else
                xREPORT_NAME = "F_RPT_MORE_OR_LESS"
            End If
        Else
            If PRCCD = 16 Then
                xREPORT_NAME = "F_RPT_MORE_OR_LESS_ALL-1"
            Else
                xREPORT_NAME = "F_RPT_MORE_OR_LESS-1"
            End If
        End If

        If xxREPORT_NAME <> xREPORT_NAME Then
            '$ 레포트 초기화
            Dim SUBDIR As String = Application.StartupPath & "\REPORT_XML\"

            ' Repeats FORM_INIT's trim and header-row insertion for the new template. The
            ' label-translation loop is not repeated here, and both branches of the Pub.NAT test
            ' load the signature picture.
            If System.IO.Directory.Exists(SUBDIR) Then
                fn = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
                If fn = "" Then
                    MsgBox("레포트가 없습니다.  확인 바랍니다.")
                    Exit Sub
                End If
                fn = fn & ".xml"

                OpenSpreadFile(fn)

                vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, (vS1.ActiveSheet.ColumnCount - 2), False)
                vS1.ActiveSheet.RowCount = pROW + 1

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

                If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                    If Pub.NAT = "3" Then
                        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                    Else
                        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                    End If

                End If
            Else
                ' Without the REPORT_XML folder the handler returns before refreshing headers,
                ' while xREPORT_NAME already holds the new name.
                Exit Sub
            End If
        End If

        HEADER_SETTING()
        LEFT_HEADER_SET()
        COL_SET()
    End Sub
    ''' <summary>
    ''' Index 1 fills the combo with week ranges and index 2 with the whole range. Any other index
    ''' leaves the combo as it is.
    ''' </summary>
    Private Sub OBJDELI_STAN_SelectIndexChange(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles OBJDELI_STAN.SelectIndexChange

        If OBJDELI_STAN.SelectIndex = 1 Then SEARCH_DELI("WEEK")
        If OBJDELI_STAN.SelectIndex = 2 Then SEARCH_DELI("ALL")

    End Sub


    ''' <summary>
    ''' The delivery selectors are shown only while the date filter is checked. FORM_INIT hides them
    ''' again after load.
    ''' </summary>
    Private Sub OBJNDATE_CHK_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OBJNDATE_CHK.CheckedChanged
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
    ''' This box and OBJWEEK_CHK_ALL are kept opposite. Changing the partner fires its handler,
    ''' which sets this box to the value it already has (so no further event) and calls SEARCH_DELI
    ''' for the same mode. As a result the combo is filled twice per click.
    ''' </summary>
    Private Sub OBJWEEK_CHK_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OBJWEEK_CHK.CheckedChanged
        If OBJWEEK_CHK.Checked = True Then
            OBJWEEK_CHK_ALL.Checked = False
            SEARCH_DELI("WEEK")
        Else
            OBJWEEK_CHK_ALL.Checked = True
            SEARCH_DELI("ALL")
        End If
    End Sub

    Private Sub OBJWEEK_CHK_ALL_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OBJWEEK_CHK_ALL.CheckedChanged
        If OBJWEEK_CHK_ALL.Checked = True Then
            OBJWEEK_CHK.Checked = False
            SEARCH_DELI("ALL")
        Else
            OBJWEEK_CHK.Checked = True
            SEARCH_DELI("WEEK")
        End If
    End Sub

    ''' <summary>
    ''' Writes the column labels for the current mode. PRCCD "1" uses receipt wording, "15" uses
    ''' shipment wording, and any other value uses production wording. Modes 1 and 2 put the main
    ''' label at column 8 and their pair at columns 4 and 6; combined mode uses column 10.
    ''' </summary>
    Private Sub COL_SET()

        Dim dtlCnt As Integer = 0
        Dim ColIndex As Integer = 10
        If PRCCD = "1" Then
            mCOL_TEXT = {"작지입고량"}
        ElseIf PRCCD = "15" Then
            mCOL_TEXT = {"작지출고량"}
        Else
            mCOL_TEXT = {"작지생산량"}
        End If

        If OBJ_ORDER_GUBN.SelectIndex = 1 Then
            ' Comparing the string PRCCD with the numbers 1 and 15 gives the same result here as
            ' the string tests above for "1" and "15".
            If PRCCD = 1 Then
                mCOL_TEXT2 = {"예비오더량", "실입고량"}
            ElseIf PRCCD = 15 Then
                mCOL_TEXT2 = {"예비오더량", "실출고량"}
            Else
                mCOL_TEXT2 = {"예비오더량", "실제생산량"}
            End If
            ColIndex = 8
        ElseIf OBJ_ORDER_GUBN.SelectIndex = 2 Then
            If PRCCD = 1 Then
                mCOL_TEXT2 = {"작지오더량", "실입고량"}
            ElseIf PRCCD = 15 Then
                mCOL_TEXT2 = {"작지오더량", "실출고량"}
            Else
                mCOL_TEXT2 = {"작지오더량", "실제생산량"}
            End If
            ColIndex = 8
        End If

        For dtlCnt = 0 To mCOL_TEXT.Length - 1
            setData(vS1, ColIndex, pROW - 2, mCOL_TEXT(dtlCnt))
        Next

        If OBJ_ORDER_GUBN.SelectIndex <> 3 Then
            For dtlCnt = 0 To mCOL_TEXT2.Length - 1
                setData(vS1, (4) + (2 * dtlCnt), pROW - 2, mCOL_TEXT2(dtlCnt))
            Next
        End If

    End Sub
End Class
