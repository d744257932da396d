Imports FarPoint.Win.Spread

''' <summary>
''' Entry form for one month's non-operating profit and loss (sheet 2 of P_PROFIT_LOSS).
''' </summary>
Public Class I_PROFIT_LOSS_NON_BUSINESS : Inherits B_ISUD0

    ''' <summary>
    ''' The job chosen by the caller. Load and btnBR_Click branch on it, and only on insert does the
    ''' month combo stay enabled and reload the grid on each new selection.
    ''' </summary>
    Private wJOB As _JOB

    ''' <summary>
    ''' Only JDate is filled, from the constructor, and DATA_INIT reads it once to pick the month
    ''' shown; saving takes the month from the combo instead.
    ''' </summary>
    Private L_PROFIT_LOSS_NON_BUSINESS As T_PROFIT_LOSS_NON_BUSINESS.T_PROFIT_LOSS_NON_BUSINESS_AREA
    ''' <summary>
    ''' DATA_MOVE rebuilds this as a one-element array, and element 0 is the record passed to
    ''' search, insert, update and delete.
    ''' </summary>
    Private A_PROFIT_LOSS_NON_BUSINESS() As T_PROFIT_LOSS_NON_BUSINESS.T_PROFIT_LOSS_NON_BUSINESS_AREA

    ''' <summary>
    ''' The order must match the grid column indexes 0 to 8.
    ''' </summary>
    Private Enum ColVs1
        SALES_OUTPUT_AMT
        SALES_ACCOUNT_AMT
        SALES_DEFERRAL_AMT
        SALES_PAYMENT_AMT
        SALES_NOMAL_MI_AMT
        SALES_MONTH_MI_AMT
        SALES_LONG_TERM_MI_AMT
        SALES_WORST_MI_AMT
        ''' <summary>
        ''' The loop in DATA_SEARCH01 uses this last member as its upper bound, so a new column
        ''' added after it must also move that bound.
        ''' </summary>
        BUY_INDIRECT_MATERIALS_AMT
    End Enum

    ''' <summary>
    ''' JDATE is the month as "yyyyMM" (empty on insert, where the month is chosen here). The
    ''' fourth argument is always "" and is not used.
    ''' </summary>
    Public Sub New(ByVal w As _JOB, ByRef Value As C_Pipe, ByVal JDATE As String, ByVal PSEL As String)
        MyBase.New()
        InitializeComponent()
        wJOB = w
        L_PROFIT_LOSS_NON_BUSINESS.JDate = JDATE
        Pipe = Value
        ' The form registers itself on the pipe, and btnBR_Click reports its outcome through
        ' Pipe.RetValue on the same object.
        Pipe.Response = Me
    End Sub

    Private Sub I_PROFIT_LOSS_NON_BUSINESS_Load(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) _
                                                Handles MyBase.Load
        ' FORM_INIT runs first because it hides btnBL1, which the update case below shows again.
        ' DATA_INIT must run before DATA_SEARCH01, because MONTH_KEY reads the combo text it sets.
        FORM_INIT()
        DATA_INIT()
        Select Case wJOB
            Case _JOB.insert
                DATA_SEARCH01()
            Case _JOB.search
                ' With btnBR1 hidden, search only displays the month, and btnBR_Click has no
                ' search case either.
                objYEAR.Enabled = False
                btnBR1.Visible = False
                DATA_SEARCH01()
            Case _JOB.update
                objYEAR.Enabled = False
                btnBL1.Visible = True
                DATA_SEARCH01()
            Case _JOB.delete
                objYEAR.Enabled = False
                DATA_SEARCH01()
        End Select
    End Sub

    Private Sub ME_ACTIVE(sender As Object, e As EventArgs) _
        Handles Me.Activated
        ' This is a shared value, so it is set again each time this window is activated, whichever
        ' window set it last.
        M_L_VAR.COMPET_TYPE = "G_PROFIT_LOSS"
    End Sub

    Private Sub FORM_INIT()
        ' ISUD_SET titles the form, labels btnBR1 and shows btnBL1 for update and delete, so the
        ' next line hides btnBL1 again for every job.
        Call M_L_CTRL.ISUD_SET(Me, wJOB, My.rs.Name.rsi_PROFIT_LOSS_NON_BUSINESS & "[I_PROFIT_LOSS_NON_BUSINESS]")
        btnBL1.Visible = False
    End Sub

    ''' <summary>
    ''' Lists the months from January 2013 to December of the server's year and shows the month
    ''' passed in, or the server's current month when none was passed.
    ''' </summary>
    Private Sub DATA_INIT()
        Dim zyear As Integer
        Dim zmon As Integer
        ' The upper bound is the first four characters of the server date. A server year of 2024
        ' lists 12 × 12 = 144 months, including the months of that year still to come.
        For zyear = 2013 To CInt(Mid(SQLServer_Date(), 1, 4))
            For zmon = 1 To 12
                objYEAR.cboText.Items.Add(zyear & "-" & Format(zmon, "00"))
            Next
        Next
        If L_PROFIT_LOSS_NON_BUSINESS.JDate <> "" Then
            ' JDATE "202403" becomes "2024-03", the form the combo items use.
            objYEAR.cboText.Text = Mid(L_PROFIT_LOSS_NON_BUSINESS.JDate, 1, 4) & "-" & Mid(L_PROFIT_LOSS_NON_BUSINESS.JDate, 5, 2)
        Else
            objYEAR.cboText.Text = Mid(SQLServer_Date(), 1, 4) & "-" & Mid(SQLServer_Date(), 5, 2)
        End If
    End Sub

    ''' <summary>
    ''' Returns "1" or "3" to the caller for insert and update and closes when that step succeeds.
    ''' </summary>
    Private Sub btnBR_Click(sender As System.Object, e As System.EventArgs) Handles btnBR1.Click
        ' For delete the value returned is "4". Search has no case, so pressing the button then
        ' does nothing.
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

    ''' <summary>
    ''' A month chosen on insert shows what is stored for it.
    ''' </summary>
    Private Sub objYEAR_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objYEAR.cboTextSelectedIndexChanged
        ' Other jobs disable the combo, so only insert can change the month after load.
        If wJOB = _JOB.insert Then DATA_SEARCH01()
    End Sub

    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim c As Integer
            ' All nine cells of row 0 are cleared first, so a month with no record shows blanks
            ' rather than the figures of the month shown before.
            For c = 0 To ColVs1.BUY_INDIRECT_MATERIALS_AMT
                setData(vS1, c, 0, "", "", False)
            Next
            ' A month with no stored record is not an error: the grid stays empty and True is
            ' returned. On a hit, the values are read from
            ' T_PROFIT_LOSS_NON_BUSINESS.D_PROFIT_LOSS_NON_BUSINESS.
            If T_PROFIT_LOSS_NON_BUSINESS.SEARCH_PROFIT_LOSS_NON_BUSINESS(MONTH_KEY()) = False Then
                Return True
            End If
            With T_PROFIT_LOSS_NON_BUSINESS.D_PROFIT_LOSS_NON_BUSINESS
                setData(vS1, ColVs1.SALES_OUTPUT_AMT, 0, .SALES_OUTPUT_AMT, "", False)
                setData(vS1, ColVs1.SALES_ACCOUNT_AMT, 0, .SALES_ACCOUNT_AMT, "", False)
                setData(vS1, ColVs1.SALES_DEFERRAL_AMT, 0, .SALES_DEFERRAL_AMT, "", False)
                setData(vS1, ColVs1.SALES_PAYMENT_AMT, 0, .SALES_PAYMENT_AMT, "", False)
                setData(vS1, ColVs1.SALES_NOMAL_MI_AMT, 0, .SALES_NOMAL_MI_AMT, "", False)
                setData(vS1, ColVs1.SALES_MONTH_MI_AMT, 0, .SALES_MONTH_MI_AMT, "", False)
                setData(vS1, ColVs1.SALES_LONG_TERM_MI_AMT, 0, .SALES_LONG_TERM_MI_AMT, "", False)
                setData(vS1, ColVs1.SALES_WORST_MI_AMT, 0, .SALES_WORST_MI_AMT, "", False)
                setData(vS1, ColVs1.BUY_INDIRECT_MATERIALS_AMT, 0, .BUY_INDIRECT_MATERIALS_AMT, "", False)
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
            Dim YEAR As String = Mid(objYEAR.cboText.Text, 1, 4)
            ' The next month is built so that its first day minus one gives this month's last day.
            ' For "yyyy-12", MONTH becomes 13 and rolls to 01 of the next year, so WORK_DAY is 31
            ' December. For February, the day before 1 March gives the 28th or 29th.
            Dim MONTH As String = Format(CInt(Mid(objYEAR.cboText.Text, 6, 2)) + 1, "00")
            Dim TERM As Date
            Dim WORK_DAY As Date

            If MONTH = "13" Then
                MONTH = "01"
                YEAR = CStr(CInt(YEAR) + 1)
            End If

            WORK_DAY = DateAdd(DateInterval.Day, -1, CDate(YEAR + "-" + MONTH + "-01"))
            ' With a period of 10 days, a month is open until its last day is 10 or more days
            ' before today. After that, only users passing CHK_COMPET_DATE may still save.
            TERM = DateAdd(DateInterval.Day, -CInt(M_G_DB.modifiable_period()), Today)

            If DATE2STR(WORK_DAY) <= DATE2STR(TERM) Then
                If T_COMPETENCE.CHK_COMPET_DATE("G_PROFIT_LOSS", M_L_VAR.Pub.SAN) = False Then
                    MsgBox("입력 가능 기한이 지났습니다.")
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            ' An exception here, for example on a combo text that does not parse, refuses the save
            ' without any message.
            Return False
        End Try
    End Function

    Protected Overrides Function DATA_MOVE() As Boolean
        Try
            ' A fresh array each call means no values from an earlier attempt survive; the month
            ' key comes from the combo, not from the constructor argument.
            ReDim A_PROFIT_LOSS_NON_BUSINESS(0)
            With A_PROFIT_LOSS_NON_BUSINESS(0)
                .JDate = MONTH_KEY()
                ' AMT turns blank cells into 0, so every amount is stored as a number.
                .SALES_OUTPUT_AMT = AMT(ColVs1.SALES_OUTPUT_AMT)
                .SALES_ACCOUNT_AMT = AMT(ColVs1.SALES_ACCOUNT_AMT)
                .SALES_DEFERRAL_AMT = AMT(ColVs1.SALES_DEFERRAL_AMT)
                .SALES_PAYMENT_AMT = AMT(ColVs1.SALES_PAYMENT_AMT)
                .SALES_NOMAL_MI_AMT = AMT(ColVs1.SALES_NOMAL_MI_AMT)
                .SALES_MONTH_MI_AMT = AMT(ColVs1.SALES_MONTH_MI_AMT)
                .SALES_LONG_TERM_MI_AMT = AMT(ColVs1.SALES_LONG_TERM_MI_AMT)
                .SALES_WORST_MI_AMT = AMT(ColVs1.SALES_WORST_MI_AMT)
                .BUY_INDIRECT_MATERIALS_AMT = AMT(ColVs1.BUY_INDIRECT_MATERIALS_AMT)
            End With
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A month that is already stored is refused on insert; it is changed through update.
    ''' </summary>
    Protected Overrides Function DATA_INSERT() As Boolean
        Try
            ' The period check comes first, so a closed month is refused before the grid is read
            ' or the database is searched.
            If DATA_CHECK() = False Then Return False
            If DATA_MOVE() = False Then Return False
            If T_PROFIT_LOSS_NON_BUSINESS.SEARCH_PROFIT_LOSS_NON_BUSINESS(A_PROFIT_LOSS_NON_BUSINESS(0).JDate) = True Then
                MsgBoxEx("해당 년월로 등록된 데이터가 있습니다. 변경으로 수정해주세요.")
                Return False
            End If
            ' A negative result from INSERT counts as failure; zero or more counts as success.
            If T_PROFIT_LOSS_NON_BUSINESS.INSERT_PROFIT_LOSS_NON_BUSINESS(A_PROFIT_LOSS_NON_BUSINESS(0)) < 0 Then Return False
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
            ' When the month has no record, update inserts one instead of failing, so saving works
            ' either way.
            If T_PROFIT_LOSS_NON_BUSINESS.SEARCH_PROFIT_LOSS_NON_BUSINESS(A_PROFIT_LOSS_NON_BUSINESS(0).JDate) = True Then
                If T_PROFIT_LOSS_NON_BUSINESS.UPDATE_PROFIT_LOSS_NON_BUSINESS(A_PROFIT_LOSS_NON_BUSINESS(0)) < 0 Then Return False
            Else
                If T_PROFIT_LOSS_NON_BUSINESS.INSERT_PROFIT_LOSS_NON_BUSINESS(A_PROFIT_LOSS_NON_BUSINESS(0)) < 0 Then Return False
            End If
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Protected Overrides Function DATA_DELETE() As Boolean
        Try
            ' Delete also passes the period check, so a closed month cannot be deleted without the
            ' exception. DATA_MOVE supplies the JDate key, and the amounts travel along unused
            ' here.
            If DATA_CHECK() = False Then Return False
            If DATA_MOVE() = False Then Return False
            If T_PROFIT_LOSS_NON_BUSINESS.DELETE_PROFIT_LOSS_NON_BUSINESS(A_PROFIT_LOSS_NON_BUSINESS(0)) < 0 Then Return False
            ' Passing errMain with no focus control makes MsgBoxEx clear all of errMain's errors
            ' before showing the message.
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
        ' CDate reads "2024-03" as the first day of that month, and the first six characters of
        ' DATE2STR give "202403".
        Return Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6)
    End Function

    ''' <summary>
    ''' The amount in the given column of the single grid row; a blank or non-numeric cell counts
    ''' as zero.
    ''' </summary>
    Private Function AMT(ByVal COL As Integer) As Double
        ' IsNumeric guards CDbl, so "" or "abc" yields 0 instead of raising a cast exception.
        If IsNumeric(getData(vS1, COL, 0)) Then Return CDbl(getData(vS1, COL, 0))
        Return 0
    End Function

End Class
