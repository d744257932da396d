' Builds a stock-difference report in the vS1 spreadsheet from a stored-procedure result. On load
' the form opens an XML template, clears everything from row pROW down, and writes the left
' criteria block and a centred title. The search button checks the style/PO input, clears the data
' area and fills it row by row from the first result table. Signed values are coloured, and rows
' whose SEL value is 2 or 3 get subtotal or total styling. The department, part and team combo
' boxes reload as a cascade when the code picker or a parent selection changes. The print button
' applies page settings and prints the active sheet.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

''' <summary>
''' Overrides tlbMain_Click from Calvenex.B_PFP1 to handle the toolbar's print button.
''' </summary>
Public Class P_RPT_STOCK_DIFFERENCE
    Inherits Calvenex.B_PFP1
    ''' <summary>
    ''' Row count of the result table plus one, so a PRG_SET progress setup only happens for results
    ''' of 10000 rows or more.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Copied from cPRGTAG at load; LEFT_HEADER_SET writes it back into cPRGTAG before row 0 of the
    ''' header uses it.
    ''' </summary>
    Dim PRGTAG As String = ""
    ''' <summary>
    ''' One PrintInfo reused across prints; form_print_setting_VS1 refills it and assigns it to the
    ''' active sheet each time.
    ''' </summary>
    Dim pi As New PrintInfo()
    ''' <summary>
    ''' Set in the Load handler, it names both the template file (plus ".xml") and the REPORT_NAME
    ''' row looked up by SEARCH_REPORT.
    ''' </summary>
    Private xREPORT_NAME As String = ""
    Private pCOL As Object = 0
    ''' <summary>
    ''' First data row and template row. Rows 0 to 14 hold the left header, and the title is
    ''' searched for in rows 8 to pROW-4. Row pROW's formatting is copied into every added result
    ''' row. It is declared Object, so arithmetic on it is late-bound under Option Strict Off.
    ''' </summary>
    Dim pROW As Object = 18
    ''' <summary>
    ''' Reset to 0 before every search.
    ''' </summary>
    Dim KNIT_LAST_I As Object = 0
    Dim NUMCOL As Integer = 0
    ''' <summary>
    ''' Height given to each result row inserted after the first.
    ''' </summary>
    Dim rHEIGHT As Object = 12
    Dim dsT As DataTable
    Dim xGNAME As String = ""
    Dim xGNAME2 As String = ""
    Dim xBUYER_NAME As String = ""
    ''' <summary>
    ''' Passed unchanged to the report procedure as one of its positional arguments.
    ''' </summary>
    Dim xR_SEL As String = "SB"
    ''' <summary>
    ''' Overwritten with "KNITTING" in the Load handler.
    ''' </summary>
    Dim FLAG01 As String = "ELSE"
    Dim xSEL As String = ""
    Dim xRGCD_CODE As String = ""
    Dim xREPORT_SEL As String
    Dim xREPORT_GUBUN As String
    Dim xREPORT_SHEET As String
    Dim xREPORT_NAME2 As String
    Dim mREPORT_TITLE As String
    ''' <summary>
    ''' Set to "편직" at load and passed to the procedure. It also picks the first sheet column where
    ''' positive values get a "+" sign: column 21 when it equals "업무", otherwise column 9, which
    ''' applies with the load value.
    ''' </summary>
    Dim mPRCCD As String
    Dim COLUMN_COLOR As Integer
    Dim GJCODE As String = ""
    Dim PRCCD2 As String
    Private COL() As Integer = {}
    Private btncount As Integer = 0
    Private mCOL_TEXT() As String = {}
    Dim tCallProcedure As String = "", title As String = ""
    Private objBUSEO_FLAG As Boolean = False
    ''' <summary>
    ''' Indexed by active sheet index, so sheet indexes 0 to 15 fit. Each search sets the entry to 1
    ''' whether or not rows came back.
    ''' </summary>
    Private H_FLAG(15) As Integer
    Private BEF_SHEET_INDEX As Integer = 0
    ''' <summary>
    ''' Filled by DATA_CHECK from the style picker. Both go to the procedure, and STNO also goes
    ''' into the title after "S#".
    ''' </summary>
    Private STNO As String = "", PONO As String = ""
    Private HTITLE As String = ""
    ''' <summary>
    ''' Running group number written into column 0 of each result row; each search restarts it at 1.
    ''' </summary>
    Private NUMBER As Integer = 1
    Private D_TOT(30) As Double, Y_TOT(30) As Double, M_TOT(30) As Double, N_TOT(30) As Double
    Dim style_name As String = ""

    ''' <summary>
    ''' Order matters here: the date and PRGTAG are set before FORM_INIT and DATA_INIT, because
    ''' LEFT_HEADER_SET prints the date and writes PRGTAG back into cPRGTAG.
    ''' </summary>
    Private Sub P_RPT_STOCK_DIFFERENCE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        xREPORT_NAME = "F_RPT_DIFFERENCE_STOCK"
        mPRCCD = "편직"
        FLAG01 = "KNITTING"

        objDATE.SDATE = STR2DATE(Pub.DAT, "")
        ' Appends the form's Name in brackets to the caption.
        Me.Text = Me.Text & " [" & Me.Name & "]"
        PRGTAG = cPRGTAG
        '========================================================================================================
        If xREPORT_NAME = "" Then MsgBox("레포트 오류") : Exit Sub
        '========================================================================================================
        FORM_INIT()
        ' Runs after FORM_INIT, because the header cells it writes only exist once OpenSpreadFile
        ' has loaded the template.
        DATA_INIT()
    End Sub

    Private Sub FORM_INIT()
        ' Toolbar starts with all five first-array flags True and, in the second array, only the
        ' fifth True; btnSearch_Click restores this same pair unless both options are ticked.
        TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True})
        grpCondHide(New System.Windows.Forms.Control() {Me.vS1})
        grpCond.Visible = False

        ' The two option texts are joined with ";" to form objBSEL's items. Item 0 is ticked by
        ' default, so a search without changes sends ORGLV "1" and ORGLV2 "0".
        objBSEL.Data = WORDCONV_LAN(cPSEL_DTAIL1) & ";" & WORDCONV_LAN(cPSEL_DTAIL2)
        ' Narrower option column when Pub.NAT is 3.
        If Pub.NAT = 3 Then objBSEL.clbText.ColumnWidth = 85
        objBSEL.Item(0) = True

        '========================================================================================================
        OpenSpreadFile(xREPORT_NAME)
        '========================================================================================================
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        ' The call before this clears only data on row pROW (last argument True) and keeps its
        ' formatting, so that row can serve as the copy source in DATA_SEARCH01. This call removes
        ' data and formatting from every row below it.
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        vS1.ActiveSheet.SetRowHeight(0, 12)
        ' Runs only when the template has a shape named rectangle1; SIGN.png must then be in the
        ' startup folder. Image.FromFile throws when the file is missing, and the exception
        ' reaches the Load handler.
        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            ' OpenSpreadFile has already set this picture. Here it is loaded again from SIGN.png
            ' and set to stretch.
            Dim s As FarPoint.Win.ElementWindowless = vS1.ActiveSheet.GetShape("rectangle1")
            Dim psf As String = Application.StartupPath & "/SIGN.png"
            Dim p As FarPoint.Win.Picture = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(psf))
            s.BackgroundImage = p
            s.BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
        End If
        '========================================================================================================
    End Sub

    Private Sub DATA_INIT()
        ' Sets the dates through JDATE_SET, then writes the header using the current criteria.
        JDATE_SET()
        HEADER_SETTING()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' With both options ticked, the second array is New Boolean(4), which holds five False
        ' values. Otherwise only its fifth entry is True, as at load.
        If objBSEL.Item(0) = True And objBSEL.Item(1) = True Then
            TLS_SET(tlsMain, {True, True, True, True, True}, New Boolean(4) {})
        Else
            TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True})
        End If
        ' Cleared before DATA_CHECK, which refills them from the style picker. If the check fails
        ' through its message box, they stay empty.
        STNO = ""
        PONO = ""

        If DATA_CHECK() Then
            ' Clears data from the template row down while keeping formatting. Setting RowCount to
            ' pROW+1 then drops the previous result rows, so the next fill starts from a single
            ' template row.
            vS1.ActiveSheet.ClearRange(pROW, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.RowCount = pROW + 1
            NUMBER = 1
            KNIT_LAST_I = 0
            DATA_SEARCH01()
        End If
    End Sub

    Private Sub OBJbtn_btnTitleClick(sender As System.Object, e As System.EventArgs) Handles objGCODE.btnTitleClick, objPERSON.btnTitleClick, objSTYLE.btnTitleClick, objBUYER.btnTitleClick
        ' When OBJ_GCODE returns True, the three cascade combos are unbound and the department
        ' list is reloaded for the new code.
        If sender.Equals(objGCODE.btnTitle) Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") = True Then objDEPT.cboText.DataSource = Nothing : objPART.cboText.DataSource = Nothing : objTEAM.cboText.DataSource = Nothing : KEY_COUNT_DEPT()
        End If
        If sender.Equals(objPERSON.btnTitle) Then OBJ_SANO(objPERSON, Keys.F1, "1", "")
        If sender.Equals(objSTYLE.btnTitle) Then OBJ_STYLE(objSTYLE, "")
        If sender.Equals(objBUYER.btnTitle) Then OBJ_BUYER(objBUYER, "")
    End Sub

    Private Sub OBJbtn_txtTextKeyDown(sender As System.Object, e As System.EventArgs) Handles objGCODE.txtTextKeyDown, objPERSON.txtTextKeyDown, objSTYLE.txtTextKeyDown, objBUYER.txtTextKeyDown
        If sender.Equals(objGCODE.txtText) Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") = True Then objDEPT.cboText.DataSource = Nothing : objPART.cboText.DataSource = Nothing : objTEAM.cboText.DataSource = Nothing : KEY_COUNT_DEPT()
        End If
        ' Runs for any of the four pickers. Whenever the code is empty, the department, part and
        ' team combos are unbound and the person text is cleared.
        If objGCODE.Code = "" Then objDEPT.cboText.DataSource = Nothing : objPART.cboText.DataSource = Nothing : objTEAM.cboText.DataSource = Nothing : objPERSON.Data = ""
        If sender.Equals(objPERSON.txtText) Then OBJ_SANO(objPERSON, Keys.F1, "1", "")
        If sender.Equals(objSTYLE.txtText) Then OBJ_STYLE(objSTYLE, "")
        If sender.Equals(objBUYER.txtText) Then OBJ_BUYER(objBUYER, "")
    End Sub

    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles vS1.KeyDown
        ' Keys are forwarded to the shared vS_KeyDown with the sheet as the first argument.
        vS_KeyDown(vS1, sender, e)
    End Sub

    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
        Dim row As Integer = e.Row
        Dim col As Integer = e.Column
        If sender.Equals(vS1) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
            End If
        End If
    End Sub

    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Dim vR As Integer = vS1.ActiveSheet.ActiveRow.Index
        ' Only the second flag array changes, and its third entry is True while the sheet has
        ' focus; the next handler sets it back to only the fifth.
        TLS_SET(tlsMain, Nothing, {False, False, True, False, True})
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        TLS_SET(tlsMain, Nothing, {False, False, False, False, True})
    End Sub

    ''' <summary>
    ''' Runs the report procedure and writes its first table from row pROW on. Returns False on an
    ''' empty result or an exception, and True after filling. Only table columns after the one named
    ''' SEL are laid out: table column findindex+xJ goes to sheet column xJ, so the column right
    ''' after SEL lands in sheet column 1. The sheet is disabled and hidden while it fills, and
    ''' every exit path enables and shows it again.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim xR As DataRow = Nothing
            Dim xI As Integer = 0, xJ As Integer = 0
            Dim xRows As Integer = pROW, AddRows As Integer = 0
            Dim ORGLV As String = "0", ORGLV2 As String = "0", ORGLV3 As String = "0"
            Dim findindex As Integer = 0
            vS1.Enabled = False
            ProgressBar1.Visible = True
            PanelP11.Visible = True
            Dim xGRLOT_NO As String = ""

            Me.Cursor = Cursors.WaitCursor

            Dim xWG As String = ""

            ' Each ticked objBSEL item becomes "1" and each unticked one "0". ORGLV3 always stays
            ' "0".
            If objBSEL.Item(0) = True Then
                ORGLV = "1"
            Else
                ORGLV = "0"
            End If
            If objBSEL.Item(1) = True Then
                ORGLV2 = "1"
            Else
                ORGLV2 = "0"
            End If

            '========================================================================================================
            Dim xOGU As String = ""
            '========================================================================================================

            xREPORT_SHEET = 0
            ' Gives the template row a text cell type before any copying, so every added row
            ' inherits it through CopyRange.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1
            '========================================================================================================
            Dim xSC As String = ""
            '========================================================================================================

            DS01 = PrcDS("USP_RPT_DIFFERENCE_STOCK_YJ_VER1", cn, {OBJWCHK.SelectIndex, ORGLV, ORGLV2, ORGLV3, objJBGU.SelectIndex, xOGU, "", objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, objTEAM.cboText.SelectedValue, STNO, PONO, DATE2STR(objDATE.SDATE), DATE2STR(objDATE.SDATE), xR_SEL, xSEL, xRGCD_CODE, objBUYER.Code, "1", "", "", "", "2", mPRCCD, GJCODE, PRCCD2, "1", "1", "0", "0", "0", "0", "2PART", "DEPT1", xREPORT_SHEET, "STOCK", xSC, "", "", "", "HORIZON", "2001-01-01", "2100-12-31", "2", objPERSON.Data, objPsel.SelectIndex, objOCCUR2.SelectIndex, xGRLOT_NO})
            ' Reached once the procedure call has returned. That call passes objDATE.SDATE as both
            ' start and end date, so the report covers a single day.
            Me.Cursor = Cursors.Arrow

            ' Empty result: the header is rewritten and the sheet restored, leaving only the blank
            ' template row.
            If DS01.Tables(0).Rows.Count = 0 Then
                H_FLAG(vS1.ActiveSheetIndex) = 1

                ProgressBar1.Visible = False : PanelP11.Visible = False


                SPR_END(vS1)
                HEADER_SETTING()

                vS1.ResumeLayout(True)
                vS1.Enabled = True
                vS1.Visible = True
                SPR_END(vS1)

                Return False
            Else
                H_FLAG(vS1.ActiveSheetIndex) = 1
                Dsu01 = DS01.Tables(0).Rows.Count + 1
                vS1.Enabled = True
                vS1.Visible = False
                vS1.SuspendLayout()

                ' Dsu01 exceeds 10000 only for 10000 or more result rows.
                If Dsu01 > 10000 Then
                    PRG_SET(prg, Me, Dsu01)
                End If

                ' Column 0 uses restricted merging and column 1 merges equal neighbours always.
                ' The space padding further down makes alternate 50-row blocks differ in text, so
                ' merges in these two columns stop at block boundaries.
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Always)

                ' Index of the SEL column. Data columns are read relative to it, and the column
                ' just after it drives group numbering.
                findindex = DS01.Tables(0).Columns.IndexOf("SEL")
                xI = pROW
                For Each xR In DS01.Tables(0).Rows
                    ' The progress value is the sheet row plus one, and it is only set while still
                    ' below the bar's Maximum.
                    If ProgressBar1.Maximum > xI Then ProgressBar1.Value = xI + 1 : PRG_VALUE(prg, xI + 1)
                    ' The first result row goes into the template row itself, so no row is
                    ' inserted for it.
                    If xI = pROW Then setData(vS1, 0, xI, NUMBER)

                    ' A new group starts when a SEL 1 row's value after the SEL column differs
                    ' from the previous row's. Example: SEL 1 rows with A, A, B are numbered 1, 1,
                    ' 2.
                    If xI > pROW And xGRLOT_NO <> Trim(xR(findindex + 1)) And xR("SEL") = 1 Then NUMBER += 1

                    ' Each later row is inserted at xI. It takes the template row's data and
                    ' formatting (dataOnly False), then its copied data is cleared while the
                    ' formatting stays.
                    If xI > pROW Then
                        vS1.ActiveSheet.AddRows(xI, 1)
                        vS1.ActiveSheet.SetRowHeight(xI, rHEIGHT)
                        vS1.ActiveSheet.CopyRange(pROW, 0, xI, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                        vS1.ActiveSheet.ClearRange(xI, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                        setData(vS1, 0, xI, NUMBER)
                    End If

                    ' Walks every column after SEL. Example: SEL at index 3 in a 20-column table
                    ' gives xJ 1 to 16, reading table columns 4 to 19.
                    For xJ = 1 To DS01.Tables(0).Columns.Count - findindex - 1

                        ' And binds tighter than Or. So a blank value on any row, or "0" or "0.00"
                        ' on a SEL 1 row, is left unwritten. Zeros on SEL 2 or 3 rows go to the
                        ' numeric branch and show in black.
                        If Trim(xR(xJ + findindex)) = "" Or (Trim(xR(xJ + findindex)) = "0.00" Or Trim(xR(xJ + findindex)) = "0") And Trim(xR("SEL")) = "1" Then
                            setCell(vS1, 0, xI, xR("sel"))
                        ElseIf IsNumeric(xR(xJ + findindex)) Then
                            ' Negative values are red. Positive values from the sign column on get
                            ' a "+" and blue, and the rest are black. Example: 5 in sheet column
                            ' 10 shows "+5" in blue, while 5 in column 3 shows "5" in black.
                            If xR(xJ + findindex) < 0 Then
                                setData(vS1, xJ, xI, Trim(xR(xJ + findindex)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(xI, xJ, xI, xJ).ForeColor = Color.Red
                            ElseIf xR(xJ + findindex) > 0 And xJ >= IIf(mPRCCD = "업무", 21, 9) Then
                                setData(vS1, xJ, xI, "+" & Trim(xR(xJ + findindex)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(xI, xJ, xI, xJ).ForeColor = Color.Blue
                            Else
                                setData(vS1, xJ, xI, Trim(xR(xJ + findindex)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(xI, xJ, xI, xJ).ForeColor = Color.Black
                            End If

                        Else
                            ' Text values are written as they come, in black, after a single space
                            ' fills any empty cell.
                            vS1.ActiveSheet.Cells(xI, xJ).ForeColor = Color.Black
                            If getData(vS1, xJ, xI) = "" Then setData(vS1, xJ, xI, " ")
                            setCell(vS1, 0, xI, xR("sel"))
                            setData(vS1, xJ, xI, xR(findindex + xJ))

                        End If
                        ' Runs for every column, so after the loop it holds this row's value after
                        ' SEL for the next row's group check.
                        xGRLOT_NO = xR(findindex + 1)
                    Next
                    ' SEL 2 rows are subtotals and SEL 3 rows are the grand total. The whole row
                    ' gets a background colour, columns 1 and 2 are centred, columns 0 to 3 are
                    ' blanked and the label goes in column 4.
                    If xR("SEL") = "2" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xI, 0, xI, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xI, 1, xI, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                        setData(vS1, 0, xI, "")
                        setData(vS1, 1, xI, " ", , )
                        setData(vS1, 2, xI, " ", , )
                        setData(vS1, 3, xI, " ", , )
                        setData(vS1, 4, xI, WORDCONV_LAN("소 계"), , )
                    ElseIf xR("SEL") = "3" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xI, 0, xI, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT10_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xI, 1, xI, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                        setData(vS1, 0, xI, "  ", , )
                        setData(vS1, 1, xI, "   ", , )
                        setData(vS1, 2, xI, "    ", , )
                        setData(vS1, 3, xI, "    ", , )
                        setData(vS1, 4, xI, WORDCONV_LAN("합 계"), , )
                    End If

                    ' Closes a block at every 50th row (counted from 1 at pROW) and at the last
                    ' row. Example: with pROW 18, row 67 gives 67-18+1 = 50. Rows from xRows to xI
                    ' form the block. Blocks 0, 2, 4 and so on get a trailing space in columns 0
                    ' and 1, and odd blocks are rewritten unchanged. A one-row result never pads,
                    ' because xI must exceed pROW.
                    If xI > pROW And (((xI - pROW + 1) Mod 50 = 0) Or (xI - pROW + 1 = DS01.Tables(0).Rows.Count)) Then

                        Dim xSpace As String = ""
                        If AddRows Mod 2 = 0 Then
                            xSpace = " "
                            For xJ = xRows To xI
                                setData(vS1, 0, xJ, getData(vS1, 0, xJ) & xSpace)
                                setData(vS1, 1, xJ, getData(vS1, 1, xJ) & xSpace)
                            Next
                        Else
                            For xJ = xRows To xI
                                setData(vS1, 0, xJ, getData(vS1, 0, xJ))
                                setData(vS1, 1, xJ, getData(vS1, 1, xJ))
                            Next
                        End If

                        ' The next block starts on the row after this one.
                        xRows = xI + 1
                        AddRows = AddRows + 1

                    End If

                    xI = xI + 1
                Next

                ' The header is rewritten after the fill so the title reflects the criteria of
                ' this search.
                HEADER_SETTING()

                ProgressBar1.Visible = False : PanelP11.Visible = False


                vS1.ResumeLayout(True)
                vS1.Enabled = True
                vS1.Visible = True
                SPR_END(vS1)
                Return True
            End If

        Catch ex As Exception
            ' On any failure the cursor, progress panel and sheet are restored before the error is
            ' logged, and False is returned.
            Me.Cursor = Cursors.Arrow
            ProgressBar1.Visible = False : PanelP11.Visible = False
            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    '========================================================================================================================================================================================================================
    Private Sub HEADER_SETTING(Optional xTITLE As String = "", Optional FLAG As Integer = 0, Optional H_FLAG() As Integer = Nothing)
        ' Finds the title cell by scanning rows 8 to pROW-4 and columns 1 to ColumnCount-2, taking
        ' the first non-empty cell. The template must hold text there. After the first write the
        ' title keeps that cell non-empty, so later calls find it again. If nothing is found, MRow
        ' and MCol stay 0.
        Dim MRow As Integer = 0 : Dim MCol As Integer = 0
        Dim XTITLE1 As String = ""
        Dim XTITLE2 As String = ""
        Dim xBUYER_NAME As String = ""
        Dim xDEPT_NAME As String = "", xPART_NAME As String = "", xTEAM_NAME As String = ""
        Dim j As Integer = 0
        Dim TMP_TITLE As String = ""

        Dim tMRow As Integer = 0, tMCol As Integer = 0

        Dim xxRow As Integer = pROW - 4

        For tMRow = 8 To xxRow
            For tMCol = 1 To vS1.ActiveSheet.ColumnCount - 2
                If Trim(getData(vS1, tMCol, tMRow)) <> "" Then
                    MCol = tMCol : MRow = tMRow
                    Exit For
                End If
            Next
            ' An early inner exit leaves tMCol on the found cell, so this test also ends the outer
            ' loop. After a full inner pass, tMCol is one past the last scanned column.
            If Trim(getData(vS1, tMCol, tMRow)) <> "" Then Exit For
        Next

        LEFT_HEADER_SET()

        If xTITLE = "" Then xTITLE = STNO

        If objBSEL.Item(1) = True Then
            XTITLE1 = XTITLE1 & WORDCONV_LAN(cPSEL_DTAIL2) : j = j + 1
        End If

        If objBSEL.Item(0) = True Then
            XTITLE1 = XTITLE1 & "." & WORDCONV_LAN(cPSEL_DTAIL1) : j = j + 1
        End If

        If j = 1 Then
            XTITLE1 = Replace(XTITLE1, ".", "")
        End If

        ' Builds the untranslated prefix with option 2 before option 1. Example: both ticked gives
        ' cPSEL_DTAIL2 & "." & cPSEL_DTAIL1, and one ticked gives just that text.
        If objBSEL.Item(1) = True Then
            If TMP_TITLE = "" Then
                TMP_TITLE = TMP_TITLE & cPSEL_DTAIL2
            Else
                TMP_TITLE = TMP_TITLE & "." & cPSEL_DTAIL2
            End If
        End If

        If objBSEL.Item(0) = True Then
            If TMP_TITLE = "" Then
                TMP_TITLE = TMP_TITLE & cPSEL_DTAIL1
            Else
                TMP_TITLE = TMP_TITLE & "." & cPSEL_DTAIL1
            End If
        End If

        XTITLE2 = "업체별 전산재고.실물재고 차이재고 전체체크"
        ' Each optional part carries its own leading space and is left out entirely when empty, so
        ' no double spaces appear.
        xGNAME = IIf(objGCODE.Code <> "", " " & objGCODE.Data, "")
        xBUYER_NAME = objPERSON.Data
        If objDEPT.cboText.SelectedValue <> "" Then xDEPT_NAME = IIf(Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) <> "", " " & Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")), "")
        If objPART.cboText.SelectedValue <> "" Then xPART_NAME = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " & Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
        If objTEAM.cboText.SelectedValue <> "" Then xTEAM_NAME = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " & Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")
        ' Starts with "편직부", adds code, department, part, team and person names, then "S#" plus
        ' STNO when a style is chosen, and ends with the fixed text in XTITLE2.
        xTITLE = "편직부" & xGNAME & xDEPT_NAME & xPART_NAME & xTEAM_NAME & IIf(xBUYER_NAME <> "", " " & xBUYER_NAME, "") & IIf(objSTYLE.Data <> "", " S#" & STNO, "") & " " & XTITLE2

        setData(vS1, MCol, MRow, TMP_TITLE & " " & xTITLE)

        Dim WordLen As Integer = 0
        Dim xSize As Integer = 11
        Dim k As Integer = 0

        ' Font size starts at 11 and drops by 1 for every full 7 characters beyond 40. Example: a
        ' length of 61 is 21 over, so k is 3 and the size is 8. A length of 40 or less stays at
        ' 11.
        WordLen = Len(TMP_TITLE & xTITLE)

        If WordLen >= 40 Then WordLen = WordLen - 40 : k = WordLen \ 7

        CTR_ENABLE(pnlTop, True, True)
        ' The left header is written again after the title.
        LEFT_HEADER_SET()
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(MRow, MCol)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Bottom
            .Font = New Font("굴림", xSize - k, FontStyle.Bold Or FontStyle.Underline)
        End With
    End Sub
    ''' <summary>
    ''' Fills column 0, rows 0 to 14, with "label : value" lines. The selector values come from
    ''' OBJWCHK, objPsel, objJBGU and objOCCUR2. Each maps index 1 to the first constant, 2 to the
    ''' second and anything else to the third.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        '========================================================================================================
        Dim XTITLE As String = ""
        Dim XTITLE1 As String = ""
        Dim j As Integer = 0
        '========================================================================================================

        If objBSEL.Item(1) = True Then
            XTITLE = XTITLE & WORDCONV_LAN(cPSEL_DTAIL2) : j = j + 1
        End If

        If objBSEL.Item(0) = True Then
            XTITLE = XTITLE & "." & WORDCONV_LAN(cPsel1) : j = j + 1
        End If

        If j = 1 Then
            XTITLE = Replace(XTITLE, ".", "")
        End If

        '========================================================================================================

        If OBJWCHK.Enabled Then
            If OBJWCHK.SelectIndex = 1 Then
                XTITLE1 = cWCHK1
            ElseIf OBJWCHK.SelectIndex = 2 Then
                XTITLE1 = cWCHK2
            Else
                XTITLE1 = cWCHK3
            End If
        End If

        Dim XTITLE222 As String = ""

        '========================================================================================================

        Dim XTITLE22 As String = ""
        Dim XTITLE2 As String = ""

        '========================================================================================================
        If objPsel.SelectIndex = 1 Then
            XTITLE22 = cPsel1
        ElseIf objPsel.SelectIndex = 2 Then
            XTITLE22 = cPsel2
        Else
            XTITLE22 = cPsel3
        End If

        '========================================================================================================
        If objJBGU.SelectIndex = 1 Then
            XTITLE2 = cWSEL1
        ElseIf objJBGU.SelectIndex = 2 Then
            XTITLE2 = cWSEL2
        Else
            XTITLE2 = cWSEL3
        End If

        '========================================================================================================

        Dim XTITLE85 As String = ""

        If objOCCUR2.SelectIndex = 1 Then
            XTITLE85 = cOCCUR1
        ElseIf objOCCUR2.SelectIndex = 2 Then
            XTITLE85 = cOCCUR2
        Else
            XTITLE85 = cOCCUR3
        End If
        '========================================================================================================
        cPRGTAG = PRGTAG

        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")")
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(CStr(objDATE.SDATE), ""))
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word()))
        ' Shows cADMIN instead of the user's name when Pub.SAN equals cPEACESAN.
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM))
        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES1)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & cNATION2)
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3)
        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(XTITLE22))
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & WORDCONV_LAN(XTITLE2))
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & XTITLE1)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2)
        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & XTITLE85)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & XTITLE222)
        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & "전체")
        '========================================================================================================
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(9, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(13, 0).ForeColor = Color.LightGray
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment = CellVerticalAlignment.Bottom
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' Splits the style text with GET_SPLIT_STYLE on "^(". Part 0 becomes STNO and part 1, after
    ''' REPLACE_SYMBOL2, becomes PONO. An empty style clears both and passes. If the split has fewer
    ''' than two parts, OBJ_STYLE2 may refill the picker; when it returns False, a message asks for
    ''' a PONO and the check fails.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Dim VAL_STNO() As String = {"", ""}
        Try
            If objSTYLE.Data <> "" Then
                VAL_STNO = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                If VAL_STNO.Length >= 2 Then
                    PONO = REPLACE_SYMBOL2(VAL_STNO(1).ToString)
                Else
                    ' This second split is indexed at (1) without a length test. If it still has
                    ' one part, the exception goes to Catch and the check returns False.
                    If OBJ_STYLE2(objSTYLE, "") = True Then
                        VAL_STNO = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                        PONO = REPLACE_SYMBOL2(VAL_STNO(1).ToString)
                    Else
                        MsgBox("PONO가 필요 합니다.")
                        Return False
                    End If
                End If
                STNO = VAL_STNO(0).ToString
            Else
                STNO = ""
                PONO = ""
            End If
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim xR As Integer = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(tsbMain1) Then
        End If

        If btn.Equals(tsbMain2) Then
        End If

        If btn.Equals(tsbMain3) Then
        End If

        ' Only the fifth button does anything here. It prints only when objOCCUR2 is on index 1,
        ' and shows a message otherwise.
        If btn.Equals(Me.tsbMain5) Then
            If objOCCUR2.SelectIndex <> 1 Then
                MsgBoxEx("발생 검색조건 [유]로만 출력 가능합니다.", Nothing, Nothing, , )
                Exit Sub
            End If

            ' Page settings are applied before printing so the sheet already holds the refilled
            ' PrintInfo.
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If
    End Sub

    ''' <summary>
    ''' Works only when a REPORT_XML folder exists under the startup path. The file opened is that
    ''' folder plus filename plus ".xml". A missing folder leaves the sheet as designed.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim s As String = ""
        Dim S2 As String = ""
        If System.IO.Directory.Exists(Application.StartupPath + "\REPORT_XML\") Then
            s = Application.StartupPath + "\REPORT_XML\" + filename
            If s = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            s = s + ".xml"
            S2 = s
            Try
                vS1.Open(S2)
            Catch ex As Exception
                MsgBoxEx(ex.Message, , , , ).ToString()
            End Try
            ' Runs even when Open failed, since that error is only shown in a message box.
            vS1.ActiveSheet.SetRowHeight(0, 12)
            vS1.TabStripInsertTab = False
            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                ' Image.FromFile throws when SIGN.PNG is missing, and nothing in this method
                ' catches it.
                vS1.ActiveSheet.GetShape("rectangle1").BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath + "/SIGN.PNG"))
                vS1.ActiveSheet.GetShape("rectangle1").BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If
        End If

    End Sub

    Private Sub form_print_setting_VS1()
        '========================================================================================================
        Try
            ' The lookup is keyed by xREPORT_NAME. When it returns False, nothing here changes,
            ' and the sheet prints with the PrintInfo it already has.
            If Not SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") Then Exit Sub

            Dim smartPrintRules As New FarPoint.Win.Spread.SmartPrintRulesCollection()
            Dim scaleRule As New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F)
            smartPrintRules.Add(scaleRule)
            smartPrintRules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            smartPrintRules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))

            pi.SmartPrintRules = smartPrintRules
            With pi
                .ZoomFactor = 1.0F
                .FirstPageNumber = 1
                .PrintType = FarPoint.Win.Spread.PrintType.All
                .PageOrder = FarPoint.Win.Spread.PrintPageOrder.OverThenDown
                .BestFitCols = False
                .BestFitRows = False
                ' -1 for both page limits prints every page.
                .PageStart = -1
                .PageEnd = -1
                .Preview = True
                .ShowBorder = False
                .ShowGrid = False
                .ShowColor = True
                .ShowShadows = True
                .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Hide
                .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Hide
                .ShowColumnFooter = FarPoint.Win.Spread.PrintHeader.Inherit
                .ShowColumnFooterEachPage = True
                .ShowTitle = FarPoint.Win.Spread.PrintTitle.Inherit
                .ShowSubtitle = FarPoint.Win.Spread.PrintTitle.Inherit
                ' Later in this block ShowPrintDialog is set True; that later value is what the
                ' sheet gets.
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows 0 to D_REPORT.REPEATROWEND repeat at the top of each printed page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 100
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.Normal
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.File
                ' Margins, repeat end, orientation and centering come from D_REPORT and are
                ' converted with CInt.
                .Margin.Top = CInt(D_REPORT.MARGIN_TOP)
                .Margin.Bottom = CInt(D_REPORT.MARGIN_BOTTON)
                .RepeatRowEnd = CInt(D_REPORT.REPEATROWEND)
                .Orientation = CInt(D_REPORT.ORIENTATION)
                .Centering = CInt(D_REPORT.CENTERING)
                ' Right-aligned footer at font size 7 showing the current page and the page count.
                .Footer = "/r /fz""7"" Page No :  /p of /pc"
                .ShowPrintDialog = True
            End With
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi


        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    '========================================================================================================================================================================================================================
    Private Sub KEY_COUNT_DEPT()
        ' Loads departments for the current code. An "all departments" row with an empty code is
        ' added, and the view is sorted by code so that row comes first and SelectedIndex 0 picks
        ' it. An empty result leaves the combo as it was. The result also replaces DS01, the same
        ' variable DATA_SEARCH01 fills.
        Try
            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, {objGCODE.Code, "", "", "", "", ""})
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow
                dr("DEPT_NAME") = "사업부 전체"
                dr("DEPT_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)
                DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"

                objDEPT.cboText.DataSource = DS01.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME"
                objDEPT.cboText.ValueMember = "DEPT_CODE"
                objDEPT.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    Private Sub KEY_COUNT_PART()
        ' Same pattern for parts, filtered by code and selected department. The "all parts" row
        ' with an empty code sorts first.
        Try
            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, {objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", ""})
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow
                dr("PART_NAME") = "부서 전체"
                dr("PART_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)
                DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"

                objPART.cboText.DataSource = DS01.Tables(0)
                objPART.cboText.DisplayMember = "PART_NAME"
                objPART.cboText.ValueMember = "PART_CODE"
                objPART.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    Private Sub KEY_COUNT_TEAM()
        ' Same pattern for teams, filtered by code, department and part. The "all teams" row sorts
        ' first.
        Try
            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, {objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", ""})
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow
                dr("TEAM_NAME") = "팀 전체"
                dr("TEAM_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)
                DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"

                objTEAM.cboText.DataSource = DS01.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME"
                objTEAM.cboText.ValueMember = "TEAM_CODE"
                objTEAM.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    Private Sub objDEPT_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        ' Index 0 is the added "all departments" row, so the part and team lists are unbound
        ' instead of reloaded.
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing : objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_PART()
        End If
    End Sub

    Private Sub objPART_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objPART.cboTextSelectedIndexChanged
        ' Index 0 is the "all parts" row, so only the team list is unbound.
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_TEAM()
        End If
    End Sub
End Class
