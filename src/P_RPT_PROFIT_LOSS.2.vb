' Profit-and-loss report screen: on load, FORM_INIT sets the stored procedure and report name and
' loads the sheet template from REPORT_XML, then DATA_INIT fills the month and selection lists.
' Searching clears the sheet, validates through DATA_CHECK, then calls one of two search routines
' depending on the chosen month. XPROCEDURE and xREPORT_NAME are shared state, set again on every
' month change before XML_SET runs.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class P_RPT_PROFIT_LOSS
    Inherits B_PFP1

    Private Sub P_RPT_PROFIT_LOSS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text + " [" + Me.Name + "]"

        ' PRGTAG must be assigned before FORM_INIT and DATA_INIT run.
        PRGTAG = cPRGTAG
        Call FORM_INIT()
        Call DATA_INIT()
    End Sub

    Private Sub FORM_INIT()

        Call TLS_SET(tlsMain, True, True, True, True, True, False, False, False, False, True)
        Call grpCondHide(vS1)
        grpCond.Visible = False

        XPROCEDURE = "[USP_RPT_PROFIT_LOSS_VER6]"
        xREPORT_NAME = "F_RPT_PROFIT_LOSS"
        Dim FNAME As String = ""

        ' The template file is loaded only when the REPORT_XML folder exists under the startup
        ' path; otherwise the sheet keeps its designer layout.
        If IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") Then
            FNAME = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

            If FNAME = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            Else
                FNAME = FNAME & ".xml"
                OpenSpreadFile(FNAME)
            End If
            ' The first call clears only the data in row pROW. The second clears data and
            ' formatting from pROW+1 down.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

            vS1.TabStripInsertTab = False
            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                ' Image.FromFile throws if SIGN.PNG is missing, but only when the template
                ' contains a shape named rectangle1.
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Original
            End If
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4.5)

            OBJPSEL_CHK.Item(0) = True
            OBJPSEL_CHK.Item(1) = True
        End If

    End Sub

    Private Sub DATA_INIT()
        Call JDATE_SET()

        Dim I As Integer
        Dim j As Integer
        ' Each year from 2013 to the server's year gets all twelve months. If SQLServer_Date
        ' starts with "2024", this adds 12 years × 12 = 144 entries, from "2013-01" to "2024-12".
        For I = 2013 To CInt(Mid(SQLServer_Date, 1, 4))
            For j = 1 To 12
                objYEAR.cboText.Items.Add(I & "-" & Format(j, "00"))
            Next
        Next
        ' This expects SQLServer_Date to begin with yyyymm; for example, "202405..." selects
        ' "2024-05".
        objYEAR.cboText.Text = Mid(SQLServer_Date, 1, 4) & "-" & Mid(SQLServer_Date, 5, 2)

        objJSEL.Items.Clear()
        ' A one-row query supplies a single entry whose code is empty. Its display column name is
        ' passed through WORDCONV_LAN.
        SQL = "SELECT '' AS kcode, '전체' AS kname "
        DS01 = SqlDS(SQL, cn)
        objJSEL.DataSource = DS01.Tables(0)
        objJSEL.DisplayMember = WORDCONV_LAN(DS01.Tables(0).Columns(1).ToString)
        objJSEL.ValueMember = DS01.Tables(0).Columns(0).ToString

    End Sub
    Private Sub OBJYEAR_CHANGE(sender As System.Object, e As System.EventArgs) Handles objYEAR.cboTextSelectedIndexChanged
        XPROCEDURE = "[USP_RPT_PROFIT_LOSS_VER6]"
        xREPORT_NAME = "F_RPT_PROFIT_LOSS"
        Call XML_SET("")

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As System.EventArgs) Handles btnSearch.Click

        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        '2023.08.01 추가 
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

        ' Trimming the row count to pROW+1 keeps only the template rows before the search refills
        ' the sheet.
        vS1.ActiveSheet.RowCount = pROW + 1
        If DATA_CHECK() = False Then
            Exit Sub
        Else
            '2023년도 이전그리고 2023년도 이후
            If Mid(objYEAR.cboText.Text, 1, 4) & Mid(objYEAR.cboText.Text, 6, 2) < "202301" Then
                ' The comparison is between strings, so "2022-12" becomes "202212", which sorts
                ' below "202301" and takes DATA_SEARCH02. "2023-01" takes DATA_SEARCH01.
                Call DATA_SEARCH02()
            Else
                Call DATA_SEARCH01()
            End If
            ' After a search, the fifth toolbar flag is False, as on LostFocus; GotFocus sets it
            ' True.
            Call TLS_SET(tlsMain, Nothing, Nothing, Nothing, Nothing, False, False, False, False, False, True)
        End If
    End Sub


    Private Sub OBJbtn_btnTitleClick(sender As Object, e As EventArgs) Handles objPOTCD.btnTitleClick
        If sender.Equals(objPOTCD.btnTitle) Then

            ' Clicking the title button and pressing a key in the text box both run the same
            ' lookup with "01".
            Call OBJ_CALDANOR4471(objPOTCD, "01")
        End If

    End Sub
    Private Sub OBJbtn_txtTextKeyDown(sender As Object, e As EventArgs) Handles objPOTCD.txtTextKeyDown
        If sender.Equals(objPOTCD.txtText) Then
            Call OBJ_CALDANOR4471(objPOTCD, "01")
        End If

    End Sub

    Private Sub vS1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        ' Key handling is delegated to the shared vS_KeyDown routine.
        Call vS_KeyDown(vS1, sender, e)
    End Sub
    Private Sub vS1_CellClick(sender As Object, e As CellClickEventArgs)
        Dim i As Integer = e.Row
        Dim j As Integer = e.Column
        If sender.Equals(vS1) Then
            With vS1.ActiveSheet
                Dim intBtn As Integer = e.Button
            End With
        End If
    End Sub
    Private Sub vS1_GotFocus(sender As Object, e As EventArgs)
        Dim ROWS As Integer = vS1.ActiveSheet.ActiveRow.Index

        Call TLS_SET(tlsMain, Nothing, Nothing, False, Nothing, True, False, False, False, False, True)
    End Sub

    Private Sub vS1_LostFocus(sender As Object, e As EventArgs)
        Call TLS_SET(tlsMain, Nothing, Nothing, Nothing, Nothing, False, False, False, False, False, True)
    End Sub

End Class
