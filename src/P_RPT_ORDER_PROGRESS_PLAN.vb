' Builds a printable progress-plan report on the vS1 spread sheet. It opens a sheet template from
' an XML file, writes filter and header text into the sheet's top rows, runs a stored procedure
' with the chosen filters, and copies each result row into the sheet below the caption rows. Load
' runs FORM_INIT before DATA_INIT. The search button runs DATA_CHECK before DATA_SEARCH01, because
' the style and PO values that DATA_CHECK sets (STNO, PONO) feed both the query and the title.
' pROW marks the template data row that every result row is cloned from, and the cascading
' department, part and team lists reuse the base form's DS01 with the search.
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports Microsoft
Imports System.Windows
Imports System.Windows.Forms
Public Class P_RPT_ORDER_PROGRESS_PLAN
    Inherits B_PFP1
    '--------------------------------------------------------------------------------------------------------
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Copy of the shared cPRGTAG taken at load; LEFT_HEADER_SET writes it back to cPRGTAG before
    ''' putting it in the first header line.
    ''' </summary>
    Dim PRGTAG As String = ""

    ''' <summary>
    ''' Print settings filled by form_print_setting_VS1 and attached to the active sheet before each
    ''' print; the same object is reused for every print.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Names both the template file under REPORT_XML (with ".xml" added) and the row that
    ''' SEARCH_REPORT looks up for print settings, so both must match this value.
    ''' </summary>
    Dim xREPORT_NAME As String = ""


    Dim tSCOL As Object = 0
    Dim tECOL As Object = 0

    ''' <summary>
    ''' When this is "TNA", FORM_INIT shows the delivery-basis and delivery-range controls.
    ''' </summary>
    Dim xSUB_GUBUN As Object = ""

    ''' <summary>
    ''' Index of the template data row. Rows pROW-1 and pROW-2 hold column captions, each result row
    ''' is cloned from this row's formatting, and the sheet is cut back to pROW+1 rows before each
    ''' search.
    ''' </summary>
    Dim pROW As Object = 19
    Dim SHEET_INDEX As Object

    Dim xQTY_1(17) As Double
    Dim xQTY_2(17) As Double
    Dim xQTY_3(17) As Double
    Dim xQTY_T(17) As Double
    Dim xQTY_KR(17) As Double
    Dim xQTY_VN(17) As Double
    Dim xQTY_GT(17) As Double

    ''' <summary>
    ''' Height given to every result row from pROW down.
    ''' </summary>
    Dim rHEIGHT As Object = 10

    ''' <summary>
    ''' Column captions that objprccdSELECT_SelectIndexChange writes into row pROW-2, in every
    ''' second column starting at NUMCOL.
    ''' </summary>
    Dim mCOL_TEXT() As String = {}
    Dim NUMCOL As Integer = 0
    ''' <summary>
    ''' Top position given to the "rectangle1" signature shape whenever its picture is loaded.
    ''' </summary>
    Dim SignBoxTopMargin As Integer = 35

    ''' <summary>
    ''' Compared numerically with 16 in DATA_SEARCH01 to decide whether column 13 is zeroed, padded
    ''' and merged; this class sets it only to "1" or "2", so those steps run.
    ''' </summary>
    Dim PRCCD As String = "1"
    ''' <summary>
    ''' Style number and PO number split from objSTYLE by DATA_CHECK; PONO goes to the stored
    ''' procedure and STNO into the title, and both are empty when no style is given.
    ''' </summary>
    Dim STNO As String = ""
    Dim PONO As String = ""
    '--------------------------------------------------------------------------------------------------------


    Private Sub P_RPT_ORDER_PROGRESS_PLAN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The report name must be set before FORM_INIT, which builds the template path from it.
        xREPORT_NAME = "F_RPT_PROGRESS_PLAN"
        xSUB_GUBUN = "TNA"
        Me.Text = Me.Text & " [" & Me.Name & "]"
        PRGTAG = cPRGTAG
        ' The date-range checkbox is forced on and locked, so DATA_SEARCH01 and the header always
        ' take the range from OBJDELI_COMBO rather than the open-ended fallback.
        OBJNDATE_CHK.Checked = True
        OBJNDATE_CHK.Enabled = False
        objDATE.SDATE = STR2DATE(Pub.DAT)
        ' FORM_INIT opens the template that DATA_INIT's header writing targets, so this order must
        ' hold.
        FORM_INIT()
        DATA_INIT()

    End Sub
    ''' <summary>
    ''' Runs once, when the form is first shown, so when the title matches, the weekly list is
    ''' built then.
    ''' </summary>
    Private Sub P_RPT_ORDER_PROGRESS_PLAN_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If InStr(Me.Text, "작지오더 진행계획 주체크") >= 1 Then
            OBJDELI_STAN.SelectIndex = 1
            OBJDELI_STAN_SelectIndexChange()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the sheet once at load: opens the template, trims it to the caption rows plus one
    ''' data row, sizes the header rows, loads the signature picture and converts the caption rows.
    ''' When the REPORT_XML folder is missing, only the toolbar and filter setup happen.
    ''' </summary>
    Private Sub FORM_INIT()


        TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True})
        grpCondHide(vS1) : grpCond.Visible = False
        ' The first option is turned on and the option group is locked, so users cannot change
        ' which OBJPSEL options feed the query flags.
        OBJPSEL.Enabled = False : OBJPSEL(0) = True

        Dim xREPORT_XML As String = ""

        Dim cnt As Integer = 0

        If System.IO.Directory.Exists("" & Application.StartupPath & "\REPORT_XML\") Then
            xREPORT_XML = "" & Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

            If xREPORT_XML = "" Then MsgBox("레포트가 없습니다.  확인 바랍니다.") : Return

            xREPORT_XML = xREPORT_XML & ".xml"

            OpenSpreadFile(xREPORT_XML)

            ' ClearRange's last argument chooses data-only clearing. The template data row keeps
            ' its formatting for later cloning, while the rows below it lose both data and
            ' formatting in every column but the last two.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)


            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount - 2, False)
            ' Cuts the sheet so the template data row is the last row.
            vS1.ActiveSheet.RowCount = pROW + 1

            ' Ten rows are inserted at the top. Column 0 of the ten rows below them is copied up
            ' as data only and the copied cells are then emptied, after which rows 0 to 14 get the
            ' small heights that fit the 4-point font LEFT_HEADER_SET uses there.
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


            ' When Pub.NAT is "3", the alternate signature image is loaded.
            ' objprccdSELECT_SelectIndexChange, called at the end of this method, loads SIGN.PNG
            ' again, so that picture is the one left on the sheet.
            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                If Pub.NAT = "3" Then
                    vS1.ActiveSheet.GetShape("rectangle1").Picture = System.Drawing.Image.FromFile("" & Application.StartupPath & "/SIGN_VIET.PNG")
                    vS1.ActiveSheet.GetShape("rectangle1").Top = SignBoxTopMargin
                Else
                    vS1.ActiveSheet.GetShape("rectangle1").Picture = System.Drawing.Image.FromFile("" & Application.StartupPath & "/SIGN.PNG")
                    vS1.ActiveSheet.GetShape("rectangle1").Top = SignBoxTopMargin
                End If
            End If


            If xSUB_GUBUN = "TNA" Then
                OBJDELI_STAN.Visible = True
                OBJDELI_COMBO.Visible = True
                If InStr(Me.Text, "작지오더 진행계획 주체크") >= 1 Then
                    OBJDELI_STAN.SelectIndex = 1
                    OBJDELI_STAN_SelectIndexChange()
                End If
            End If

            ' Each caption in the two rows above the template row is passed through WORDCONV_LAN;
            ' cells in the upper row are converted even when they are empty.
            cnt = 0
            For cnt = 0 To vS1.ActiveSheet.ColumnCount - 1
                If Not IsNothing(getData(vS1, cnt, pROW - 1)) Then
                    setData(vS1, cnt, pROW - 1, WORDCONV_LAN(getData(vS1, cnt, pROW - 1)))
                End If
                setData(vS1, cnt, pROW - 2, WORDCONV_LAN(getData(vS1, cnt, pROW - 2)))
            Next

            ' Writes the mCOL_TEXT captions after the conversion above, so those captions are not
            ' passed through WORDCONV_LAN.
            objprccdSELECT_SelectIndexChange()
        End If

    End Sub

    ''' <summary>
    ''' Fills OBJDELI_COMBO through CALC_DELI; the callers in this class pass "WEEK" or "ALL".
    ''' </summary>
    Private Sub SEARCH_DELI(ByVal SEL As String)
        CALC_DELI(SEL, OBJDELI_COMBO)
    End Sub

    ''' <summary>
    ''' JDATE_SET runs before the header is built, and the header reads the chosen dates and
    ''' filters.
    ''' </summary>
    Private Sub DATA_INIT()
        JDATE_SET()
        HEADER_SETTING()
    End Sub

    ''' <summary>
    ''' Drops any previous result by cutting the sheet back to the template row and clearing that
    ''' row's data. A DATA_CHECK failure skips the query but the toolbar is still updated.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        vS1.ActiveSheet.RowCount = pROW + 1

        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)

        If DATA_CHECK() Then
            DATA_SEARCH01()
        End If

        ' The last toolbar flag (print) is turned off only when both OBJPSEL options are selected.
        If OBJPSEL(0) = True And OBJPSEL(1) = True Then
            TLS_SET(tlsMain, , {False, False, False, False, False})
            Exit Sub
        Else
            TLS_SET(tlsMain, , {False, False, False, False, True})
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Routes each picker's lookup button by comparing sender with that control's button. A
    ''' successful company-code lookup drops the department, part and team lists and reloads
    ''' departments for the new code.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGCODE.btnTitleClick, _
                                                                                objSTYLE.btnTitleClick, _
                                                                                objBUYER.btnTitleClick, _
                                                                                objPERSON.btnTitleClick

        If sender.Equals(objGCODE.btnTitle) = True Then
            If OBJ_GCODE(objGCODE, Windows.Forms.Keys.F1, "A", "SELL") = True Then : objDEPT.cboText.DataSource = Nothing : objPART.cboText.DataSource = Nothing : objTEAM.cboText.DataSource = Nothing : KEY_COUNT_DEPT()
            End If
        End If
        If sender.Equals(objPERSON.btnTitle) = True Then
            OBJ_SANO(objPERSON, Windows.Forms.Keys.F1, "1")
        End If
        If sender.Equals(objSTYLE.btnTitle) = True Then
            OBJ_STYLE(objSTYLE)
        End If
        If sender.Equals(objBUYER.btnTitle) = True Then
            OBJ_BUYER(objBUYER)
        End If

    End Sub
    ''' <summary>
    ''' Same routing for typed input. 112 is the numeric value of Keys.F1, so the person lookup gets
    ''' the same key as on the button path. An empty company code also clears the dependent lists
    ''' and the person, whichever control raised the event.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGCODE.txtTextKeyDown, _
                                                                            objPERSON.txtTextKeyDown, objSTYLE.txtTextKeyDown, objBUYER.txtTextKeyDown

        If sender.Equals(objGCODE.txtText) = True Then
            If OBJ_GCODE(objGCODE, Windows.Forms.Keys.F1, "A", "SELL") = True Then : objDEPT.cboText.DataSource = Nothing : objPART.cboText.DataSource = Nothing : objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()
            End If
        End If

        If objGCODE.Code = "" Then : objDEPT.cboText.DataSource = Nothing : objPART.cboText.DataSource = Nothing : objTEAM.cboText.DataSource = Nothing : objPERSON.Data = ""
        End If

        If sender.Equals(objPERSON.txtText) = True Then
            OBJ_SANO(objPERSON, 112, "1")
        End If
        If sender.Equals(objSTYLE.txtText) = True Then
            OBJ_STYLE(objSTYLE)
        End If
        If sender.Equals(objBUYER.txtText) = True Then
            OBJ_BUYER(objBUYER)
        End If

    End Sub

    ''' <summary>
    ''' Passes keys to the shared vS_KeyDown helper.
    ''' </summary>
    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        vS_KeyDown(vS1, sender, e)
    End Sub
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pTYPE As String = ""
        Dim ActiveRowIndex As Integer = vS1.ActiveSheet.ActiveRow.Index
        TLS_SET(tlsMain, , {False, False, True, False, True})

    End Sub
    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        TLS_SET(tlsMain, , {False, False, False, False, True})
    End Sub
    ''' <summary>
    ''' Runs the report query and writes its rows into the sheet. Returns True on success, and False
    ''' when no rows come back or an exception occurs. The sheet is hidden and its layout suspended
    ''' while rows are added; both are restored before returning True and in the Catch.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim drow As DataRow = Nothing
            Dim rCNT As Integer = 0
            vS1.Enabled = False
            ProgressBar1.Visible = True : PanelP11.Visible = True
            Dim j As Integer
            Dim mCNT As Integer = 0
            Dim mCNT1 As Integer = 0
            Dim sTOTCNT As Integer = 0
            Dim eTOTCNT As Integer = 0
            Dim xROW As Integer = pROW
            Dim xROW1 As Integer = 0
            Dim xROW2 As Integer = 0

            Dim JCNT As Integer = pROW
            Dim SROW As Integer = pROW
            Dim SROW1 As Integer = 0
            Dim SROW2 As Integer = 0

            Dim nCHK_0 As String = "0"
            Dim nCHK_1 As String = "0"
            Dim nCHK_2 As String = "0"
            Dim uNTI_S_DT As String = ""
            Dim uNTI_E_DT As String = ""

            Dim hLBorder1 As New ComplexBorderSide(Color.Gray, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim hLBorder2 As New ComplexBorderSide(Color.Gray, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim hLBorder3 As New ComplexBorderSide(Color.Gray, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim hLBorder4 As New ComplexBorderSide(Color.Gray, 1, System.Drawing.Drawing2D.DashStyle.Solid)

            Dim HBorder4 As New ComplexBorderSide(Color.Red, 2, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim hLBorder As New ComplexBorder(hLBorder2, hLBorder1, hLBorder3, hLBorder4)
            Dim HBorder As New ComplexBorder(hLBorder2, hLBorder1, hLBorder3, hLBorder4)

            tSCOL = 5
            tECOL = 14

            Erase xQTY_1 : Erase xQTY_2 : Erase xQTY_3 : Erase xQTY_T : Erase xQTY_KR : Erase xQTY_VN : Erase xQTY_GT

            ' The first option sets two of the three flags sent to the procedure and the second
            ' option sets the remaining one; each flag is "1" or "0".
            If OBJPSEL(0) = True Then
                nCHK_0 = "1"
                nCHK_2 = "1"
            End If

            If OBJPSEL(1) = True Then
                nCHK_1 = "1"
            End If

            vS1.Sheets(vS1.ActiveSheetIndex).Columns(0, vS1.ActiveSheet.ColumnCount - 1).CellPadding.Top = 1

            ' OBJDELI_COMBO's value holds a start and an end date joined by "~", and these two
            ' parts become the delivery range. Without the checkbox, a fixed span from 2001 to
            ' 2100 is used instead.
            If OBJNDATE_CHK.Checked = True Then
                Dim intStart() As String = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
                uNTI_S_DT = intStart(0)
                uNTI_E_DT = intStart(1)
            Else
                uNTI_S_DT = "2001-01-01"
                uNTI_E_DT = "2100-12-31"
            End If

            Me.Cursor = Cursors.WaitCursor

            Dim PERSON As String = ""

            If objPERSON.Code = "" Then
                PERSON = ""
            Else
                PERSON = objPERSON.Code
            End If

            Dim PT1 As New CellType.TextCellType
            PT1.ShrinkToFit = True
            PT1.Static = True
            PT1.ReadOnly = True
            PT1.WordWrap = True


            ' Column 0 and the columns from 3 on use TextCellType1. Columns 1 and 2 get a
            ' read-only text type that shrinks and wraps long text.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, 0).CellType = TextCellType1
            vS1.ActiveSheet.Cells(pROW, 3, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1
            vS1.ActiveSheet.Cells(pROW, 1, pROW, 2).CellType = PT1

            ' Arguments are passed by position: the query date twice, the delivery range, the
            ' three option flags, "1", the buyer, company, department, part and team codes, the
            ' person code, PONO, and finally "0" for the weekly basis or "1" otherwise.
            DS01 = PrcDS("[USP_RPT_PROCESSING_LIST_N_REMAINDER_DELI_NEW6_1_VER4]", cn, _
                                                DATE2STR(objDATE.SDATE), _
                                                DATE2STR(objDATE.SDATE), _
                                                uNTI_S_DT, _
                                                uNTI_E_DT, _
                                                nCHK_0, _
                                                nCHK_1, _
                                                nCHK_2, _
                                                "1", _
                                                objBUYER.Code, _
                                                objGCODE.Code, _
                                                objDEPT.cboText.SelectedValue, _
                                                objPART.cboText.SelectedValue, _
                                                objTEAM.cboText.SelectedValue, _
                                                PERSON, _
                                                PONO, _
                                                IIf(OBJDELI_STAN.SelectIndex = 1, "0", "1"))

            ' With no rows, the progress controls are hidden, the header is refreshed and the
            ' method returns False without adding rows.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False : PanelP11.Visible = False
                SPR_END(vS1)
                Me.Cursor = Cursors.Arrow
                Call MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                HEADER_SETTING()
                Return False
            End If


            Dsu01 = DS01.Tables(0).Rows.Count + 1

            vS1.Visible = False

            vS1.SuspendLayout()
            vS1.Enabled = True


            If Dsu01 > 10000 Then
                PRG_SET(prg, Me, Dsu01)
            End If

            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1
            rCNT = pROW

            j = pROW
            ' Result columns up to and including SEL are not shown; sheet column c takes result
            ' column c + mCNT1. For example, if SEL is at index 2, mCNT1 is 3 and sheet column 0
            ' shows result column 3.
            mCNT1 = DS01.Tables(0).Columns.IndexOf("SEL") + 1

            ' rCNT starts at the template row, which receives the first result row; that row's
            ' data is cleared and it gets a white background and grey borders.
            vS1.ActiveSheet.ClearRange(rCNT, 0, 1, vS1.ActiveSheet.ColumnCount, True)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(rCNT, 0, rCNT, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Border = hLBorder


            For Each drow In DS01.Tables(0).Rows

                PRG_VALUE(prg, rCNT + 1)

                If ProgressBar1.Maximum > rCNT Then
                    ProgressBar1.Value = rCNT + 1
                End If

                ' Each later row is inserted at rCNT and receives the template row's formatting
                ' and data. Its data is then cleared, so the row inherits the template's styles
                ' before any values are written.
                If rCNT > pROW Then
                    vS1.ActiveSheet.AddRows(rCNT, 1)
                    vS1.ActiveSheet.SetRowHeight(rCNT, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, rCNT, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(rCNT, 0, 1, vS1.ActiveSheet.ColumnCount, True)

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(rCNT, 0, rCNT, vS1.ActiveSheet.ColumnCount - 1).Border = hLBorder
                End If

                vS1.Sheets(vS1.ActiveSheetIndex).Cells(rCNT, 0, rCNT, vS1.ActiveSheet.ColumnCount - 1).ForeColor = Color.Black


                ' Fills every sheet column but the last. Because And binds tighter than Or, a cell
                ' stays empty when its value is blank or "0", or when it is "0.00" on a row whose
                ' SEL is "1". Negative numbers are drawn in red and other numbers in black.
                For mCNT = 0 To vS1.ActiveSheet.ColumnCount - 2
                    If Trim(drow(mCNT + mCNT1)) = "" Or _
                        Trim(drow(mCNT + mCNT1)) = "0" Or _
                        Trim(drow(mCNT + mCNT1)) = "0.00" And _
                        Trim(drow("SEL")) = "1" Then
                    Else
                        If IsNumeric(drow(mCNT + mCNT1)) = True Then
                            If drow(mCNT + mCNT1) < 0 Then
                                setData(vS1, mCNT, rCNT, Trim(drow(mCNT + mCNT1)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(rCNT, mCNT, rCNT, mCNT).ForeColor = Color.Red
                            Else
                                setData(vS1, mCNT, rCNT, Trim(drow(mCNT + mCNT1)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(rCNT, mCNT, rCNT, mCNT).ForeColor = Color.Black
                            End If
                        Else
                            setData(vS1, mCNT, rCNT, Trim(drow(mCNT + mCNT1)))
                        End If

                        ' Column 13 is overwritten with "0" whenever PRCCD differs from 16.
                        If PRCCD <> 16 And mCNT = 13 Then
                            setData(vS1, mCNT, rCNT, "0")
                        End If

                    End If
                Next

                ' SEL marks summary rows. "333" shades the row from column 3 and puts its caption
                ' in column 3; "555" and "999" shade the whole row and put their caption in column
                ' 0. The blank fillers differ by row kind, so their values stay unequal for the
                ' column merging set below.
                If Trim(drow("SEL")) = "333" Then

                    setData(vS1, 3, rCNT, "")

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(rCNT, 3, rCNT, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                    setData(vS1, 3, rCNT, "계")

                    setData(vS1, 4, rCNT, "")
                    setData(vS1, 5, rCNT, "")
                    setData(vS1, 6, rCNT, "")
                    setData(vS1, 7, rCNT, "")

                    If PRCCD <> 16 Then
                        setData(vS1, 13, rCNT, "     ")
                    End If

                ElseIf Trim(drow("SEL")) = "555" Then

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(rCNT, 0, rCNT, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                    setData(vS1, 0, rCNT, "주계")

                    setData(vS1, 1, rCNT, " ")
                    setData(vS1, 2, rCNT, " ")
                    setData(vS1, 3, rCNT, " ")
                    setData(vS1, 4, rCNT, " ")
                    setData(vS1, 5, rCNT, " ")
                    setData(vS1, 6, rCNT, " ")
                    setData(vS1, 7, rCNT, " ")

                    If PRCCD <> 16 Then
                        setData(vS1, 13, rCNT, "          ")
                    End If

                ElseIf Trim(drow("SEL")) = "999" Then

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(rCNT, 0, rCNT, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                    setData(vS1, 0, rCNT, "전체합계")

                    setData(vS1, 1, rCNT, "  ")
                    setData(vS1, 2, rCNT, "  ")
                    setData(vS1, 3, rCNT, "  ")
                    setData(vS1, 4, rCNT, "  ")
                    setData(vS1, 5, rCNT, "  ")
                    setData(vS1, 6, rCNT, "  ")
                    setData(vS1, 7, rCNT, "  ")

                    If PRCCD <> 16 Then
                        setData(vS1, 13, rCNT, "               ")
                    End If

                End If

                ' Once rCNT is a multiple of 59 or the last result row is reached, the rows
                ' written since j get a trailing space in column 1, and on alternate blocks in
                ' column 0 too, depending on xROW's parity. With pROW 19, the first block is rows
                ' 19 to 59; xROW is 19, which is odd, so only column 1 changes. The next block
                ' ends at row 118 with xROW 20, so both columns change. Equal values in adjacent
                ' blocks then stop matching, and merges break at these boundaries.
                If rCNT > pROW Then

                    If rCNT Mod 59 = 0 Or rCNT - pROW + 1 = DS01.Tables(0).Rows.Count Then

                        Dim xSpace As String = " "

                        If xROW Mod 2 = 0 Then
                            For ROWS = j To rCNT
                                setData(vS1, 0, ROWS, getData(vS1, 0, ROWS) & xSpace)
                                setData(vS1, 1, ROWS, getData(vS1, 1, ROWS) & xSpace)
                            Next
                        Else
                            For ROWS = j To rCNT
                                setData(vS1, 0, ROWS, "" & getData(vS1, 0, ROWS))
                                setData(vS1, 1, ROWS, getData(vS1, 1, ROWS) & xSpace)
                            Next
                        End If

                        j = rCNT + 1

                        xROW = xROW + 1
                    End If

                End If
                ' Column 13 uses the same blocks with its own counters: a block with an odd SROW
                ' gets one trailing space and one with an even SROW gets two, so neighbouring
                ' blocks never end with the same padding.
                If PRCCD <> 16 Then
                    If rCNT > pROW Then
                        If rCNT Mod 59 = 0 Or rCNT - pROW + 1 = DS01.Tables(0).Rows.Count Then

                            Dim xSpace As String = ""

                            If SROW Mod 2 = 0 Then
                                xSpace = " "
                                For ROWS = JCNT To rCNT
                                    setData(vS1, 13, ROWS, getData(vS1, 13, ROWS) & xSpace & xSpace)
                                Next
                            Else
                                xSpace = " "
                                For ROWS = JCNT To rCNT
                                    setData(vS1, 13, ROWS, getData(vS1, 13, ROWS) & xSpace)
                                Next
                            End If

                            JCNT = rCNT + 1

                            SROW = SROW + 1
                        End If
                    End If
                End If

                ' Column 0 uses the Restricted policy, columns 1 to 11 merge any equal neighbours,
                ' and column 12 is left unmerged. These calls repeat for every row with the same
                ' settings.
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(10, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(11, FarPoint.Win.Spread.Model.MergePolicy.Always)

                If PRCCD <> 16 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(13, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                End If

                rCNT = rCNT + 1
            Next

            Dim NROW As Integer = 0

            If PRCCD <> 16 Then
                For NROW = 0 To vS1.ActiveSheet.NonEmptyRowCount - 3

                Next
            End If

            ' Only the rows down to the last non-empty one get the result row height.
            Dim ROWs2 As Integer = 0
            For ROWS2 = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(ROWs2, rHEIGHT)
            Next

            Me.Cursor = Cursors.Arrow
            ' The header is rewritten after the rows are written, so it reflects the filters used.
            HEADER_SETTING()

            ProgressBar1.Visible = False : PanelP11.Visible = False
            vS1.Enabled = True
            vS1.Visible = True
            vS1.ResumeLayout(True)

            Call SPR_END(vS1)

            Return True
        Catch ex As Exception
            ProgressBar1.Visible = False : PanelP11.Visible = False
            vS1.Enabled = True
            vS1.Visible = True
            vS1.ResumeLayout(True)
            Me.Cursor = Cursors.Arrow
            MsgLogBox(ex)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Writes STOT's items into row j, one per column from xROW1 to xROW2. Because setData takes
    ''' the column before the row, both bounds are column indexes. For example, bounds 5 and 7 write
    ''' STOT(0) to STOT(2) into columns 5, 6 and 7.
    ''' </summary>
    Private Function STOT_DISPLAY01(ByVal j As Long, ByRef STOT As Object, ByVal xROW1 As Long, ByVal xROW2 As Long) As Boolean

        Dim I As Integer = 0

        For I = 0 To xROW2 - xROW1
            setData(vS1, xROW1 + I, j, STOT(I))
        Next

    End Function

    ''' <summary>
    ''' Writes the report title into row 12, column 3, after LEFT_HEADER_SET has refreshed the left
    ''' header block. The title joins the chosen option names, the organisation and person filter
    ''' names, " S#" with STNO when a style is entered, fixed words and a week or whole-range label.
    ''' The font size is picked from the title's length.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")

        Dim STR As String = ""
        Dim style_str As String = ""
        Dim dept_str As String = ""
        Dim part_str As String = ""
        Dim team_str As String = ""
        Dim person_str As String = ""
        Dim week_st As String = ""

        ' The range label is empty when the checkbox is off. With it on, index 1 gives the weekly
        ' label, index 2 gives the whole-range label, and any other index leaves the label empty.
        If OBJNDATE_CHK.Checked = False Then
            week_st = ""
        ElseIf OBJDELI_STAN.SelectIndex = 1 Then
            week_st = "주"
        ElseIf OBJDELI_STAN.SelectIndex = 2 Then
            week_st = "전체"
        End If

        Dim ROW_NO_D As Integer = 12
        Dim COL_NO_D As Integer = 3

        ' The second option's name comes first; when both options are chosen, the names are joined
        ' with ".".
        If OBJPSEL(1) = True Then
            If STR = "" Then
                STR = STR & cPSEL_DTAIL2

            Else
                STR = STR & "." & cPSEL_DTAIL2
            End If
        End If

        If OBJPSEL(0) = True Then
            If STR = "" Then
                STR = STR & cPSEL_DTAIL1

            Else
                STR = STR & "." & cPSEL_DTAIL1
            End If
        End If


        Dim CNM As String = cNATION3

        Call LEFT_HEADER_SET()

        Dim LN2 As String = ""
        Dim xCOL_TEXT As String = ""

        Dim PERSON_TEXT As String = ""
        Dim GCODE_TEXT As String = ""
        Dim DEPT_TEXT As String = ""
        Dim PART_TEXT As String = ""
        Dim TEAM_TEXT As String = ""

        Dim ss As String = ""

        PERSON_TEXT = "제직" : person_str = objPERSON.Data

        GCODE_TEXT = IIf(objGCODE.Code <> "", " " & objGCODE.Data, "")

        ' The "whole" row added by the KEY_COUNT lists has an empty code, so choosing it adds no
        ' name here.
        If objDEPT.cboText.SelectedValue <> "" Then
            DEPT_TEXT = IIf(Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) <> "", " " & Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")), "")
        End If

        If objPART.cboText.SelectedValue <> "" Then
            PART_TEXT = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " & Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
        End If

        If objTEAM.cboText.SelectedValue <> "" Then
            TEAM_TEXT = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " & Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")
        End If

        ' Each part is prefixed with a space, and the whole string gets one more; a department "A"
        ' alone gives "  A".
        xCOL_TEXT = DEPT_TEXT & GCODE_TEXT & PART_TEXT & TEAM_TEXT & IIf(person_str <> "", " " & person_str, "")

        If xCOL_TEXT <> "" Then xCOL_TEXT = " " & xCOL_TEXT

        setData(vS1, COL_NO_D, ROW_NO_D, WORDCONV_LAN(STR) & IIf(xCOL_TEXT <> "", WORDCONV_LAN(xCOL_TEXT), "") & IIf(objSTYLE.Data <> "", " S#" & STNO, "") & IIf(PERSON_TEXT <> "", " " & WORDCONV_LAN(PERSON_TEXT), "") & " " & WORDCONV_LAN("작지오더") & " " & WORDCONV_LAN("진행계획") & " " & IIf(week_st <> "", WORDCONV_LAN(week_st), "") & "체크")

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_NO_D, COL_NO_D)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            ' REPORT_HEADER_FONT_SIZE picks the point size from the length of the written title.
            .Font = New Drawing.Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, COL_NO_D, ROW_NO_D))), FontStyle.Underline Or FontStyle.Bold)
        End With

    End Sub
    ''' <summary>
    ''' Fills rows 0 to 14 of column 0 with "label : value" lines: the site, the query date and
    ''' range, the writing date, the writer, and fixed criteria texts. It then greys four of the
    ''' lines and sets a 4-point, left-aligned font that fits the short rows sized in FORM_INIT.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        Dim STR As String = ""

        Dim LN1 As String = ""
        Dim LN2 As String = ""

        LN1 = cPsel1 : LN2 = IIf(cWCHK3 = "", "", cWCHK3) : STR = cWSEL3
        Dim STR2 As String = ""

        ' For a weekly range, the label shows both dates plus the combo item's text from its sixth
        ' character on; for example, a 12-character item text leaves its last 7 characters. An
        ' index of 2 or more, or the checkbox off, gives the whole-range label.
        If OBJNDATE_CHK.Checked = True Then : Dim TEMP() As String = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
            If OBJDELI_STAN.SelectIndex >= 2 Then
                STR2 = "(전체)"
            Else
                STR2 = " 납기일:" & STR2DATE_KOR(TEMP(0)) & "~" & STR2DATE_KOR(TEMP(1)) & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"
            End If
        Else
            STR2 = "(전체)"
        End If

        LN2 = cNATION3

        ' The form's own PRGTAG is written back to the shared cPRGTAG before it is shown in the
        ' site line.
        cPRGTAG = Me.PRGTAG

        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")")
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(objDATE.SDATE) & WORDCONV_LAN(STR2))

        setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word()))
        ' The writer line shows cADMIN when Pub.SAN equals cPEACESAN, and Pub.NAM otherwise.
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM))

        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES1)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & LN2)
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3)

        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(LN1))
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & STR)
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & cWCHK1)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2)

        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR3)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3)
        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & WORDCONV_LAN("전체"))

        ' Rows 5, 7, 11 and 14 of the header block are drawn in light grey.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Drawing.Font("굴림", 4)

        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment = CellVerticalAlignment.Center


        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left


    End Sub
    ''' <summary>
    ''' Splits the style text on "^(" into STNO and PONO. When there is no second part, OBJ_STYLE2
    ''' is tried once and the text is split again; if that lookup fails, the user is told a PO
    ''' number is needed and the search is skipped. An empty style clears both values, and any
    ''' exception is logged and returns False.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Dim TEXTARRAY() As String = {"", ""}
        Try
            If objSTYLE.Data <> "" Then

                TEXTARRAY = GET_SPLIT_STYLE(objSTYLE.Data, "^(")

                If TEXTARRAY.Length >= 2 Then
                    PONO = REPLACE_SYMBOL2(TEXTARRAY(1).ToString)
                Else
                    If OBJ_STYLE2(objSTYLE) = True Then
                        TEXTARRAY = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                        PONO = REPLACE_SYMBOL2(TEXTARRAY(1).ToString)
                    Else
                        MsgBox("PONO가 필요 합니다.")
                        Return False
                    End If
                End If


                STNO = TEXTARRAY(0).ToString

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

    ''' <summary>
    ''' Only the fifth toolbar button acts: it loads print settings and prints the active sheet.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim ActiveRowIndex As Integer = vS1.ActiveSheet.ActiveRow.Index
        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then
        ElseIf btn.Equals(tsbMain3) Then
        ElseIf btn.Equals(tsbMain5) Then
            ' The settings are attached to the sheet before PrintSheet runs, so the preview and
            ' dialog use them.
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If
    End Sub

    Public Overrides Sub cmsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Opens the template; on failure, only the exception message is shown and the sheet is left as
    ''' it was.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim sFILENAME As String = filename
        Try
            vS1.Open(sFILENAME)
        Catch ex As Exception
            Dim strMsg As String = ex.Message
            MsgBoxEx(strMsg).ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the stored print settings for xREPORT_NAME into D_REPORT through SEARCH_REPORT and
    ''' stops if none are found. Fixed options are set first and the stored margins, repeated rows,
    ''' orientation and centering after them. The result is then attached to the active sheet.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then Return


            Dim smartPrintRules As FarPoint.Win.Spread.SmartPrintRulesCollection = New FarPoint.Win.Spread.SmartPrintRulesCollection()

            smartPrintRules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F))
            smartPrintRules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            smartPrintRules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
            pi.SmartPrintRules = smartPrintRules

            With pi
                .ZoomFactor = 1.0F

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
                .ShowTitle = PrintTitle.Hide
                .ShowSubtitle = PrintTitle.Hide
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows 0 to D_REPORT.REPEATROWEND repeat on each page, which carries the header
                ' block onto every page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = -1
                .PrintToPdf = False
                .PdfWriteMode = PdfWriteMode.[New]
                .PdfWriteTo = PdfWriteTo.File


                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON


                .RepeatRowEnd = D_REPORT.REPEATROWEND

                .Orientation = D_REPORT.ORIENTATION

                Dim ZOOM = D_REPORT.ZOOM


                .Centering = D_REPORT.CENTERING

                .Margin.Left = 19

                ' Spread footer codes: "/r" aligns the text right, "/fz" sets an 8-point size, and
                ' "/p" and "/pc" give the page number and page count.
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

#Region "Event_Hanlder"

    ''' <summary>
    ''' Sets PRCCD to "2", reloads SIGN.PNG into the signature shape and writes the four mCOL_TEXT
    ''' captions into row pROW-2. With NUMCOL at 0, the captions go to columns 0, 2, 4 and 6; for
    ''' example, the fourth caption lands in column 6.
    ''' </summary>
    Private Sub objprccdSELECT_SelectIndexChange()

        PRCCD = "2"

        mCOL_TEXT = {"작지오더량", "실제 생산량", "작지 생산량", "잔량"}

        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            vS1.ActiveSheet.GetShape("rectangle1").Picture = System.Drawing.Image.FromFile("" & Application.StartupPath & "/SIGN.PNG")
            vS1.ActiveSheet.GetShape("rectangle1").Top = SignBoxTopMargin
        End If

        Dim CCNT As Integer = 0

        For CCNT = 0 To mCOL_TEXT.Length - 1
            setData(vS1, NUMCOL + CCNT * 2, pROW - 2, mCOL_TEXT(CCNT))
        Next

    End Sub

    ''' <summary>
    ''' Chooses the delivery basis and rebuilds OBJDELI_COMBO: index 1 lists weeks and index 2 the
    ''' whole range. When the form title holds the weekly-check phrase, the index is forced to 1
    ''' first.
    ''' </summary>
    Private Sub OBJDELI_STAN_SelectIndexChange()
        If InStr(Me.Text, "작지오더 진행계획 주체크") >= 1 Then
            OBJDELI_STAN.SelectIndex = 1
        End If

        If OBJDELI_STAN.SelectIndex = 1 Then
            SEARCH_DELI("WEEK")
        ElseIf OBJDELI_STAN.SelectIndex = 2 Then
            SEARCH_DELI("ALL")
        End If

        ' The caption at row 15, column 6 is switched between the weekly and overall sequence
        ' labels, but only if the template already shows one of them.
        If getData(vS1, 6, 15) = "주별순번" Or getData(vS1, 6, 15) = "전체순번" Then
            If OBJDELI_STAN.SelectIndex = "1" Then : setData(vS1, 6, 15, "주별순번")
            Else : setData(vS1, 6, 15, "전체순번")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the delivery controls only while the range checkbox is on.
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
    ''' OBJWEEK_CHK and OBJWEEK_CHK_ALL keep each other opposite. CheckedChanged fires only when the
    ''' value changes, so checking this box unchecks the other box, whose handler rebuilds the
    ''' weekly list; this handler then rebuilds it again, so the list is built twice.
    ''' </summary>
    Private Sub OBJWEEK_CHK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OBJWEEK_CHK.CheckedChanged
        If OBJWEEK_CHK.Checked = True Then
            OBJWEEK_CHK_ALL.Checked = False
            SEARCH_DELI("WEEK")
        Else
            OBJWEEK_CHK_ALL.Checked = True
            SEARCH_DELI("ALL")
        End If
    End Sub

    Private Sub OBJWEEK_CHK_ALL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OBJWEEK_CHK_ALL.CheckedChanged
        If OBJWEEK_CHK_ALL.Checked = True Then
            OBJWEEK_CHK.Checked = False
            SEARCH_DELI("ALL")
        Else
            OBJWEEK_CHK.Checked = True
            SEARCH_DELI("WEEK")
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Loads the department list for the company code, adds a "whole" row with an empty code, and
    ''' sorts the view by code so the empty code sorts ahead of the non-empty codes and index 0
    ''' selects it. Setting index 0 raises objDEPT's change handler, which drops the part and team
    ''' lists. DS01 is reassigned here, replacing any search result held in it; with no rows
    ''' returned, the combo is left unchanged.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        Try
            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, _
                                                         objGCODE.Code, _
                                                         "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim newR As DataRow
                newR = DS01.Tables(0).NewRow
                newR("DEPT_NAME") = "사업부 전체"
                newR("DEPT_CODE") = ""
                DS01.Tables(0).Rows.Add(newR)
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
    ''' <summary>
    ''' Same pattern for parts, filtered by company and the selected department; selecting index 0
    ''' drops the team list through objPART's handler.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        Try

            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, _
                                                         objGCODE.Code, _
                                                         objDEPT.cboText.SelectedValue, _
                                                         "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim newR As DataRow
                newR = DS01.Tables(0).NewRow
                newR("PART_NAME") = "부서 전체"
                newR("PART_CODE") = ""
                DS01.Tables(0).Rows.Add(newR)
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
    ''' <summary>
    ''' Same pattern for teams, filtered by company, department and part.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        Try
            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, _
                                                         objGCODE.Code, _
                                                         objDEPT.cboText.SelectedValue, _
                                                         objPART.cboText.SelectedValue, _
                                                         "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim newR As DataRow
                newR = DS01.Tables(0).NewRow
                newR("TEAM_NAME") = "팀 전체"
                newR("TEAM_CODE") = ""
                DS01.Tables(0).Rows.Add(newR)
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
    ''' <summary>
    ''' Index 0 is the whole-department row, so the lower lists are dropped; any other department
    ''' reloads the parts.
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
    ''' Likewise, the whole-part row drops the team list, and any other part reloads the teams.
    ''' </summary>
    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_TEAM()
        End If
    End Sub
End Class
