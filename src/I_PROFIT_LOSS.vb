' Loads, edits and stores one profit and loss record, keyed by GUBUN, a month key and a work type,
' through a single grid row. Load runs FORM_INIT and then DATA_INIT, which fills the month and
' work-type combos. For search, update and delete it then runs DATA_SEARCH01, which reads its key
' from those combos, so DATA_INIT must come first. btnBR1 runs the data step of the current mode.
' DATA_INSERT, DATA_UPDATE and DATA_DELETE each call DATA_CHECK and then DATA_MOVE, which builds
' A_PROFIT_LOSS(0) from MONTH_KEY, the work-type combo and AMT for each column. The caller learns
' the outcome through Pipe.RetValue.
Imports FarPoint.Win.Spread

''' <summary>
''' Entry form for one month's profit and loss record of a work type (sheet 0 of P_PROFIT_LOSS):
''' sales, purchases, stock change, indirect and support costs. The sales-detail amounts of the
''' same record belong to I_SALES and are kept as they are.
''' </summary>
Public Class I_PROFIT_LOSS : Inherits B_ISUD0

    ''' <summary>
    ''' Fixed at "1", the same first key I_SALES and P_PROFIT_LOSS use for the record.
    ''' </summary>
    Private GUBUN As String = "1"

    ''' <summary>
    ''' Chooses what Load enables and loads, and which data step btnBR1 runs.
    ''' </summary>
    Private wJOB As _JOB

    ''' <summary>
    ''' Only carries the constructor's JDate and PSEL into DATA_INIT for preselecting the combos;
    ''' the key used to search and save is always read back from the combos.
    ''' </summary>
    Private L_PROFIT_LOSS As T_PROFIT_LOSS.T_PROFIT_LOSS_AREA
    ''' <summary>
    ''' Holds exactly one element, rebuilt by every DATA_MOVE call; the insert, update and delete
    ''' calls all pass element 0.
    ''' </summary>
    Private A_PROFIT_LOSS() As T_PROFIT_LOSS.T_PROFIT_LOSS_AREA

    ''' <summary>
    ''' The order must match the grid column indexes 0 to 19.
    ''' </summary>
    Private Enum ColVs1
        SALES_AMT
        SALES_UNPAID_AMT
        SALES_IWOL_AMT
        BUY_AMT
        BUY_SALARY_AMT
        BUY_RENTAL_AMT
        BUY_MAINTENANCE_AMT
        BUY_MATERIALS_AMT
        BUY_ETC_AMT
        STOCK_INDECREASE_AMT
        INDIRECT_SALARY_AMT
        INDIRECT_RENTAL_AMT
        INDIRECT_MAINTENANCE_AMT
        INDIRECT_MATERIALS_AMT
        INDIRECT_ETC_AMT
        SUPPORT_SALARY_AMT
        SUPPORT_RENTAL_AMT
        SUPPORT_MAINTENANCE_AMT
        SUPPORT_MATERIALS_AMT
        SUPPORT_ETC_AMT
    End Enum

    ''' <summary>
    ''' JDate is the month as "yyyyMM" and PSEL the work type ("1" main work, "2" sample); both are
    ''' empty on insert, where they are chosen here.
    ''' </summary>
    Public Sub New(ByVal w As _JOB, ByRef Value As C_Pipe, ByVal JDate As String, ByVal PSEL As String)
        MyBase.New()
        InitializeComponent()
        wJOB = w
        ' Empty strings here make DATA_INIT fall back to the server's current month and leave the
        ' work type to the combo's binding.
        L_PROFIT_LOSS.JDate = JDate
        L_PROFIT_LOSS.PSEL = PSEL
        ' The caller keeps this pipe and reads RetValue from it after the form closes.
        Pipe = Value
        Pipe.Response = Me
    End Sub

    Private Sub I_PROFIT_LOSS_Load(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles MyBase.Load
        FORM_INIT()
        DATA_INIT()
        ' Insert shows only DATA_INIT's defaults. Every other mode fills the grid from the stored
        ' record, and a missing record leaves it blank without a message.
        Select Case wJOB
            Case _JOB.insert
            Case _JOB.search
                pnlMain1.Enabled = False
                btnBR1.Visible = False
                DATA_SEARCH01()
            Case _JOB.update
                pnlMain1.Enabled = False
                btnBL1.Visible = True
                DATA_SEARCH01()
            Case _JOB.delete
                pnlMain1.Enabled = False
                DATA_SEARCH01()
        End Select
    End Sub

    Private Sub ME_ACTIVE(sender As Object, e As EventArgs) _
        Handles Me.Activated
        ' M_L_VAR is shared by all forms, so the competence type is set again on every activation
        ' rather than once at load.
        M_L_VAR.COMPET_TYPE = "G_PROFIT_LOSS"
    End Sub

    Private Sub FORM_INIT()
        Call M_L_CTRL.ISUD_SET(Me, wJOB, My.rs.Name.rsi_PROFIT_LOSS & "[I_PROFIT_LOSS]")
        btnBL1.Visible = False
    End Sub

    ''' <summary>
    ''' Lists the months from January 2013 to December of the server's year and the two work
    ''' types, and shows the month and work type passed in (the server's current month when none).
    ''' </summary>
    Private Sub DATA_INIT()
        Dim zyear As Integer
        Dim zmon As Integer
        ' With a server year of 2024 this adds 2013-01 through 2024-12, which is 144 items in
        ' "yyyy-MM" form. DATA_CHECK and MONTH_KEY parse this text by character position.
        For zyear = 2013 To CInt(Mid(SQLServer_Date(), 1, 4))
            For zmon = 1 To 12
                objYEAR.cboText.Items.Add(zyear & "-" & Format(zmon, "00"))
            Next
        Next
        If L_PROFIT_LOSS.JDate <> "" Then
            ' JDate "202403" becomes "2024-03", matching the list's item format.
            objYEAR.cboText.Text = Mid(L_PROFIT_LOSS.JDate, 1, 4) & "-" & Mid(L_PROFIT_LOSS.JDate, 5, 2)
        Else
            ' Characters 1-4 and 5-6 of the server date give the year and month of the default
            ' entry.
            objYEAR.cboText.Text = Mid(SQLServer_Date(), 1, 4) & "-" & Mid(SQLServer_Date(), 5, 2)
        End If

        ' Builds a two-row list in SQL: column 0 (kcode "1"/"2") is the stored value and column 1
        ' is the displayed name.
        M_L_VAR.SQL = "SELECT '1' AS kcode, '본작업' AS kname UNION "
        M_L_VAR.SQL += "SELECT '2' AS kcode, '샘플' AS kname  "
        M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, cn)
        OBJPSEL.DataSource = M_L_VAR.DS01.Tables(0)
        OBJPSEL.DisplayMember = M_L_VAR.DS01.Tables(0).Columns(1).ToString
        OBJPSEL.ValueMember = M_L_VAR.DS01.Tables(0).Columns(0).ToString
        If L_PROFIT_LOSS.PSEL <> "" Then OBJPSEL.SelectedValue = L_PROFIT_LOSS.PSEL
    End Sub

    ''' <summary>
    ''' Returns "1", "3" or "4" for insert, update and delete. Search hides btnBR1, so it has no
    ''' case here.
    ''' </summary>
    Private Sub btnBR_Click(sender As System.Object, e As System.EventArgs) Handles btnBR1.Click
        Select Case wJOB
            Case _JOB.insert
                If DATA_INSERT() = True Then
                    Pipe.RetValue = "1"
                    Me.Close()
                End If
            Case _JOB.update
                If DATA_UPDATE() = True Then
                    Pipe.RetValue = "3"
                    Me.Close()
                End If
            Case _JOB.delete
                If DATA_DELETE() = True Then
                    Pipe.RetValue = "4"
                    Me.Close()
                End If
        End Select
    End Sub

    Private Function DATA_SEARCH01() As Boolean
        Try
            ' With no work type selected, CStr(Nothing) passes "" and the search finds nothing.
            If T_PROFIT_LOSS.SEARCH_PROFIT_LOSS(GUBUN, MONTH_KEY(), CStr(OBJPSEL.SelectedValue)) = False Then
                Return False
            End If
            ' All twenty grid columns are written into row 0; the sales-detail fields of the
            ' record are not shown.
            With T_PROFIT_LOSS.D_PROFIT_LOSS
                setData(vS1, ColVs1.SALES_AMT, 0, .SALES_AMT, "", False)
                setData(vS1, ColVs1.SALES_UNPAID_AMT, 0, .SALES_UNPAID_AMT, "", False)
                setData(vS1, ColVs1.SALES_IWOL_AMT, 0, .SALES_IWOL_AMT, "", False)
                setData(vS1, ColVs1.BUY_AMT, 0, .BUY_AMT, "", False)
                setData(vS1, ColVs1.BUY_SALARY_AMT, 0, .BUY_SALARY_AMT, "", False)
                setData(vS1, ColVs1.BUY_RENTAL_AMT, 0, .BUY_RENTAL_AMT, "", False)
                setData(vS1, ColVs1.BUY_MAINTENANCE_AMT, 0, .BUY_MAINTENANCE_AMT, "", False)
                setData(vS1, ColVs1.BUY_MATERIALS_AMT, 0, .BUY_MATERIALS_AMT, "", False)
                setData(vS1, ColVs1.BUY_ETC_AMT, 0, .BUY_ETC_AMT, "", False)
                setData(vS1, ColVs1.STOCK_INDECREASE_AMT, 0, .STOCK_INDECREASE_AMT, "", False)
                setData(vS1, ColVs1.INDIRECT_SALARY_AMT, 0, .INDIRECT_SALARY_AMT, "", False)
                setData(vS1, ColVs1.INDIRECT_RENTAL_AMT, 0, .INDIRECT_RENTAL_AMT, "", False)
                setData(vS1, ColVs1.INDIRECT_MAINTENANCE_AMT, 0, .INDIRECT_MAINTENANCE_AMT, "", False)
                setData(vS1, ColVs1.INDIRECT_MATERIALS_AMT, 0, .INDIRECT_MATERIALS_AMT, "", False)
                setData(vS1, ColVs1.INDIRECT_ETC_AMT, 0, .INDIRECT_ETC_AMT, "", False)
                setData(vS1, ColVs1.SUPPORT_SALARY_AMT, 0, .SUPPORT_SALARY_AMT, "", False)
                setData(vS1, ColVs1.SUPPORT_RENTAL_AMT, 0, .SUPPORT_RENTAL_AMT, "", False)
                setData(vS1, ColVs1.SUPPORT_MAINTENANCE_AMT, 0, .SUPPORT_MAINTENANCE_AMT, "", False)
                setData(vS1, ColVs1.SUPPORT_MATERIALS_AMT, 0, .SUPPORT_MATERIALS_AMT, "", False)
                setData(vS1, ColVs1.SUPPORT_ETC_AMT, 0, .SUPPORT_ETC_AMT, "", False)
            End With
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 등록가능 기간이 지나는지 확인합니다. A month whose last day falls on or before today minus
    ''' the modifiable period needs the G_PROFIT_LOSS exception.
    ''' </summary>
    Protected Overrides Function DATA_CHECK() As Boolean
        Try
            ' Without a selected work type the save is refused silently.
            If OBJPSEL.SelectedValue Is Nothing Then Return False

            Dim YEAR As String = Mid(objYEAR.cboText.Text, 1, 4)
            ' The month after the chosen one is taken, so that its first day minus one gives the
            ' chosen month's last day. For "2024-12" this gives "13", which is rolled to "01" of
            ' 2025, so WORK_DAY becomes 2024-12-31.
            Dim MONTH As String = Format(CInt(Mid(objYEAR.cboText.Text, 6, 2)) + 1, "00")
            Dim TERM As Date
            Dim WORK_DAY As Date

            If MONTH = "13" Then
                MONTH = "01"
                YEAR = CStr(CInt(YEAR) + 1)
            End If

            WORK_DAY = DateAdd(DateInterval.Day, -1, CDate(YEAR + "-" + MONTH + "-01"))
            ' With a modifiable period of 10 and today 2025-01-12, TERM is 2025-01-02. Since
            ' "20241231" <= "20250102", the December entry needs the competence exception.
            TERM = DateAdd(DateInterval.Day, -CInt(M_G_DB.modifiable_period()), Today)

            ' The dates are compared as strings, which keeps date order only because DATE2STR
            ' writes the year first, as MONTH_KEY's six-character cut also relies on.
            If DATE2STR(WORK_DAY) <= DATE2STR(TERM) Then
                If T_COMPETENCE.CHK_COMPET_DATE("G_PROFIT_LOSS", M_L_VAR.Pub.SAN) = False Then
                    MsgBox("입력 가능 기한이 지났습니다.")
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the record from the combos and the grid row. When the record is already stored its
    ''' sales-detail amounts are copied from it, so the save writes them back unchanged.
    ''' </summary>
    Protected Overrides Function DATA_MOVE() As Boolean
        Try
            ' A fresh element each call, so no amount from an earlier attempt survives into this
            ' one.
            ReDim A_PROFIT_LOSS(0)
            With A_PROFIT_LOSS(0)
                .GUBUN = GUBUN
                .JDate = MONTH_KEY()
                .PSEL = CStr(OBJPSEL.SelectedValue)
                .SALES_AMT = AMT(ColVs1.SALES_AMT)
                .SALES_UNPAID_AMT = AMT(ColVs1.SALES_UNPAID_AMT)
                .SALES_IWOL_AMT = AMT(ColVs1.SALES_IWOL_AMT)
                .BUY_AMT = AMT(ColVs1.BUY_AMT)
                .BUY_SALARY_AMT = AMT(ColVs1.BUY_SALARY_AMT)
                .BUY_RENTAL_AMT = AMT(ColVs1.BUY_RENTAL_AMT)
                .BUY_MAINTENANCE_AMT = AMT(ColVs1.BUY_MAINTENANCE_AMT)
                .BUY_MATERIALS_AMT = AMT(ColVs1.BUY_MATERIALS_AMT)
                .BUY_ETC_AMT = AMT(ColVs1.BUY_ETC_AMT)
                .STOCK_INDECREASE_AMT = AMT(ColVs1.STOCK_INDECREASE_AMT)
                .INDIRECT_SALARY_AMT = AMT(ColVs1.INDIRECT_SALARY_AMT)
                .INDIRECT_RENTAL_AMT = AMT(ColVs1.INDIRECT_RENTAL_AMT)
                .INDIRECT_MAINTENANCE_AMT = AMT(ColVs1.INDIRECT_MAINTENANCE_AMT)
                .INDIRECT_MATERIALS_AMT = AMT(ColVs1.INDIRECT_MATERIALS_AMT)
                .INDIRECT_ETC_AMT = AMT(ColVs1.INDIRECT_ETC_AMT)
                .SUPPORT_SALARY_AMT = AMT(ColVs1.SUPPORT_SALARY_AMT)
                .SUPPORT_RENTAL_AMT = AMT(ColVs1.SUPPORT_RENTAL_AMT)
                .SUPPORT_MAINTENANCE_AMT = AMT(ColVs1.SUPPORT_MAINTENANCE_AMT)
                .SUPPORT_MATERIALS_AMT = AMT(ColVs1.SUPPORT_MATERIALS_AMT)
                .SUPPORT_ETC_AMT = AMT(ColVs1.SUPPORT_ETC_AMT)
                ' When no record exists yet, as on insert, the ten sales-detail fields keep the
                ' structure's default values.
                If T_PROFIT_LOSS.SEARCH_PROFIT_LOSS(.GUBUN, .JDate, .PSEL) = True Then
                    .SALES_ORDER_AMT = T_PROFIT_LOSS.D_PROFIT_LOSS.SALES_ORDER_AMT
                    .SALES_NEED_AMT = T_PROFIT_LOSS.D_PROFIT_LOSS.SALES_NEED_AMT
                    .SALES_INPUT_AMT = T_PROFIT_LOSS.D_PROFIT_LOSS.SALES_INPUT_AMT
                    .SALES_PROD_AMT = T_PROFIT_LOSS.D_PROFIT_LOSS.SALES_PROD_AMT
                    .SALES_OUTPUT_AMT = T_PROFIT_LOSS.D_PROFIT_LOSS.SALES_OUTPUT_AMT
                    .SALES_ACCOUNT_AMT = T_PROFIT_LOSS.D_PROFIT_LOSS.SALES_ACCOUNT_AMT
                    .SALES_NOMAL_MI_AMT = T_PROFIT_LOSS.D_PROFIT_LOSS.SALES_NOMAL_MI_AMT
                    .SALES_MONTH_MI_AMT = T_PROFIT_LOSS.D_PROFIT_LOSS.SALES_MONTH_MI_AMT
                    .SALES_LONG_TERM_MI_AMT = T_PROFIT_LOSS.D_PROFIT_LOSS.SALES_LONG_TERM_MI_AMT
                    .SALES_WORST_MI_AMT = T_PROFIT_LOSS.D_PROFIT_LOSS.SALES_WORST_MI_AMT
                End If
            End With
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Protected Overrides Function DATA_INSERT() As Boolean
        Try
            If DATA_CHECK() = False Then Return False
            If DATA_MOVE() = False Then Return False
            ' DATA_MOVE has already searched this key; a record found here blocks the insert and
            ' asks the user to delete it first.
            If T_PROFIT_LOSS.SEARCH_PROFIT_LOSS(GUBUN, A_PROFIT_LOSS(0).JDate, A_PROFIT_LOSS(0).PSEL) = True Then
                MsgBoxEx("해당 년월,작업구분으로 등록된 데이터가 있습니다 삭제후 등록해주세요.")
                Return False
            End If
            If T_PROFIT_LOSS.INSERT_PROFIT_LOSS(A_PROFIT_LOSS(0)) < 0 Then Return False
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Protected Overrides Function DATA_UPDATE() As Boolean
        Try
            If DATA_CHECK() = False Then Return False
            If DATA_MOVE() = False Then Return False
            ' Update acts as an upsert: an existing key is updated, and an absent one is inserted.
            If T_PROFIT_LOSS.SEARCH_PROFIT_LOSS(GUBUN, A_PROFIT_LOSS(0).JDate, A_PROFIT_LOSS(0).PSEL) = True Then
                If T_PROFIT_LOSS.UPDATE_PROFIT_LOSS(A_PROFIT_LOSS(0)) < 0 Then Return False
            Else
                If T_PROFIT_LOSS.INSERT_PROFIT_LOSS(A_PROFIT_LOSS(0)) < 0 Then Return False
            End If
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes the month's record of the work type, its sales-detail amounts included.
    ''' </summary>
    Protected Overrides Function DATA_DELETE() As Boolean
        Try
            ' Deleting also passes the period check, so a month past the modifiable period can
            ' only be deleted with the G_PROFIT_LOSS exception.
            If DATA_CHECK() = False Then Return False
            If DATA_MOVE() = False Then Return False
            If T_PROFIT_LOSS.DELETE_PROFIT_LOSS(A_PROFIT_LOSS(0)) < 0 Then Return False
            MsgBoxEx("데이타가 삭제되었습니다.", , "DATA_DELETE", Nothing, errMain, "", "", "")
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The month key "yyyyMM" of the month shown in objYEAR ("yyyy-MM").
    ''' </summary>
    Private Function MONTH_KEY() As String
        ' "2024-03" is read by CDate as 2024-03-01, written by DATE2STR starting "202403", and cut
        ' to those six characters.
        Return Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6)
    End Function

    ''' <summary>
    ''' The amount in the given column of the single grid row; a blank or non-numeric cell counts
    ''' as zero.
    ''' </summary>
    Private Function AMT(ByVal COL As Integer) As Double
        ' Every DATA_MOVE field goes through here, so a cleared cell saves as 0 rather than
        ' leaving the stored amount.
        If IsNumeric(getData(vS1, COL, 0)) Then Return CDbl(getData(vS1, COL, 0))
        Return 0
    End Function

End Class
