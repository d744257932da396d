' Builds a monthly purchase or profit-and-loss report on a spreadsheet control from XML templates,
' in one of four modes that the form caption selects: site purchase, site profit and loss, order
' purchase and order profit and loss. REPORT_NAME_SET turns the mode, the visible area selector
' and the active sheet into a template name, a stored procedure and a report flag. XML_SET loads
' that template, and the template's row pROW is the formatting pattern for every data row. A
' search calls the procedure for the picked month and copies its first table into the sheet with
' colours, subtotal shading and merges. It then pads the page with a notes area, adds an asset and
' balance box from the second table in the profit-and-loss modes, and writes the title and left
' header. Printing uses page settings stored under the current report name.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.DateAndTime
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class P_RPT_PROFIT_LOSS_M
    Inherits B_PFP1

    Dim focuscheck As Boolean
    ''' <summary>
    ''' Row count of the first result table plus one. Above 10000 it also starts the separate
    ''' progress display set up by PRG_SET.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Copy of the shared cPRGTAG taken at load. LEFT_HEADER_SET writes it back into cPRGTAG before
    ''' printing it in the header.
    ''' </summary>
    Dim PRGTAG As String = ""
    ''' <summary>
    ''' Print settings filled by form_print_setting_VS1 and assigned to the active sheet just before
    ''' PrintSheet. The same object is reused for every print.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Template file name (without .xml) under REPORT_XML, and also the key used to look up stored
    ''' print settings.
    ''' </summary>
    Dim xREPORT_NAME As String = "" '레포트 이름 체크
    ''' <summary>
    ''' Template data row. Rows above it hold the header block and the column titles. This row keeps
    ''' the formatting that every data row copies. All clearing, filling and padding arithmetic
    ''' counts from here.
    ''' </summary>
    Dim pROW = 18
    Dim xSUB_GUBUN As Object = ""
    ''' <summary>
    ''' Flag passed to the procedure: "1" for the two site modes (GUBUN1 1 and 2), "2" for the two
    ''' order modes (3 and 4).
    ''' </summary>
    Dim REPORT_GUBN As String = "" 'REPORT 구분(SPREAD XML DB)
    Dim xGNAME As String
    ''' <summary>
    ''' Height applied to every row from pROW down once a search has finished.
    ''' </summary>
    Dim RHEIGHT = 11.5
    ''' <summary>
    ''' Stored procedure chosen together with the template. The profit-and-loss modes use the VER2
    ''' procedure and the purchase modes use the other one.
    ''' </summary>
    Dim XPROCEDURE As String
    '*****************************************************************************
    Private Sub P_RPT_PROFIT_LOSS_M_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form's own name is appended to the caption. The mode tests below look for
        ' substrings, so the added suffix does not change their result.
        Me.Text = Me.Text + " [" + Me.Name + "]"
        PRGTAG = cPRGTAG

        ' The caption selects the mode: site purchase gives 1, site profit and loss 2, order
        ' purchase 3 and order profit and loss 4. A caption matching none of these leaves GUBUN1
        ' at its designer value.
        If InStr(Me.Text, "사업장용 매입") <> 0 Then
            GUBUN1.SelectIndex = 1
        ElseIf InStr(Me.Text, "사업장용 손익") <> 0 Then
            GUBUN1.SelectIndex = 2
        ElseIf InStr(Me.Text, "오더구분 매입") <> 0 Then
            GUBUN1.SelectIndex = 3
        ElseIf InStr(Me.Text, "오더구분 손익") <> 0 Then
            GUBUN1.SelectIndex = 4
        End If

        ' FORM_INIT runs first because it loads the default template. DATA_INIT only fills the
        ' month picker.
        Call FORM_INIT() '폼초기셋팅
        Call DATA_INIT() '초기화세팅

    End Sub

    ''' <summary>
    ''' Enables the toolbar buttons and hides the condition group. It then loads the site-purchase
    ''' template as the default report and strips any sample data the template carries from row pROW
    ''' down.
    ''' </summary>
    Private Sub FORM_INIT()
        Dim CHK(4) As Boolean
        Dim FNC(4) As Boolean
        Dim xFileName As String

        CHK(0) = True   'SELECTION FORM
        CHK(1) = True   'INSERT FORM
        CHK(2) = True  'DELETE ROW
        CHK(3) = True  'MOVE PAGE TAB
        CHK(4) = True  'PRINT

        ' Only the print entry is set in the function flags; the other four stay False.
        FNC(4) = True  '프린트
        Call TLS_SET(tlsMain, CHK, FNC)

        Call grpCondHide(New Control() {vS1})
        grpCond.Visible = False

        ' These defaults match what REPORT_NAME_SET assigns for mode 1, so the form shows a valid
        ' template before any selector changes.
        XPROCEDURE = "[USP_RPT_PROFIT_LOSS_MANAGEMENT]"
        xREPORT_NAME = "F_RPT_PROFIT_LOSS_AREA_BUY"

        xFileName = ""
        ' When the REPORT_XML folder is missing, no template is loaded and the spreadsheet keeps
        ' its designer contents.
        If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then
            xFileName = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If xFileName = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            xFileName = xFileName & ".xml"
            Call OpenSpreadFile(xFileName)

            ' The first clear is data-only, so the template row keeps its formatting. The second
            ' clear also removes formatting from every row below it. After this, only row pROW can
            ' serve as the pattern that DATA_SEARCH01 copies with CopyRange.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

            ' Users cannot add sheets from the tab strip, so the sheet indexes stay as the
            ' template defines them. DATA_SEARCH01 and HEADER_SETTING branch on those indexes.
            vS1.TabStripInsertTab = False
            ' The signature shape starts with SIGN.PNG from the start-up folder. HEADER_SETTING
            ' later swaps the image according to the site in the title.
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If

            ' Column 0 of header rows 0 to 10 gets a 4.5 point font. XML_SET later sets the same
            ' range to 4 points.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New System.Drawing.Font("굴림", 4.5!)

            ' Like the block above, these lines run only when the template contains rectangle1.
            ' The signature shape is always set to 276 by 63 at (851, 26).
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63

                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New System.Drawing.Point(851, 26)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the month picker with every month from January 2013 through December of the database
    ''' server's year, then selects the server's current month. For example, when the server year is
    ''' two years after 2013, the list holds 36 entries.
    ''' </summary>
    Private Sub DATA_INIT()
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer

        Call JDATE_SET()

        ' The year is taken from characters 1 to 4 of SQLServer_Date and the month (below) from
        ' characters 5 and 6, so that value must start with a compact year followed by the month.
        ' With Option Strict Off the text year is converted for the loop bound.
        Dim dbTime As String = Mid(SQLServer_Date, 1, 4)

        For I = 2013 To dbTime

            J = I
            For K = 1 To 12
                ' Entries use the yyyy-MM form that the search and the headers slice with Mid:
                ' characters 1 to 4 are the year, characters 6 and 7 the month.
                Dim InString As String = J & "-" & Format(K, "00")
                objYEAR.cboText.Items.Add(InString)
            Next
        Next

        ' The text is set directly, so the current month is selected without the user opening the
        ' list.
        objYEAR.cboText.Text = Mid(SQLServer_Date, 1, 4) & "-" & Mid(SQLServer_Date, 5, 2)

    End Sub
    '*****************************************************************************
    '조회버튼 클릭시
    '*****************************************************************************
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Returns the sheet to its template state. Header rows stay, the template row keeps only
        ' its formatting, and the row count is cut to pROW + 1, which removes rows a previous
        ' search added before new ones are inserted.
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        vS1.ActiveSheet.RowCount = pROW + 1

        ' DATA_CHECK returns True for every sheet, so the search runs unless an exception is
        ' caught while checking.
        If DATA_CHECK() = True Then
            Call DATA_SEARCH01() '조회 후 보여준다.
            Dim CHK(4) As Boolean
            CHK(0) = False   'SELECTION FORM
            CHK(1) = False   'INSERT FORM
            CHK(2) = False   'DELETE ROW
            CHK(3) = False   'MOVE PAGE TAB
            CHK(4) = True    'PRINT
            ' With the selection, insert, delete and page flags False and print True, only
            ' printing stays enabled after a search. The return value of DATA_SEARCH01 is not
            ' checked, so this also happens when no rows came back.
            Call TLS_SET(tlsMain, Nothing, CHK)
        End If
    End Sub
