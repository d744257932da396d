' Supports a report form: it resolves a buyer name or a goods name to its code, fills cascading
' division, department and team combo boxes, and prints the spread's active sheet. Each combo
' loader runs a stored procedure into the shared DS01 dataset and adds a '---' row that stands for
' all entries. The department loader reads the division combo's selected value, and the team
' loader reads both, so they must run in that order. Printing first loads a report-definition row
' by xREPORT_NAME and copies its margins, repeat rows and orientation into the reused PrintInfo
' pi.
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class P_RPT_NEW_STOCK2_MODIFY
    Inherits B_PFP1

    ''' <summary>
    ''' One PrintInfo object is kept for the form and fully reconfigured on each print, then
    ''' assigned to the active sheet.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    Dim xREPORT_NAME As String = ""

    Dim pCOL As Object = 0, pROW As Object = 12, KNIT_LAST_I As Object = 0            '콤보선택시 선택자료의 COL, ROW, 편직최종줄
    Dim NUMCOL As Integer = 0
    Dim rHEIGHT As Object = 12, xGNAME As String = "", xGNAME2 As String = "", xBUYER_NAME As String = "" '해당 콤보의 Height
    Dim xR_SEL As String = "SB", FLAG01 As String = "ELSE", xSEL As String = ""
    Dim xRGCD_CODE As String = "", GJCODE As String = ""
    Dim COL() As Integer = {}
    Dim btncount As Integer = 0
    Dim mCOL_TEXT() As String = {}
    Dim tCallProcedure As String = ""

    Dim title As String = ""
    Dim objBUSEO_FLAG As Boolean = False
    Dim H_FLAG(15) As Integer
    Dim BEF_SHEET_INDEX As Integer = 0
    Dim STNO As String = "", PONO As String = "", HTITLE As String = "", NUMBER As Integer = 1
    ''' <summary>
    ''' Each of the four is a Double array of 31 elements, indices 0 to 30.
    ''' </summary>
    Dim D_TOT(30), Y_TOT(30), M_TOT(30), N_TOT(30) As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SEARCH_BUYER_KNITTING(ByVal BUYER_NAME As String)
        Try
            Dim STRSQL As String

            STRSQL = " SELECT DISTINCT ISNULL(BUY_NAME,'')	AS BUYER_NAME, ISNULL(BUY_CODE,'')	AS BUYER_CODE "
            STRSQL += " FROM MELNEVAN_VIET.DBO.MK_BUYER  "
            STRSQL = STRSQL & " WHERE BUY_NAME = @BUY_NAME "
            Dim CMD As New SqlClient.SqlCommand(STRSQL, M_L_VAR.cn)
            ' If() turns a Nothing name into an empty string, so the parameter always carries a
            ' value instead of being left unsupplied.
            CMD.Parameters.AddWithValue("@BUY_NAME", If(BUYER_NAME, ""))
            Using DR As SqlClient.SqlDataReader = CMD.ExecuteReader()
            ' When no buyer matches, objBUYER.Code keeps whatever value it already had.
            If DR.HasRows = False Then
                Exit Sub
            End If
            ' Only the first row is read, so if one name maps to several codes, the first row
            ' returned decides.
            DR.Read()
            objBUYER.Code = DR.Item("BUYER_CODE")
            End Using
        Catch ex As Exception
            MsgLogBox(ex)

        End Try
    End Sub


    Private Function SEARCH_GCODE_ELSE(ByVal GNAME As String) As String
        Try
            Dim STRSQL As String

            STRSQL = " SELECT KNAME, CODE "
            STRSQL += " FROM MELNEVAN_VIET.DBO.TSL15 "
            STRSQL = STRSQL & " WHERE KNAME = @KNAME "
            Dim CMD As New SqlClient.SqlCommand(STRSQL, M_L_VAR.cn)
            ' As with the buyer lookup, a Nothing name is sent as an empty string.
            CMD.Parameters.AddWithValue("@KNAME", If(GNAME, ""))
            Using DR As SqlClient.SqlDataReader = CMD.ExecuteReader()
            If DR.HasRows = False Then
                ' Leaving here returns Nothing, the same result as a logged exception, so callers
                ' must handle Nothing as well as a code.
                Exit Function
            End If
            DR.Read()
            Dim xGCODE As String = DR.Item("CODE")

            Return xGCODE
            End Using
        Catch ex As Exception
            MsgLogBox(ex)

        End Try
    End Function


    '■ KEY COUNT(해당콤보에서 해당년월도의 건수가 있을때 년월도의 콤보에 보여준다)
    Private Sub KEY_COUNT_DEPT()
        Dim Dr1 As DataRow

        Try

            ' The result replaces DS01; the combo keeps a reference to this table even after later
            ' loaders reassign DS01.
            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, "", "", "", "", "") ' 스토드 프로시저를 DataSet로 실행 

            If DS01.Tables(0).Rows.Count > 0 Then
                '콤보박스에 전체항목을 만들기위해 DB에 항목을 추가한다
                Dr1 = DS01.Tables(0).NewRow
                ' The extra row is added only when the procedure returned rows, so an empty result
                ' leaves the combo bound to its previous source.
                Dr1("DEPT_NAME") = "사업부 전체"
                Dr1("DEPT_CODE") = "---"
                DS01.Tables(0).Rows.Add(Dr1)
                ' Binding a DataTable shows its DefaultView, so index 0 below is the first row in
                ' DEPT_CODE order; '-' sorts before digits and letters, so '---' comes first when
                ' real codes start with them.
                DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"
                objDEPT.cboText.DataSource = DS01.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME"   '콤보박스에 보여지는 값
                objDEPT.cboText.ValueMember = "DEPT_CODE"      '크리스탈에 파라메타로 들어가는 값
                objDEPT.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    '■ KEY COUNT(해당콤보에서 해당년월도의 건수가 있을때 년월도의 콤보에 보여준다)
    Private Sub KEY_COUNT_PART()
        Dim Dr1 As DataRow

        Try

            ' The division combo's value is passed through, so the division combo must already be
            ' filled; choosing the '---' row sends '---' as the division.
            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "") ' 스토드 프로시저를 DataSet로 실행 

            If DS01.Tables(0).Rows.Count > 0 Then
                '콤보박스에 전체항목을 만들기위해 DB에 항목을 추가한다
                Dr1 = DS01.Tables(0).NewRow
                Dr1("PART_NAME") = "부서 전체"
                Dr1("PART_CODE") = "---"
                DS01.Tables(0).Rows.Add(Dr1)
                DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"
                objPART.cboText.DataSource = DS01.Tables(0)
                objPART.cboText.DisplayMember = "PART_NAME"   '콤보박스에 보여지는 값
                objPART.cboText.ValueMember = "PART_CODE"      '크리스탈에 파라메타로 들어가는 값
                objPART.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    '■ KEY COUNT(해당콤보에서 해당년월도의 건수가 있을때 년월도의 콤보에 보여준다)
    Private Sub KEY_COUNT_TEAM()
        Dim Dr1 As DataRow

        Try

            ' Depends on both the division and department combos, so it must run after
            ' KEY_COUNT_DEPT and KEY_COUNT_PART.
            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "") ' 스토드 프로시저를 DataSet로 실행 

            If DS01.Tables(0).Rows.Count > 0 Then
                '콤보박스에 전체항목을 만들기위해 DB에 항목을 추가한다
                Dr1 = DS01.Tables(0).NewRow
                Dr1("TEAM_NAME") = "팀 전체"
                Dr1("TEAM_CODE") = "---"
                DS01.Tables(0).Rows.Add(Dr1)
                DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"
                objTEAM.cboText.DataSource = DS01.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME"   '콤보박스에 보여지는 값
                objTEAM.cboText.ValueMember = "TEAM_CODE"      '크리스탈에 파라메타로 들어가는 값
                objTEAM.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub


    '====================================================================================================
    '   TOOL BAR CLICK!!!!(인쇄)
    '====================================================================================================
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim R As Integer = vS1.ActiveSheet.ActiveRow.Index
        ' Of the toolbar buttons checked here, only tsbMain5 does anything: it configures printing
        ' and then prints.
        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then

        ElseIf btn.Equals(tsbMain3) Then

        ElseIf btn.Equals(tsbMain5) Then

            form_print_setting_VS1()
            ' The print runs even if the settings step returned early, in which case the sheet
            ' keeps whatever PrintInfo it already had.
            vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If

    End Sub

    '====================================================================================================
    '   TOOL BAR Menu!!!!(because Toolbar code including)
    '====================================================================================================
    Public Overrides Sub cmsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim file As String = filename

        Try
            Me.vS1.Open(file)
        Catch err As Exception
            ' An unreadable or missing file shows its error message and leaves the spread
            ' unchanged.
            MsgBoxEx(err.Message, 0, Nothing, Nothing, Nothing, "", "", "").ToString()

            Return
        End Try

    End Sub

    Private Sub form_print_setting_VS1()
        Try
            ' Single quotes in the report name are doubled so the name stays one SQL string
            ' literal; with no matching report row, no print settings are changed.
            If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" + Replace(xREPORT_NAME, "'", "''") + "' ") = False Then
                Exit Sub
            End If

            Dim pcr As New FarPoint.Win.Spread.SmartPrintRulesCollection
            ' Scales from 100% down to 10% in 1% steps.
            pcr.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0!, 0.1!, 0.01!))
            pcr.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            pcr.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
            pi.SmartPrintRules = pcr


            With pi
                .ZoomFactor = 1.0!
                .FirstPageNumber = 1
                .PrintType = FarPoint.Win.Spread.PrintType.All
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
                .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Inherit
                .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Inherit
                .ShowColumnFooter = FarPoint.Win.Spread.PrintHeader.Hide
                .ShowColumnFooterEachPage = True
                .ShowTitle = FarPoint.Win.Spread.PrintTitle.Hide
                .ShowSubtitle = FarPoint.Win.Spread.PrintTitle.Hide
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 100
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.NewFile
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.File
                ' These four values come from the report row just loaded by SEARCH_REPORT, so they
                ' change per report without code changes.
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                ' The stored orientation is converted to an integer before it is assigned to the
                ' Orientation enum.
                .Orientation = CInt(T_REPORT.D_REPORT.ORIENTATION)
                .Centering = FarPoint.Win.Spread.Centering.None
                .Margin.Left = 18
                ' In the spread's header and footer codes, /r right-aligns, /fz"7" sets font size
                ' 7, and /p inserts the page number.
                .Footer = "/r /fz" & Chr(34) & "7" & Chr(34) & " Page No : /p"
                ' This later assignment overrides the False set above, so the print dialog is
                ' shown along with the preview.
                .ShowPrintDialog = True

            End With
            ' Only the active sheet receives these settings; other sheets keep their own
            ' PrintInfo.
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            MsgLogBox(ex)

        End Try
    End Sub

End Class