#Region "CLICK_SUB"
    ''' <summary>
    ''' A right-click on the condition group adds the panel's context-menu entry only for the
    ''' account whose SAN equals cPEACESAN. cmsMenu_Click handles the entry.
    ''' </summary>
    Private Sub Panel6_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grpCond.MouseDown
        If Pub.SAN = cPEACESAN Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                CMS_SET(cmsMain, grpCond, "CALVENEX 검색조건")
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Runs at load and whenever the mode or the main area selector changes. It labels objBUYchk as
    ''' purchase in modes 1 and 3 and as profit and loss otherwise, recomputes the report name and
    ''' procedure, and reloads the template file, which discards any earlier result.
    ''' </summary>
    Private Sub OBJGUBUN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MyBase.Load, objAREAchk.SelectIndexChange, GUBUN1.SelectIndexChange
        If GUBUN1.SelectIndex = 1 Or GUBUN1.SelectIndex = 3 Then
            objBUYchk.ButtonTitle = "매입"
        Else
            objBUYchk.ButtonTitle = "손익"
        End If


        ' Blanking the name first lets the check below catch a GUBUN1 value that REPORT_NAME_SET
        ' does not map, instead of silently reusing the previous template.
        xREPORT_NAME = ""
        Call REPORT_NAME_SET() 'REPORT_NAME 셋팅

        If xREPORT_NAME = "" Then
            MsgBoxEx("해당 레포트는 없습니다.")
            Exit Sub
        End If

        Call XML_SET()

    End Sub
    '*****************************************************************************
    'vS1_CellClick
    '*****************************************************************************
    Private Sub vS1_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim I As Integer = e.Row
        Dim J As Integer = e.Column

        If sender.Equals(vS1) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Exit Sub
            End If
        End If
    End Sub
    '*****************************************************************************
    'vS1_KeyDown
    '*****************************************************************************
    Private Sub vS1_KeyDown(sender As Object, e As KeyEventArgs) Handles vS1.KeyDown
        ' Key handling is delegated to vS_KeyDown, which receives both the spreadsheet and the
        ' original sender.
        Call vS_KeyDown(vS1, sender, e)
    End Sub
    '*****************************************************************************
    'vS1_GotFocus
    '*****************************************************************************
    Private Sub vS1_GotFocus(sender As Object, e As EventArgs)
        Dim ROW As Integer = vS1.ActiveSheet.ActiveRow.Index

        ' These flags are passed as the function set; delete is enabled here, and the lost-focus
        ' handler below disables it again.
        Dim CHK(4) As Boolean
        CHK(0) = False   'SELECTION FORM
        CHK(1) = False   'INSERT FORM
        CHK(2) = True   'DELETE ROW
        CHK(3) = False   'MOVE PAGE TAB
        CHK(4) = True    'PRINT
        Call TLS_SET(tlsMain,, CHK)
    End Sub
    '*****************************************************************************
    'vS1_LostFocus
    '*****************************************************************************
    Private Sub vS1_LostFocus(sender As Object, e As EventArgs)
        Dim CHK(4) As Boolean
        CHK(0) = False   'SELECTION FORM
        CHK(1) = False   'INSERT FORM
        CHK(2) = False   'DELETE ROW
        CHK(3) = False   'MOVE PAGE TAB
        CHK(4) = True    'PRINT
        Call TLS_SET(tlsMain,, CHK)
    End Sub
    ''' <summary>
    ''' In the site modes (1 and 2), shows the area selector that belongs to the active sheet: sheet
    ''' 0 uses objAREAchk, sheet 1 objAREAchk2 and sheet 2 objAREAchk3. Hidden selectors are reset
    ''' to fixed indexes (3, 3 and 1). The reset matters because DATA_SEARCH01 reads
    ''' objAREAchk.SelectIndex without checking visibility when it chooses borders, extra rows and
    ''' the asset-box layout.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(sender As Object, e As EventArgs) Handles MyBase.Load, GUBUN1.SelectIndexChange, vS1.ActiveSheetChanged
        If GUBUN1.SelectIndex = 1 Or GUBUN1.SelectIndex = 2 Then
            If vS1.ActiveSheetIndex = 0 Then
                objAREAchk.Visible = True
                objAREAchk2.Visible = False
                objAREAchk2.SelectIndex = 3
                objAREAchk3.Visible = False
                objAREAchk3.SelectIndex = 1
            ElseIf vS1.ActiveSheetIndex = 1 Then
                objAREAchk.Visible = False
                objAREAchk.SelectIndex = 3
                objAREAchk2.Visible = True
                objAREAchk3.Visible = False
                objAREAchk3.SelectIndex = 1
            ElseIf vS1.ActiveSheetIndex = 2 Then
                objAREAchk.Visible = False
                objAREAchk.SelectIndex = 3
                objAREAchk2.Visible = False
                objAREAchk2.SelectIndex = 3
                objAREAchk3.Visible = True
            End If

        Else
            objAREAchk.Visible = False
            objAREAchk.SelectIndex = 3
            objAREAchk2.Visible = False
            objAREAchk2.SelectIndex = 3
            objAREAchk3.Visible = False
            objAREAchk3.SelectIndex = 1
        End If

        ' All three selectors are disabled in every mode, so their values come from the resets
        ' above rather than from user input.
        objAREAchk.Enabled = False
        objAREAchk2.Enabled = False
        objAREAchk3.Enabled = False

        Call REPORT_NAME_SET() 'REPORT_NAME 셋팅
        ' Passing "1" makes XML_SET skip the template reload. Switching sheets therefore keeps
        ' each sheet's content and only refreshes the signature image and the header font.
        Call XML_SET("1")
    End Sub


    ''' <summary>
    ''' Fills the active sheet from the procedure's results. It returns True on success, and False
    ''' when no rows come back or an exception is caught. DSR01 is the next sheet row to write,
    ''' starting at pROW, and after the main loop it is the first row below the data. Layout is
    ''' suspended for the whole run and resumed on every exit path.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Dim DR01 As DataRow = Nothing
        Dim SEL_GUBN As String
        Dim DSR01 As Integer = 0
        Dim DSR02 As Integer = 0
        vS1.SuspendLayout()
        ProgressBar1.Visible = True
        PanelP11.Visible = True
        Dim ECOL01 As Integer = 0 'GROUP BY 적용 마지막 COL
        ' First row of the current 50-row block whose column-1 text is rewritten when the block
        ' closes.
        Dim SROW01 As Integer = pROW '최초 시작 ROW
        Dim NCOL As Integer = 0
        ' Column where the two-line export label first appeared. The span pass after the loop
        ' scans only this column.
        Dim DSIGN As Integer = 0

        Dim xGUBUN_CD As String = ""
        Dim xAREA_BUY_CD As String = ""
        Dim xAREA_BUY2 As String = ""
        Dim xAREA_BUY3 As String = ""

        Dim CELL_ROW As Integer = 0

        Dim Rcnt As Integer = 0
        Dim xSpace As String = ""
        Dim xkey01 As String = ""

        Dim MIDXGAP As Integer = 0
        Try
            ' TextCellType2 is made multiline because it goes on the first cell of each span that
            ' holds the two-line label.
            TextCellType2.Multiline = True

            ' The template row gets the plain text cell type, and CopyRange then carries it to
            ' every new row.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            ' ComplexBorder takes left, top, right and bottom sides in that order.
            ' customBorder_Left_Top is therefore black 2-point left and bottom with a gray right.
            ' customBorder_Top is black right and bottom. Placed on adjacent columns, the two
            ' outline the bottom of a two-column group.
            Dim GOuterThickBorder As New FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim customBorder As New FarPoint.Win.ComplexBorderSide(Color.Black, 2, Drawing2D.DashStyle.Solid)
            Dim customBorder_Left_Top As New FarPoint.Win.ComplexBorder(customBorder, Nothing, GOuterThickBorder, customBorder)
            Dim customBorder_Top As New FarPoint.Win.ComplexBorder(Nothing, Nothing, customBorder, customBorder)
            Dim customBorder_All As New FarPoint.Win.ComplexBorder(GOuterThickBorder, GOuterThickBorder, GOuterThickBorder, GOuterThickBorder)
            Dim customBorder_Left_Btm_Right As New FarPoint.Win.ComplexBorder(GOuterThickBorder, GOuterThickBorder, Nothing, GOuterThickBorder)
            ' The CBORDER_* borders draw single gray edges used to frame the notes area: TOP is a
            ' right edge, LEFT_TOP top and right, BOTTOM a bottom edge, LEFT_BOTTOM left and
            ' bottom, and RIGHT_BOTTOM right and bottom.
            Dim CBORDER_TOP As New FarPoint.Win.ComplexBorder(Nothing, Nothing, GOuterThickBorder, Nothing)
            Dim CBORDER_BOTTOM As New FarPoint.Win.ComplexBorder(Nothing, Nothing, Nothing, GOuterThickBorder)
            Dim CBORDER_LEFT_BOTTOM As New FarPoint.Win.ComplexBorder(GOuterThickBorder, Nothing, Nothing, GOuterThickBorder)
            Dim CBORDER_RIGHT_BOTTOM As New FarPoint.Win.ComplexBorder(Nothing, Nothing, GOuterThickBorder, GOuterThickBorder)
            Dim CBORDER_LEFT_TOP As New FarPoint.Win.ComplexBorder(Nothing, GOuterThickBorder, GOuterThickBorder, Nothing)

            ' The sheet index maps in reverse to the procedure's level flag: sheet 0 sends "6",
            ' sheet 1 "5", and so on down to sheet 5, which sends "1".
            If vS1.ActiveSheetIndex = 0 Then
                SEL_GUBN = "6"
            ElseIf vS1.ActiveSheetIndex = 1 Then
                SEL_GUBN = "5"
            ElseIf vS1.ActiveSheetIndex = 2 Then
                SEL_GUBN = "4"
            ElseIf vS1.ActiveSheetIndex = 3 Then
                SEL_GUBN = "3"
            ElseIf vS1.ActiveSheetIndex = 4 Then
                SEL_GUBN = "2"
            ElseIf vS1.ActiveSheetIndex = 5 Then
                SEL_GUBN = "1"
            End If

            xGUBUN_CD = objBUYchk.SelectIndex

            ' Area code: the index of objAREAchk when it is visible. Otherwise, in mode 2, the
            ' sheet number plus one (sheet 1 gives "2", sheet 2 gives "3"). In all other cases it
            ' stays empty.
            If objAREAchk.Visible = True Then
                xAREA_BUY_CD = objAREAchk.SelectIndex
            Else
                If GUBUN1.SelectIndex = 2 Then
                    xAREA_BUY_CD = vS1.ActiveSheetIndex + 1
                End If
            End If

            If objAREAchk2.Visible = True Then
                xAREA_BUY2 = objAREAchk2.SelectIndex
            End If

            If objAREAchk3.Visible = True Then
                xAREA_BUY3 = objAREAchk3.SelectIndex
            End If
            ' Parameters in order: year (characters 1 to 4 of the picker text), month (characters
            ' 6 and 7), category code, three area codes, report flag and level flag. For a picker
            ' value of yyyy-07, "07" is sent as the month.
            DS01 = PrcDS(XPROCEDURE, cn, Mid(objYEAR.cboText.Text, 1, 4), Mid(objYEAR.cboText.Text, 6, 2), xGUBUN_CD, _
                                                   xAREA_BUY_CD, xAREA_BUY2, xAREA_BUY3, REPORT_GUBN, SEL_GUBN)
            ' With no rows, the code hides the progress display, resumes layout and tells the
            ' user. It still writes the title and left header on the empty template before
            ' returning False.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                vS1.ResumeLayout(True)
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Call HEADER_SETTING()
                Return False
            Else
                ' Above 10000 result rows a separate progress display is set up; PRG_VALUE below
                ' feeds it once per row.
                Dsu01 = DS01.Tables(0).Rows.Count + 1
                If Dsu01 > 10000 Then
                    PRG_SET(prg, Me, Dsu01)
                End If
                ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1
                DSR01 = pROW
                ' The columns after SEL in the result are the visible data: sheet column NCOL
                ' reads result column NCOL + ECOL01. For example, with SEL at index 3, sheet
                ' column 1 shows result column 4. SEL itself carries the row type used for
                ' shading.
                ECOL01 = DS01.Tables(0).Columns.IndexOf("SEL")
                vS1.ActiveSheet.ClearRange(DSR01, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 0, DSR01, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

                ' Column merging depends on mode and sheet. Restricted merges a cell only where
                ' the column to its left is also merged; Always merges any equal neighbours. Order
                ' modes use Restricted on columns 1 and 3 for sheet 0 and on columns 1 and 2 for
                ' sheet 1. Every other case uses Restricted on column 1 only, with the listed
                ' remaining columns set to Always.
                If GUBUN1.SelectIndex = "3" Or GUBUN1.SelectIndex = "4" Then
                    If SEL_GUBN = "6" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Always)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Always)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Always)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Always)
                    ElseIf SEL_GUBN = "5" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Always)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Always)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Always)
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Always)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Always)
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Always)
                    End If

                Else
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Always)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Always)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Always)
                End If

                SEL_GUBN = ""

                ' Writes one sheet row per result row, in the order the procedure returns them.
                For Each DR01 In DS01.Tables(0).Rows

                    PRG_VALUE(prg, DSR01 + 1)

                    ' DSR01 counts sheet rows from pROW, not result rows; the guard keeps Value at
                    ' or below Maximum.
                    If ProgressBar1.Maximum > DSR01 Then
                        ProgressBar1.Value = DSR01 + 1
                    End If

                    ' The first result row fills the template row itself. Each later row inserts a
                    ' new row and sets its height. It copies the template row's formatting and
                    ' contents, then clears the data, so only the formatting remains.
                    If DSR01 > pROW Then
                        vS1.ActiveSheet.AddRows(DSR01, 1)
                        vS1.ActiveSheet.SetRowHeight(DSR01, RHEIGHT)

                        vS1.ActiveSheet.CopyRange(pROW, 0, DSR01, 0, 1, vS1.ActiveSheet.ColumnCount, False)

                        vS1.ActiveSheet.ClearRange(DSR01, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    End If

                    ' The result must have at least ColumnCount - 1 columns after SEL. Otherwise
                    ' the row index fails and the Catch below reports it.
                    Dim X = vS1.ActiveSheet.ColumnCount - 1
                    For NCOL = 1 To X
                        ' Blank values are written as a single space rather than empty text.
                        If Trim(DR01(NCOL + ECOL01)) = "" Then
                            setData(vS1, NCOL, DSR01, " ")
                        ElseIf Trim(DR01(NCOL + ECOL01)) = "수출용1수출용2" Then
                            setData(vS1, NCOL, DSR01, "수출용1" & vbCrLf & "수출용2")
                            If DSIGN = 0 Then DSIGN = NCOL
                        ElseIf IsNumeric(DR01(NCOL + ECOL01)) = True Then
                            If DR01(NCOL + ECOL01) < 0 Then
                                If InStr(getData(vS1, NCOL, 17), "%") > 0 Then
                                    setData(vS1, NCOL, DSR01, Trim(DR01(NCOL + ECOL01)))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, NCOL, DSR01, NCOL).ForeColor = Color.Red
                                Else
                                    setData(vS1, NCOL, DSR01, Format(CDbl(Trim(DR01(NCOL + ECOL01))), "#,##0"))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, NCOL, DSR01, NCOL).ForeColor = Color.Red
                                End If

                            ElseIf DR01(NCOL + ECOL01) > 0 Then
                                If InStr(getData(vS1, NCOL, 17), "%") > 0 Then
                                    setData(vS1, NCOL, DSR01, Trim(DR01(NCOL + ECOL01)))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, NCOL, DSR01, NCOL).ForeColor = Color.Blue
                                Else
                                    setData(vS1, NCOL, DSR01, Format(CDbl(Trim(DR01(NCOL + ECOL01))), "#,##0"))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, NCOL, DSR01, NCOL).ForeColor = Color.Blue
                                End If
                            Else
                                ' A zero is written in black, except on rows whose SEL is 1, where
                                ' the cell is left blank but still set to black.
                                If Not (DR01(NCOL + ECOL01) = 0 And DR01("SEL") = 1) Then
                                    setData(vS1, NCOL, DSR01, Trim(DR01(NCOL + ECOL01)))
                                End If

                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, NCOL, DSR01, NCOL).ForeColor = Color.Black
                            End If
                        Else
                            ' Any other non-numeric text is written trimmed and in black.
                            setData(vS1, NCOL, DSR01, Trim(DR01(NCOL + ECOL01)))
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, NCOL, DSR01, NCOL).ForeColor = Color.Black
                        End If
                    Next

                    ' SEL values 2 to 9 mark subtotal levels. The row is shaded from a
                    ' level-dependent column to the end: SEL 2 from column 4, 3 from column 3, 4
                    ' from column 2, and 5 or above from column 1. For levels 2 to 5 the starting
                    ' cell is also centred.
                    If Trim(DR01("SEL")) = "2" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 4, DSR01, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT9_TMS '데이터색 
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 4, DSR01, 4).HorizontalAlignment = CellHorizontalAlignment.Center
                    ElseIf Trim(DR01("SEL")) = "3" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 3, DSR01, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT10_TMS '데이터색 
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 3, DSR01, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                    ElseIf Trim(DR01("SEL")) = "4" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 2, DSR01, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS '데이터색 
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 2, DSR01, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                        ' On a level-4 row, if the row above shows the month or year word in
                        ' column 2, the total suffix is appended to that word here, giving a
                        ' monthly or yearly total label.
                        If getData(vS1, 2, DSR01 - 1) = "월" Or getData(vS1, 2, DSR01 - 1) = "년" Then
                            setData(vS1, 2, DSR01, getData(vS1, 2, DSR01 - 1) & "계")
                        End If
                    ElseIf Trim(DR01("SEL")) = "5" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 1, DSR01, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT14_TMS '데이터색 
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 1, DSR01, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                    ElseIf Trim(DR01("SEL")) = "6" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 1, DSR01, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT15_TMS '데이터색 
                    ElseIf Trim(DR01("SEL")) = "7" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 1, DSR01, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT15_TMS '데이터색 
                    ElseIf Trim(DR01("SEL")) = "8" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 1, DSR01, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT15_TMS '데이터색 
                    ElseIf Trim(DR01("SEL")) = "9" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 1, DSR01, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT15_TMS '데이터색 
                    End If

                    xkey01 = Trim(DR01(ECOL01 + 1))

                    ' Every 50th row counted from pROW closes a block. The 50th data row gives
                    ' DSR01 - pROW + 1 = 50, i.e. DSR01 = 67. Blocks alternate: even-numbered
                    ' blocks keep their column-1 text and odd-numbered ones get a trailing space.
                    ' Equal names in neighbouring blocks then differ, so the column-1 merge cannot
                    ' join cells across a block edge. Example: rows 18 to 67 are block 0, and rows
                    ' 68 to 117 are block 1 with the space added.
                    If DSR01 > pROW Then
                        If ((DSR01 - pROW + 1) Mod 50) = 0 Then
                            xSpace = ""
                            If Rcnt Mod 2 = 0 Then
                                For MIDXGAP = SROW01 To DSR01
                                    setData(vS1, 1, MIDXGAP, getData(vS1, 1, MIDXGAP))
                                Next
                            Else
                                xSpace = " "
                                For MIDXGAP = SROW01 To DSR01
                                    setData(vS1, 1, MIDXGAP, getData(vS1, 1, MIDXGAP) & xSpace)
                                Next
                            End If
                            SROW01 = DSR01 + 1
                            Rcnt = Rcnt + 1

                        End If
                    End If
                    ' DSR01 advances after each row, so after the loop it is the first row below
                    ' the data.
                    DSR01 = DSR01 + 1
                Next

                ' Joins each run of consecutive cells in column DSIGN that hold the two-line label
                ' into one tall cell. DSR02 marks the start of the open run, and 0 means no run is
                ' open. A run closes at the first non-matching row, spanning CELL_ROW - DSR02
                ' rows, or at the last data row, which is then included. Example: rows 20 to 22
                ' match and row 23 does not, so a 3-row span starts at row 20.
                For CELL_ROW = pROW To vS1.ActiveSheet.RowCount - 1
                    If getData(vS1, DSIGN, CELL_ROW) = "수출용1" & vbCrLf & "수출용2" Then
                        If DSR02 = 0 Then
                            DSR02 = CELL_ROW
                            vS1.ActiveSheet.Cells(DSR02, DSIGN, DSR02, DSIGN).CellType = TextCellType2
                        End If

                        If CELL_ROW = vS1.ActiveSheet.RowCount - 1 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(DSR02, DSIGN, CELL_ROW - DSR02 + 1, 1)
                            DSR02 = 0
                        End If

                    Else
                        If getData(vS1, DSIGN, CELL_ROW) <> "수출용1" & vbCrLf & "수출용2" Then
                            If Not DSR02 = 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(DSR02, DSIGN, CELL_ROW - DSR02, 1)
                                DSR02 = 0
                            End If
                        End If

                    End If

                Next
            End If

            ' Applies the same alternation to the final, partial block, rows SROW01 to DSR01 - 1,
            ' which the loop did not close.
            If DSR01 > pROW Then
                xSpace = ""
                If Rcnt Mod 2 = 0 Then
                    For MIDXGAP = SROW01 To DSR01 - 1
                        setData(vS1, 1, MIDXGAP, getData(vS1, 1, MIDXGAP))
                    Next
                Else
                    xSpace = " "
                    For MIDXGAP = SROW01 To DSR01 - 1
                        setData(vS1, 1, MIDXGAP, getData(vS1, 1, MIDXGAP) & xSpace)
                    Next
                End If
                SROW01 = DSR01 + 1
                Rcnt = Rcnt + 1

            End If

            ' PuLG is the right-hand column of the printed frame. It bounds the notes-area borders
            ' and anchors the asset box, whose labels sit three or four columns to its left. It
            ' depends on mode, sheet and objAREAchk; when no branch below assigns it, it stays 20.
            Dim PuLG = 20
            ' Profit-and-loss modes draw a thick bottom outline under three two-column groups on
            ' the last data row. The group positions shift by mode and sheet.
            If GUBUN1.SelectIndex = 2 Or GUBUN1.SelectIndex = 4 Then
                ' In VB, And binds tighter than Or. This test is therefore true for every sheet
                ' except 0, and for sheet 0 when objAREAchk is not 1. Only sheet 0 with objAREAchk
                ' at 1 takes the narrower layout in the Else branch.
                If vS1.ActiveSheetIndex = 0 And objAREAchk.SelectIndex <> 1 Or vS1.ActiveSheetIndex <> 0 Then
                    If GUBUN1.SelectIndex = 4 And vS1.ActiveSheetIndex = 1 Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 21, vS1.ActiveSheet.RowCount - 1, 21).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 22, vS1.ActiveSheet.RowCount - 1, 22).Border = customBorder_Top

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 30, vS1.ActiveSheet.RowCount - 1, 30).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 31, vS1.ActiveSheet.RowCount - 1, 31).Border = customBorder_Top

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 36, vS1.ActiveSheet.RowCount - 1, 36).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 37, vS1.ActiveSheet.RowCount - 1, 37).Border = customBorder_Top

                        PuLG = 37
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 20, vS1.ActiveSheet.RowCount - 1, 20).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 21, vS1.ActiveSheet.RowCount - 1, 21).Border = customBorder_Top

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 29, vS1.ActiveSheet.RowCount - 1, 29).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 30, vS1.ActiveSheet.RowCount - 1, 30).Border = customBorder_Top

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 35, vS1.ActiveSheet.RowCount - 1, 35).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 36, vS1.ActiveSheet.RowCount - 1, 36).Border = customBorder_Top

                        PuLG = 36

                    End If

                Else
                    If GUBUN1.SelectIndex = 4 And vS1.ActiveSheetIndex = 0 Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 13, vS1.ActiveSheet.RowCount - 1, 13).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 14, vS1.ActiveSheet.RowCount - 1, 14).Border = customBorder_Top

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 17, vS1.ActiveSheet.RowCount - 1, 17).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 18, vS1.ActiveSheet.RowCount - 1, 18).Border = customBorder_Top

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 23, vS1.ActiveSheet.RowCount - 1, 23).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 24, vS1.ActiveSheet.RowCount - 1, 24).Border = customBorder_Top
                        PuLG = 25
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 11, vS1.ActiveSheet.RowCount - 1, 11).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 12, vS1.ActiveSheet.RowCount - 1, 12).Border = customBorder_Top

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 15, vS1.ActiveSheet.RowCount - 1, 15).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 16, vS1.ActiveSheet.RowCount - 1, 16).Border = customBorder_Top

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 21, vS1.ActiveSheet.RowCount - 1, 21).Border = customBorder_Left_Top
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 22, vS1.ActiveSheet.RowCount - 1, 22).Border = customBorder_Top
                        PuLG = 23
                    End If
                End If

            Else
                ' Purchase modes draw no group outlines; only the frame column changes, by sheet
                ' and by mode.
                If vS1.ActiveSheetIndex = 0 Then
                    If GUBUN1.SelectIndex = 3 Then
                        PuLG = 27
                    Else
                        PuLG = 25
                    End If
                ElseIf vS1.ActiveSheetIndex = 1 Then
                    If GUBUN1.SelectIndex = 3 Then
                        PuLG = 19
                    Else
                        PuLG = 18
                    End If
                ElseIf vS1.ActiveSheetIndex = 2 Then
                    PuLG = 20
                End If


            End If


            ' This pads the sheet below the data up to the next multiple of 50 rows, adding a full
            ' 50 when the data already ends on a multiple of 50. The first padding row is DSR01,
            ' and it carries the notes label spanning all of the padding. Example: 30 data rows
            ' add 20 rows; 70 data rows add 30.
            vS1.ActiveSheet.AddRows(DSR01, 50 - ((DSR01 - pROW) Mod 50))

            ' After the padding rows are added below the data, these gray edges frame the notes
            ' area. They draw a right edge down column PuLG, a top-right corner on the first
            ' padding row, a bottom line across the last row from column 1 to PuLG, and corners at
            ' columns 2 and PuLG.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 1, PuLG, vS1.ActiveSheet.RowCount - 1, PuLG).Border = CBORDER_TOP
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, PuLG, DSR01, PuLG).Border = CBORDER_LEFT_TOP

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 1, vS1.ActiveSheet.RowCount - 1, PuLG).Border = CBORDER_BOTTOM
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 2, vS1.ActiveSheet.RowCount - 1, 2).Border = CBORDER_LEFT_BOTTOM
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, PuLG, vS1.ActiveSheet.RowCount - 1, PuLG).Border = CBORDER_RIGHT_BOTTOM

            ' DSR01 = 64 means 46 data rows, which leaves only 4 padding rows. In that case the
            ' notes label uses single line breaks to fit the short span; every other height uses
            ' double breaks.
            If DSR01 = 64 Then
                setData(vS1, 1, DSR01, "특" & vbCrLf & "이" & vbCrLf & "사" & vbCrLf & "항")
            Else
                setData(vS1, 1, DSR01, "특" & vbCrLf & vbCrLf & "이" & vbCrLf & vbCrLf & "사" & vbCrLf & vbCrLf & "항")
            End If
            vS1.ActiveSheet.Cells(DSR01, 1, DSR01, 3).Font = New System.Drawing.Font("굴림", 6.0!)
            vS1.ActiveSheet.Cells(DSR01, 1, DSR01, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            vS1.ActiveSheet.Cells(DSR01, 1, DSR01, 1).VerticalAlignment = CellVerticalAlignment.Center
            ' The label cell spans every padding row, the same count passed to AddRows above. For
            ' example, 30 data rows give a 20-row span.
            vS1.ActiveSheet.Cells(DSR01, 1).RowSpan = 50 - ((DSR01 - pROW) Mod 50)
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, 1, DSR01, 1).Border = customBorder_All

            ' Mode 2 with objBUYchk at 1 and objAREAchk at 2 also inserts 50 rows at the fixed row
            ' 68, adds a second notes label spanning them, and redraws the frame using the fixed
            ' rows 77 and 78. These positions do not depend on how many data rows came back.
            If GUBUN1.SelectIndex = 2 And objBUYchk.SelectIndex = 1 And objAREAchk.SelectIndex = 2 Then
                vS1.ActiveSheet.AddRows(68, 50)
                setData(vS1, 1, 68, "특" & vbCrLf & vbCrLf & "이" & vbCrLf & vbCrLf & "사" & vbCrLf & vbCrLf & "항")
                vS1.ActiveSheet.Cells(68, 1, 68, 3).Font = New System.Drawing.Font("굴림", 6.0!)
                vS1.ActiveSheet.Cells(68, 1, 68, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                vS1.ActiveSheet.Cells(68, 1, 68, 1).VerticalAlignment = CellVerticalAlignment.Center
                vS1.ActiveSheet.Cells(68, 1).RowSpan = 50

                vS1.Sheets(vS1.ActiveSheetIndex).Cells(78, PuLG, vS1.ActiveSheet.RowCount - 1, PuLG).Border = CBORDER_TOP
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(77, PuLG, 77, PuLG).Border = CBORDER_LEFT_TOP

                vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 1, vS1.ActiveSheet.RowCount - 1, PuLG).Border = CBORDER_BOTTOM
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 2, vS1.ActiveSheet.RowCount - 1, 2).Border = CBORDER_LEFT_BOTTOM
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, PuLG, vS1.ActiveSheet.RowCount - 1, PuLG).Border = CBORDER_RIGHT_BOTTOM


                vS1.Sheets(vS1.ActiveSheetIndex).Cells(68, 1, 68, 1).Border = customBorder_All
            End If

            ' Text in the notes area from column 2 rightwards uses 5.5 points in the purchase
            ' modes and 4.5 points in the profit-and-loss modes. It is left-aligned and vertically
            ' centred.
            If GUBUN1.SelectIndex = 1 Or GUBUN1.SelectIndex = 3 Then
                vS1.ActiveSheet.Cells(DSR01, 2, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).Font = New System.Drawing.Font("굴림", 5.5!)
            ElseIf GUBUN1.SelectIndex = 2 Or GUBUN1.SelectIndex = 4 Then
                vS1.ActiveSheet.Cells(DSR01, 2, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).Font = New System.Drawing.Font("굴림", 4.5!)
            End If
            vS1.ActiveSheet.Cells(DSR01, 2, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).HorizontalAlignment = CellHorizontalAlignment.Left
            vS1.ActiveSheet.Cells(DSR01, 2, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).VerticalAlignment = CellVerticalAlignment.Center

            ' The asset and balance box appears only in the profit-and-loss modes with objBUYchk
            ' at 1, and only if the procedure returned a second table with rows. Its 13 lines
            ' start at DSR01, the first notes row.
            If (GUBUN1.SelectIndex = 2 Or GUBUN1.SelectIndex = 4) And xGUBUN_CD = 1 Then
                If vS1.ActiveSheetIndex = 0 And objAREAchk.SelectIndex <> 1 Or vS1.ActiveSheetIndex <> 0 Then
                    If DS01.Tables(1).Rows.Count <> 0 Then
                        ' The sheet grows to hold all 13 lines when the padding is shorter. For
                        ' example, 46 data rows leave only 4 padding rows, so 9 more are needed.
                        If vS1.ActiveSheet.RowCount < DSR01 + 13 Then
                            vS1.ActiveSheet.RowCount = DSR01 + 13
                        End If
                        ' Labels and amounts go to fixed cells, so when the second table has
                        ' several rows each one overwrites the previous, and only the last row
                        ' remains visible.
                        For Each DR01 In DS01.Tables(1).Rows
                            ' Labels in order: machinery, equipment, building, land and other
                            ' expansion, then their total, the period balance, the change, the
                            ' base purchase amount, the combined time, ordinary and cash balance,
                            ' and finally each of those three balances on its own line.
                            setData(vS1, PuLG - 3, DSR01, "기계증설비")
                            setData(vS1, PuLG - 3, DSR01 + 1, "설비증설비")
                            setData(vS1, PuLG - 3, DSR01 + 2, "건축증설비")
                            setData(vS1, PuLG - 3, DSR01 + 3, "토지증설비")
                            setData(vS1, PuLG - 3, DSR01 + 4, "기타증설비")
                            setData(vS1, PuLG - 3, DSR01 + 5, "계")
                            setData(vS1, PuLG - 3, DSR01 + 6, "기잔액")
                            setData(vS1, PuLG - 3, DSR01 + 7, "증감액")
                            setData(vS1, PuLG - 3, DSR01 + 8, "기본사입금액")
                            setData(vS1, PuLG - 3, DSR01 + 9, "정기.보통.시재잔액")
                            setData(vS1, PuLG - 3, DSR01 + 10, "정기예금잔액")
                            setData(vS1, PuLG - 3, DSR01 + 11, "보통예금잔액")
                            setData(vS1, PuLG - 3, DSR01 + 12, "시재보관잔액")

                            ' Each amount goes two columns right of its label: positive in blue,
                            ' negative in red, and zero left blank. The #,##0 format rounds to
                            ' whole units.
                            If DR01("MACHINE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, PuLG - 1, DSR01, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01, Format(DR01("MACHINE_EXTENSION"), "#,##0"))
                            ElseIf DR01("MACHINE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, PuLG - 1, DSR01, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01, Format(DR01("MACHINE_EXTENSION"), "#,##0"))
                            End If

                            If DR01("SULBI_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 1, PuLG - 1, DSR01 + 1, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 1, Format(DR01("SULBI_EXTENSION"), "#,##0"))
                            ElseIf DR01("SULBI_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 1, PuLG - 1, DSR01 + 1, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 1, Format(DR01("SULBI_EXTENSION"), "#,##0"))
                            End If

                            If DR01("ARCHITECTURE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 2, PuLG - 1, DSR01 + 2, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 2, Format(DR01("ARCHITECTURE_EXTENSION"), "#,##0"))
                            ElseIf DR01("ARCHITECTURE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 2, PuLG - 1, DSR01 + 2, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 2, Format(DR01("ARCHITECTURE_EXTENSION"), "#,##0"))
                            End If

                            If DR01("LAND_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 3, PuLG - 1, DSR01 + 3, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 3, Format(DR01("LAND_EXTENSION"), "#,##0"))
                            ElseIf DR01("LAND_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 3, PuLG - 1, DSR01 + 3, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 3, Format(DR01("LAND_EXTENSION"), "#,##0"))
                            End If

                            If DR01("ETC_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 4, PuLG - 1, DSR01 + 4, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 4, Format(DR01("ETC_EXTENSION"), "#,##0"))
                            ElseIf DR01("ETC_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 4, PuLG - 1, DSR01 + 4, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 4, Format(DR01("ETC_EXTENSION"), "#,##0"))
                            End If

                            If DR01("TOTAL_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 5, PuLG - 1, DSR01 + 5, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 5, Format(DR01("TOTAL_EXTENSION"), "#,##0"))
                            ElseIf DR01("TOTAL_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 5, PuLG - 1, DSR01 + 5, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 5, Format(DR01("TOTAL_EXTENSION"), "#,##0"))
                            End If

                            If DR01("BALANCE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 6, PuLG - 1, DSR01 + 6, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 6, Format(DR01("BALANCE_AMT"), "#,##0"))
                            ElseIf DR01("BALANCE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 6, PuLG - 1, DSR01 + 6, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 6, Format(DR01("BALANCE_AMT"), "#,##0"))
                            End If

                            If DR01("IN_DECREASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 7, PuLG - 1, DSR01 + 7, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 7, Format(DR01("IN_DECREASE_AMT"), "#,##0"))
                            ElseIf DR01("IN_DECREASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 7, PuLG - 1, DSR01 + 7, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 7, Format(DR01("IN_DECREASE_AMT"), "#,##0"))
                            End If

                            If DR01("PURCHASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 8, PuLG - 1, DSR01 + 8, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 8, Format(DR01("PURCHASE_AMT"), "#,##0"))
                            ElseIf DR01("PURCHASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 8, PuLG - 1, DSR01 + 8, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 8, Format(DR01("PURCHASE_AMT"), "#,##0"))
                            End If

                            If DR01("TOTAL_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 9, PuLG - 1, DSR01 + 9, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 9, Format(DR01("TOTAL_DEPOSIT_AMT"), "#,##0"))
                            ElseIf DR01("TOTAL_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 9, PuLG - 1, DSR01 + 9, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 9, Format(DR01("TOTAL_DEPOSIT_AMT"), "#,##0"))
                            End If

                            If DR01("BALANCE_TIME_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 10, PuLG - 1, DSR01 + 10, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 10, Format(DR01("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"))
                            ElseIf DR01("BALANCE_TIME_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 10, PuLG - 1, DSR01 + 10, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 10, Format(DR01("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"))
                            End If

                            If DR01("BALANCE_ORDINARY_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 11, PuLG - 1, DSR01 + 11, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 11, Format(DR01("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"))
                            ElseIf DR01("BALANCE_ORDINARY_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 11, PuLG - 1, DSR01 + 11, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 11, Format(DR01("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"))
                            End If

                            If DR01("CASH_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 12, PuLG - 1, DSR01 + 12, PuLG - 1).ForeColor = Color.Blue
                                setData(vS1, PuLG - 1, DSR01 + 12, Format(DR01("CASH_AMT"), "#,##0"))
                            ElseIf DR01("CASH_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 12, PuLG - 1, DSR01 + 12, PuLG - 1).ForeColor = Color.Red
                                setData(vS1, PuLG - 1, DSR01 + 12, Format(DR01("CASH_AMT"), "#,##0"))
                            End If
                        Next

                        ' The 13 rows are boxed in gray on every side, and each label spans two
                        ' columns so the amount lands in the column after the span.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, PuLG - 3, DSR01 + 12, PuLG).Border = customBorder_All

                        vS1.ActiveSheet.Cells(DSR01, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 1, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 2, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 3, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 4, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 5, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 6, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 7, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 8, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 9, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 10, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 11, PuLG - 3).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 12, PuLG - 3).ColumnSpan = 2

                        ' Zero top padding and a 5.5 point font keep the 13 lines inside the short
                        ' row height that is set at the end of the function.
                        vS1.ActiveSheet.Cells(DSR01, PuLG - 3, DSR01 + 12, PuLG - 1).CellPadding.Top = 0
                        vS1.ActiveSheet.Cells(DSR01, PuLG - 3, DSR01 + 12, PuLG - 1).Font = New System.Drawing.Font("굴림", 5.5!)
                        vS1.ActiveSheet.Cells(DSR01, PuLG - 3, DSR01 + 12, PuLG - 3).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.ActiveSheet.Cells(DSR01, PuLG - 1, DSR01 + 12, PuLG).HorizontalAlignment = CellHorizontalAlignment.Right
                        vS1.ActiveSheet.Cells(DSR01, PuLG - 3, DSR01 + 12, PuLG - 1).VerticalAlignment = CellVerticalAlignment.Center

                        ' The total row (DSR01 + 5) and the combined-balance row (DSR01 + 9) are
                        ' shaded to set them apart.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 5, PuLG - 3, DSR01 + 5, PuLG).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 9, PuLG - 3, DSR01 + 9, PuLG).BackColor = cRPTETOT7_TMS

                        ' Applies the plain text cell type so these cells show the formatted
                        ' strings as written.
                        vS1.ActiveSheet.Cells(DSR01, PuLG - 3, DSR01 + 12, PuLG - 1).CellType = TextCellType1
                    End If

                Else
                    ' This branch covers sheet 0 with objAREAchk at 1. It places the same box one
                    ' column further left, with labels at PuLG - 4 and amounts at PuLG - 2.
                    If DS01.Tables(1).Rows.Count <> 0 Then
                        If vS1.ActiveSheet.RowCount < DSR01 + 13 Then
                            vS1.ActiveSheet.RowCount = DSR01 + 13
                        End If
                        For Each DR01 In DS01.Tables(1).Rows
                            setData(vS1, PuLG - 4, DSR01, "기계증설비")
                            setData(vS1, PuLG - 4, DSR01 + 1, "설비증설비")
                            setData(vS1, PuLG - 4, DSR01 + 2, "건축증설비")
                            setData(vS1, PuLG - 4, DSR01 + 3, "토지증설비")
                            setData(vS1, PuLG - 4, DSR01 + 4, "기타증설비")
                            setData(vS1, PuLG - 4, DSR01 + 5, "계")
                            setData(vS1, PuLG - 4, DSR01 + 6, "기잔액")
                            setData(vS1, PuLG - 4, DSR01 + 7, "증감액")
                            setData(vS1, PuLG - 4, DSR01 + 8, "기본사입금액")
                            setData(vS1, PuLG - 4, DSR01 + 9, "정기.보통.시재잔액")
                            setData(vS1, PuLG - 4, DSR01 + 10, "정기예금잔액")
                            setData(vS1, PuLG - 4, DSR01 + 11, "보통예금잔액")
                            setData(vS1, PuLG - 4, DSR01 + 12, "시재보관잔액")

                            If DR01("MACHINE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, PuLG - 2, DSR01, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01, Format(DR01("MACHINE_EXTENSION"), "#,##0"))
                            ElseIf DR01("MACHINE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, PuLG - 2, DSR01, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01, Format(DR01("MACHINE_EXTENSION"), "#,##0"))
                            End If

                            If DR01("SULBI_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 1, PuLG - 2, DSR01 + 1, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 1, Format(DR01("SULBI_EXTENSION"), "#,##0"))
                            ElseIf DR01("SULBI_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 1, PuLG - 2, DSR01 + 1, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 1, Format(DR01("SULBI_EXTENSION"), "#,##0"))
                            End If

                            If DR01("ARCHITECTURE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 2, PuLG - 2, DSR01 + 2, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 2, Format(DR01("ARCHITECTURE_EXTENSION"), "#,##0"))
                            ElseIf DR01("ARCHITECTURE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 2, PuLG - 2, DSR01 + 2, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 2, Format(DR01("ARCHITECTURE_EXTENSION"), "#,##0"))
                            End If

                            If DR01("LAND_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 3, PuLG - 2, DSR01 + 3, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 3, Format(DR01("LAND_EXTENSION"), "#,##0"))
                            ElseIf DR01("LAND_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 3, PuLG - 2, DSR01 + 3, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 3, Format(DR01("LAND_EXTENSION"), "#,##0"))
                            End If

                            If DR01("ETC_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 4, PuLG - 2, DSR01 + 4, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 4, Format(DR01("ETC_EXTENSION"), "#,##0"))
                            ElseIf DR01("ETC_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 4, PuLG - 2, DSR01 + 4, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 4, Format(DR01("ETC_EXTENSION"), "#,##0"))
                            End If

                            If DR01("TOTAL_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 5, PuLG - 2, DSR01 + 5, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 5, Format(DR01("TOTAL_EXTENSION"), "#,##0"))
                            ElseIf DR01("TOTAL_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 5, PuLG - 2, DSR01 + 5, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 5, Format(DR01("TOTAL_EXTENSION"), "#,##0"))
                            End If

                            If DR01("BALANCE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 6, PuLG - 2, DSR01 + 6, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 6, Format(DR01("BALANCE_AMT"), "#,##0"))
                            ElseIf DR01("BALANCE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 6, PuLG - 2, DSR01 + 6, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 6, Format(DR01("BALANCE_AMT"), "#,##0"))
                            End If

                            If DR01("IN_DECREASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 7, PuLG - 2, DSR01 + 7, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 7, Format(DR01("IN_DECREASE_AMT"), "#,##0"))
                            ElseIf DR01("IN_DECREASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 7, PuLG - 2, DSR01 + 7, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 7, Format(DR01("IN_DECREASE_AMT"), "#,##0"))
                            End If

                            If DR01("PURCHASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 8, PuLG - 2, DSR01 + 8, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 8, Format(DR01("PURCHASE_AMT"), "#,##0"))
                            ElseIf DR01("PURCHASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 8, PuLG - 2, DSR01 + 8, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 8, Format(DR01("PURCHASE_AMT"), "#,##0"))
                            End If

                            If DR01("TOTAL_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 9, PuLG - 2, DSR01 + 9, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 9, Format(DR01("TOTAL_DEPOSIT_AMT"), "#,##0"))
                            ElseIf DR01("TOTAL_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 9, PuLG - 2, DSR01 + 9, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 9, Format(DR01("TOTAL_DEPOSIT_AMT"), "#,##0"))
                            End If

                            If DR01("BALANCE_TIME_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 10, PuLG - 2, DSR01 + 10, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 10, Format(DR01("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"))
                            ElseIf DR01("BALANCE_TIME_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 10, PuLG - 2, DSR01 + 10, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 10, Format(DR01("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"))
                            End If

                            If DR01("BALANCE_ORDINARY_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 11, PuLG - 2, DSR01 + 11, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 11, Format(DR01("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"))
                            ElseIf DR01("BALANCE_ORDINARY_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 11, PuLG - 2, DSR01 + 11, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 11, Format(DR01("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"))
                            End If

                            If DR01("CASH_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 12, PuLG - 2, DSR01 + 12, PuLG - 2).ForeColor = Color.Blue
                                setData(vS1, PuLG - 2, DSR01 + 12, Format(DR01("CASH_AMT"), "#,##0"))
                            ElseIf DR01("CASH_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 12, PuLG - 2, DSR01 + 12, PuLG - 2).ForeColor = Color.Red
                                setData(vS1, PuLG - 2, DSR01 + 12, Format(DR01("CASH_AMT"), "#,##0"))
                            End If
                        Next

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01, PuLG - 4, DSR01 + 12, PuLG - 1).Border = customBorder_All

                        vS1.ActiveSheet.Cells(DSR01, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 1, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 2, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 3, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 4, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 5, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 6, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 7, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 8, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 9, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 10, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 11, PuLG - 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(DSR01 + 12, PuLG - 4).ColumnSpan = 2

                        vS1.ActiveSheet.Cells(DSR01, PuLG - 4, DSR01 + 12, PuLG - 2).CellPadding.Top = 0
                        vS1.ActiveSheet.Cells(DSR01, PuLG - 4, DSR01 + 12, PuLG - 2).Font = New System.Drawing.Font("굴림", 5.5!)
                        vS1.ActiveSheet.Cells(DSR01, PuLG - 4, DSR01 + 12, PuLG - 4).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.ActiveSheet.Cells(DSR01, PuLG - 2, DSR01 + 12, PuLG - 1).HorizontalAlignment = CellHorizontalAlignment.Right
                        vS1.ActiveSheet.Cells(DSR01, PuLG - 4, DSR01 + 12, PuLG - 2).VerticalAlignment = CellVerticalAlignment.Center

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 5, PuLG - 4, DSR01 + 5, PuLG - 1).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(DSR01 + 9, PuLG - 4, DSR01 + 9, PuLG - 1).BackColor = cRPTETOT7_TMS

                        vS1.ActiveSheet.Cells(DSR01, PuLG - 4, DSR01 + 12, PuLG - 2).CellType = TextCellType1
                    End If

                End If
            End If

            ' Sets every row from pROW down to the common height, including padding and the asset
            ' box. DSR01 is reused as the counter here, so after this loop it no longer marks the
            ' end of the data.
            For DSR01 = pROW To vS1.ActiveSheet.RowCount - 1
                vS1.ActiveSheet.SetRowHeight(DSR01, RHEIGHT)
            Next

            ' The title and left header are written after the data, so they reflect the sheet and
            ' selectors that this search used.
            Call HEADER_SETTING()

            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            Call SPR_END(vS1)
            DATA_SEARCH01 = True
        Catch ex As Exception
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            MsgLogBox(ex)
            DATA_SEARCH01 = False
        End Try
    End Function
    ''' <summary>
    ''' Writes the report title into row 10, picks the signature image and then fills the left
    ''' header. The title joins a fixed prefix, the translated site name (ACT2), the month, the
    ''' scope (ACT3) and the report kind (ACT1). For example, a picker value of yyyy-07 puts "07월"
    ''' in the middle.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        Dim ACT1 As String = ""
        Dim ACT2 As String = ""
        Dim ACT3 As String = ""
        Dim UNAME1 As String = ""

        Dim ROW As Integer = 10
        Dim COL As Integer
        ' Order modes place the title further right on the first sheets: column 8 on sheet 0 and
        ' column 7 on sheet 1. Every other case uses column 6.
        If GUBUN1.SelectIndex = "3" Or GUBUN1.SelectIndex = "4" Then
            If vS1.ActiveSheetIndex = 0 Then
                COL = 8
            ElseIf vS1.ActiveSheetIndex = 1 Then
                COL = 7
            Else
                COL = 6
            End If
        Else
            COL = 6
        End If

        ' The report kind is the purchase history for modes 1 and 3 and the profit-and-loss report
        ' otherwise.
        If GUBUN1.SelectIndex = 1 Or GUBUN1.SelectIndex = 3 Then
            ACT1 = "매입내역"
        Else
            ACT1 = "손익보고서"
        End If

        ' The site name comes from whichever area selector is visible. The checks run in order, so
        ' a later visible selector overrides an earlier one, and objAREAchk3 always gives the same
        ' site.
        If objAREAchk.Visible = True Then
            If objAREAchk.SelectIndex = 1 Then
                ACT2 = "사업장별"
            ElseIf objAREAchk.SelectIndex = 2 Then
                ACT2 = "무역사업장"
            ElseIf objAREAchk.SelectIndex = 3 Then
                ACT2 = "임가공사업장"
            End If
        End If

        If objAREAchk2.Visible = True Then
            If objAREAchk2.SelectIndex = 1 Then
                ACT2 = "성동 ㈜ 정우비나"
            ElseIf objAREAchk2.SelectIndex = 2 Then
                ACT2 = "과테 ㈜ 정우비나"
            ElseIf objAREAchk2.SelectIndex = 3 Then
                ACT2 = "연짝 ㈜ 정우비나"
            End If
        End If

        If objAREAchk3.Visible = True Then
            ACT2 = "연짝 ㈜ 정우비나"
        End If

        ' The scope comes from objBUYchk: 1 appends management to the sales/production wording, 2
        ' leaves management out, and 3 is management only. The sales/production part follows the
        ' visible area selector.
        If objBUYchk.Visible = True Then
            If objBUYchk.SelectIndex = 1 Then
                If objAREAchk2.Visible = True Then
                    ACT3 = "영업.관리"
                ElseIf objAREAchk3.Visible = True Then
                    ACT3 = "생산.관리"
                ElseIf objAREAchk.Visible = True Then
                    If objAREAchk.SelectIndex = 1 Then
                        ACT3 = "영업생산.관리"
                    ElseIf objAREAchk.SelectIndex = 2 Then
                        ACT3 = "영업.관리"
                    ElseIf objAREAchk.SelectIndex = 3 Then
                        ACT3 = "생산.관리"
                    End If
                End If
            ElseIf objBUYchk.SelectIndex = 2 Then
                If objAREAchk2.Visible = True Then
                    ACT3 = "영업"
                ElseIf objAREAchk3.Visible = True Then
                    ACT3 = "생산"
                ElseIf objAREAchk.Visible = True Then
                    If objAREAchk.SelectIndex = 1 Then
                        ACT3 = "영업생산"
                    ElseIf objAREAchk.SelectIndex = 2 Then
                        ACT3 = "영업"
                    ElseIf objAREAchk.SelectIndex = 3 Then
                        ACT3 = "생산"
                    End If
                End If
            ElseIf objBUYchk.SelectIndex = 3 Then
                ACT3 = "관리"
            End If
        End If

        ' Order modes replace both values with ones chosen by sheet: sheet 0 is the combined
        ' export and processing view, sheet 1 uses cJSEL3, and sheet 2 a fixed site name.
        If GUBUN1.SelectIndex = 3 Or GUBUN1.SelectIndex = 4 Then
            If objBUYchk.SelectIndex = 1 Then
                If vS1.ActiveSheetIndex = 0 Then
                    ACT2 = "수출용1.수출용2.임가공"
                    ACT3 = "영업생산.관리"
                ElseIf vS1.ActiveSheetIndex = 1 Then
                    ACT2 = cJSEL3
                    ACT3 = "영업.관리"
                ElseIf vS1.ActiveSheetIndex = 2 Then
                    ACT2 = "롱탄 ㈜ 정우섬유"
                    ACT3 = "생산.관리"
                End If
            ElseIf objBUYchk.SelectIndex = 2 Then
                If vS1.ActiveSheetIndex = 0 Then
                    ACT2 = "수출용1.수출용2.임가공"
                    ACT3 = "영업생산"
                ElseIf vS1.ActiveSheetIndex = 1 Then
                    ACT2 = cJSEL3
                    ACT3 = "영업"
                ElseIf vS1.ActiveSheetIndex = 2 Then
                    ACT2 = "롱탄 ㈜ 정우섬유"
                    ACT3 = "생산"
                End If
            ElseIf objBUYchk.SelectIndex = 3 Then
                If vS1.ActiveSheetIndex = 0 Then
                    ACT2 = "수출용1.수출용2.임가공"
                    ACT3 = "관리"
                ElseIf vS1.ActiveSheetIndex = 1 Then
                    ACT2 = cJSEL3
                    ACT3 = "관리"
                ElseIf vS1.ActiveSheetIndex = 2 Then
                    ACT2 = "롱탄 ㈜ 정우섬유"
                    ACT3 = "관리"
                End If
            End If
        End If

        ' The month text is characters 6 and 7 of the picker value followed by the month suffix.
        UNAME1 = Mid(objYEAR.cboText.Text, 6, 2) & "월"

        Dim OPTION_ACT As String = "샘플.본작업 "
        ' WORDCONV_LAN is applied only to a non-empty site name; the other parts are joined
        ' untranslated, with single spaces between them.
        setData(vS1, COL, ROW, OPTION_ACT & IIf(ACT2 <> "", WORDCONV_LAN(ACT2), "") & " " & UNAME1 & " " & ACT3 & " " & ACT1, "", False)
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL)
            .HorizontalAlignment = 2
            .VerticalAlignment = CellVerticalAlignment.Bottom
            ' The font size comes from REPORT_HEADER_FONT_SIZE, based on the length of the title
            ' just written. The text is bold and underlined.
            .Font = New System.Drawing.Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, COL, ROW))), FontStyle.Underline Or FontStyle.Bold)
            ' ShrinkToFit is set on the shared TextCellType object, which is then assigned to the
            ' title cell. Any other cell using that same object shrinks as well.
            DirectCast(TextCellType, FarPoint.Win.Spread.CellType.EditBaseCellType).ShrinkToFit = True
        End With
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, COL, ROW, COL).CellType = TextCellType

        ' The image is chosen by which site marker ACT2 contains, with SIGN_JW.PNG as the
        ' fallback. Each file must exist in the start-up folder, since Image.FromFile throws when
        ' it does not.
        If InStr(ACT2, "성동") > 0 Then
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN_KR.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If
        ElseIf InStr(ACT2, "롱탄") > 0 Then
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If
        ElseIf InStr(ACT2, "과테") > 0 Then
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN_GT.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If
        Else
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN_JW.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If
        End If
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63

        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New System.Drawing.Point(851, 26)

        ' The left header is written at the end of every title update, so it is present whether or
        ' not the search found data.
        Call LEFT_HEADER_SET(ACT2)

    End Sub
    ''' <summary>
    ''' Writes four lines in column 1, rows 11 to 14: site with program tag, query period, creation
    ''' time and author. The period runs from the first to the last day of the picked month. Adding
    ''' one month to the first day and subtracting one day gives the month's end, so February of a
    ''' leap year ends on the 29th.
    ''' </summary>
    Private Sub LEFT_HEADER_SET(Optional ByVal SJNAME As String = "")
        Dim FRDT As String = objYEAR.cboText.Text
        Dim E_CALDATE As String = ""
        Dim S_CALDATE As String = ""

        S_CALDATE = FRDT & "-01"
        E_CALDATE = Format(DateAdd("d", -1, DateAdd("m", 1, S_CALDATE)), "yyyy-MM-dd")

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = CellHorizontalAlignment.Left

        ' Restores the value taken at load into the shared global, so the site line below shows
        ' this form's tag.
        cPRGTAG = PRGTAG

        ' The site line uses the global cLeftHeader1, with the program tag in parentheses; the
        ' period and creation lines are built the same way below.
        setData(vS1, 1, 11, WORDCONV_LAN("사업장") & " : " & WORDCONV_LAN(cLeftHeader1) & " (" & cPRGTAG & ")", "", False)
        setData(vS1, 1, 12, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(S_CALDATE) & " ~ " & DATE2STRINGDATE2(E_CALDATE), "", False)
        setData(vS1, 1, 13, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word), "", False)
        ' The CALVENEX account is shown as cADMIN instead of the user's name.
        setData(vS1, 1, 14, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "", False)

        ' Rows 0 to 14 of column 1 get no top padding and a 4-point font. Alignment value 1 is
        ' Left in the spreadsheet's horizontal alignment enumeration, just as 2 means Center in
        ' the title above.
        vS1.ActiveSheet.Cells(0, 1, 14, 1).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 1, 14, 1).Font = New System.Drawing.Font("굴림", 4!)
        vS1.ActiveSheet.Cells(0, 1, 14, 1).HorizontalAlignment = 1
    End Sub
    ''' <summary>
    ''' Returns True for every sheet index. False is returned only when an exception is caught and
    ''' logged.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try
            Select Case vS1.ActiveSheetIndex
                Case 0 '소비
                Case 1 '공사
                Case 2 '기자재
            End Select
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    '*****************************************************************************
    '마우스 우클릭시
    '*****************************************************************************
    Dim clickCount As Integer = 0
    ''' <summary>
    ''' Each click on the condition-panel menu entry flips the visibility of the dedicated panel:
    ''' odd counts show it and even counts hide it. clickCount keeps its value for the form's
    ''' lifetime.
    ''' </summary>
    Public Overrides Sub cmsMenu_Click(sender As Object, e As EventArgs)
        Dim strMenu As String = CMS_CHK(sender)

        If strMenu = "CALVENEX 검색조건" Then
            clickCount += 1

            If clickCount Mod 2 = 1 Then
                CALVENEX_Dedicate.Visible = True
            Else
                CALVENEX_Dedicate.Visible = False
            End If
        End If

    End Sub
    '*****************************************************************************
    Public Overrides Sub tlbMain_Click(btn As ToolStripSplitButton)
        ' Only the print button acts. It applies the stored print settings and prints the active
        ' sheet. Since Preview is set, the library shows a preview first.
        Dim ROW As Integer = vS1.ActiveSheet.ActiveRow.Index
        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then
        ElseIf btn.Equals(tsbMain3) Then
        ElseIf btn.Equals(tsbMain5) Then
            ' When no settings are stored for the report name, form_print_setting_VS1 changes
            ' nothing and the sheet prints with whatever PrintInfo it already had.
            Call form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If

    End Sub
    'SJ_REPORT파일여는 함
    Private Sub OpenSpreadFile(filename As String)
        Dim strFile As String = filename

        ' Loads the XML template into the spreadsheet control. On failure only the message is
        ' shown, and the control keeps its previous content.
        Try
            vS1.Open(strFile)
        Catch ex As Exception
            MsgBoxEx(ex.Message).ToString()
        End Try

    End Sub
    ''' <summary>
    ''' Builds print settings for the active sheet from fixed options plus the values stored for
    ''' xREPORT_NAME, then assigns them to the sheet.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try
            ' The report name is placed inside a SQL string literal with its single quotes
            ' doubled. When SEARCH_REPORT returns False the method leaves immediately and the
            ' sheet's print settings stay as they were.
            If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ") = False Then
                Exit Sub
            End If

            Dim smartPrint As New FarPoint.Win.Spread.SmartPrintRulesCollection()
            ' Smart printing may scale from 1.0 down to 0.1 in steps of 0.01, best-fit columns and
            ' switch to landscape. Together with SmartPrintPagesWide = 1, this fits each page one
            ' page wide.
            smartPrint.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F))
            smartPrint.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            smartPrint.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))

            pi.SmartPrintRules = smartPrint

            With pi
                .ZoomFactor = 1.0F
                .FirstPageNumber = 1
                .PrintType = CType(1, FarPoint.Win.Spread.PrintType)
                .PageOrder = FarPoint.Win.Spread.PrintPageOrder.OverThenDown
                .BestFitCols = False
                .BestFitRows = False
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
                .ShowTitle = CType(0, FarPoint.Win.Spread.PrintTitle)
                .ShowSubtitle = CType(0, FarPoint.Win.Spread.PrintTitle)
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = True
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows from 0 up to the stored REPEATROWEND repeat at the top of every printed
                ' page, so the header block is printed again on each page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10

                .PrintToPdf = False
                .PdfWriteMode = CType(0, FarPoint.Win.Spread.PdfWriteMode)
                .PdfWriteTo = CType(0, FarPoint.Win.Spread.PdfWriteTo)

                ' Margins, repeat end, orientation and centering come from the record that
                ' SEARCH_REPORT loaded into T_REPORT.D_REPORT.
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                .Orientation = T_REPORT.D_REPORT.ORIENTATION
                .Centering = T_REPORT.D_REPORT.CENTERING

                ' Footer codes: /r right-aligns, /fz sets a 6-point font, and /p and /pc are the
                ' page number and the page count.
                .Footer = "/r /fz" & Chr(34) & "6" & Chr(34) & " Page /p of /pc"
                ' This later assignment is the value that takes effect, so the print dialog is
                ' offered with the preview.
                .ShowPrintDialog = True
            End With
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            MsgLogBox(ex)

        End Try
    End Sub
    '*****************************************************************************
    '레포트가 선택된다.
    '*****************************************************************************
    Private Sub XML_SET(Optional ByVal NonXML As String = "")
        Dim xFileName As String = ""
        ' With no argument, reloads the template for xREPORT_NAME from REPORT_XML and clears its
        ' data area; if the folder is missing, it returns before changing anything. With any
        ' argument the reload is skipped. Either way, the signature image is reset to SIGN.PNG and
        ' the column-0 header font to 4 points.
        If NonXML = "" Then
            If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then
                xFileName = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
                If xFileName = "" Then
                    MsgBox("레포트가 없습니다.  확인 바랍니다.")
                    Exit Sub
                End If
                xFileName = xFileName & ".xml"
                Call OpenSpreadFile(xFileName)


                ' As in FORM_INIT, the template row keeps its formatting and every row below is
                ' wiped.
                vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

            Else
                Exit Sub
            End If
        End If

        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
        End If

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New System.Drawing.Font("굴림", 4!)
    End Sub

    ''' <summary>
    ''' Maps the mode to template, procedure and report flag. Mode 1 gives AREA_BUY, MANAGEMENT and
    ''' "1". Mode 2 gives AREA, AREA_T or AREA_P for objAREAchk 1, 2 or 3, all with VER2 and "1".
    ''' Mode 3 gives ORDER_BUY, MANAGEMENT and "2", and mode 4 gives ORDER, VER2 and "2". Any other
    ''' mode leaves all three values unchanged.
    ''' </summary>
    Private Sub REPORT_NAME_SET()
        If GUBUN1.SelectIndex = 1 Then
            xREPORT_NAME = "F_RPT_PROFIT_LOSS_AREA_BUY"
            XPROCEDURE = "[USP_RPT_PROFIT_LOSS_MANAGEMENT]"
            REPORT_GUBN = "1"
        ElseIf GUBUN1.SelectIndex = 2 Then
            If objAREAchk.Visible = True Then
                If objAREAchk.SelectIndex = 1 Then
                    xREPORT_NAME = "F_RPT_PROFIT_LOSS_AREA"
                    XPROCEDURE = "[USP_RPT_PROFIT_LOSS_MANAGEMENT2_VER2]"
                ElseIf objAREAchk.SelectIndex = 2 Then
                    xREPORT_NAME = "F_RPT_PROFIT_LOSS_AREA_T"
                    XPROCEDURE = "[USP_RPT_PROFIT_LOSS_MANAGEMENT2_VER2]"
                ElseIf objAREAchk.SelectIndex = 3 Then
                    xREPORT_NAME = "F_RPT_PROFIT_LOSS_AREA_P"
                    XPROCEDURE = "[USP_RPT_PROFIT_LOSS_MANAGEMENT2_VER2]"
                End If
            Else
                ' In mode 2 with objAREAchk hidden (sheets 1 and 2), the AREA_P template is used
                ' and objAREAchk is set to 3 to match. DATA_SEARCH01 reads that index without
                ' checking visibility.
                xREPORT_NAME = "F_RPT_PROFIT_LOSS_AREA_P"
                XPROCEDURE = "[USP_RPT_PROFIT_LOSS_MANAGEMENT2_VER2]"
                objAREAchk.SelectIndex = 3
            End If

            REPORT_GUBN = "1"
        ElseIf GUBUN1.SelectIndex = 3 Then
            xREPORT_NAME = "F_RPT_PROFIT_LOSS_ORDER_BUY"
            XPROCEDURE = "[USP_RPT_PROFIT_LOSS_MANAGEMENT]"
            REPORT_GUBN = "2"
        ElseIf GUBUN1.SelectIndex = 4 Then
            xREPORT_NAME = "F_RPT_PROFIT_LOSS_ORDER"
            XPROCEDURE = "[USP_RPT_PROFIT_LOSS_MANAGEMENT2_VER2]"
            REPORT_GUBN = "2"
        End If

    End Sub

End Class
