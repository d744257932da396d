Imports FarPoint.Win.Spread

''' <summary>
''' Entry form for one month's bank balance: the extension amounts with their total, the account
''' balance, its change, purchases, deposits and cash.
''' </summary>
Public Class I_BANK_ACCOUNT_BALANCE : Inherits B_ISUD0

    Private wJOB As _JOB

    Private L_BANK_ACCOUNT_BALANCE As T_BANK_ACCOUNT_BALANCE.T_BANK_ACCOUNT_BALANCE_AREA
    Private A_BANK_ACCOUNT_BALANCE() As T_BANK_ACCOUNT_BALANCE.T_BANK_ACCOUNT_BALANCE_AREA

    ''' <summary>
    ''' The order must match the grid column indexes 0 to 11.
    ''' </summary>
    Private Enum ColVs1
        MACHINE_EXTENSION
        SULBI_EXTENSION
        ARCHITECTURE_EXTENSION
        LAND_EXTENSION
        ETC_EXTENSION
        TOTAL_EXTENSION
        BALANCE_AMT
        IN_DECREASE_AMT
        PURCHASE_AMT
        BALANCE_TIME_DEPOSIT_AMT
        BALANCE_ORDINARY_DEPOSIT_AMT
        CASH_AMT
    End Enum

    Public Sub New(ByVal w As _JOB, ByRef Value As C_Pipe, ByVal JDATE As String)
        MyBase.New()
        InitializeComponent()
        wJOB = w
        ' The month comes from the caller as "yyyy-MM". objYEAR is disabled, so the month stays
        ' fixed while the form is open.
        L_BANK_ACCOUNT_BALANCE.JDate = JDATE
        Pipe = Value
        Pipe.Response = Me
    End Sub

    Private Sub I_BANK_ACCOUNT_BALANCE_Load(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles MyBase.Load
        FORM_INIT()
        DATA_INIT()
        Select Case wJOB
            Case _JOB.insert
                btnBL1.Visible = True
                DATA_SEARCH01()
            Case _JOB.search
                btnBL1.Visible = False
                btnBR1.Visible = False
                DATA_SEARCH01()
            Case _JOB.update
                btnBL1.Visible = True
                DATA_SEARCH01()
            Case _JOB.delete
                DATA_SEARCH01()
        End Select
    End Sub

    Private Sub ME_ACTIVE(sender As Object, e As EventArgs) _
        Handles Me.Activated
        M_L_VAR.COMPET_TYPE = "G_PROFIT_LOSS"
    End Sub

    Private Sub FORM_INIT()
        Call M_L_CTRL.ISUD_SET(Me, wJOB, "통장잔액등록[I_BANK_ACCOUNT_BALANCE]")
        objYEAR.Enabled = False
    End Sub

    Private Sub DATA_INIT()
        objYEAR.cboText.Text = L_BANK_ACCOUNT_BALANCE.JDate
    End Sub

    ''' <summary>
    ''' Insert keeps the form open after saving; update closes on success.
    ''' </summary>
    Private Sub btnBR_Click(sender As System.Object, e As System.EventArgs) Handles btnBR1.Click
        Select Case wJOB
            Case _JOB.insert
                If DATA_INSERT() = True Then Pipe.RetValue = "1"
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

    Private Sub vS1_Change(sender As Object, e As ChangeEventArgs) Handles vS1.Change
        CALC_AMT()
    End Sub

    ''' <summary>
    ''' The month key is the first six characters of DATE2STR of the month text, as DATA_MOVE
    ''' writes it.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            If T_BANK_ACCOUNT_BALANCE.SEARCH_BANK_ACCOUNT_BALANCE(Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6)) = False Then
                ' With no stored row, the grid keeps its single empty designer row.
                Return True
            End If
            With T_BANK_ACCOUNT_BALANCE.D_BANK_ACCOUNT_BALANCE
                setData(vS1, ColVs1.MACHINE_EXTENSION, 0, .MACHINE_EXTENSION, "", False)
                setData(vS1, ColVs1.SULBI_EXTENSION, 0, .SULBI_EXTENSION, "", False)
                setData(vS1, ColVs1.ARCHITECTURE_EXTENSION, 0, .ARCHITECTURE_EXTENSION, "", False)
                setData(vS1, ColVs1.LAND_EXTENSION, 0, .LAND_EXTENSION, "", False)
                setData(vS1, ColVs1.ETC_EXTENSION, 0, .ETC_EXTENSION, "", False)
                setData(vS1, ColVs1.BALANCE_AMT, 0, .BALANCE_AMT, "", False)
                setData(vS1, ColVs1.IN_DECREASE_AMT, 0, .IN_DECREASE_AMT, "", False)
                setData(vS1, ColVs1.PURCHASE_AMT, 0, .PURCHASE_AMT, "", False)
                setData(vS1, ColVs1.BALANCE_TIME_DEPOSIT_AMT, 0, .BALANCE_TIME_DEPOSIT_AMT, "", False)
                setData(vS1, ColVs1.BALANCE_ORDINARY_DEPOSIT_AMT, 0, .BALANCE_ORDINARY_DEPOSIT_AMT, "", False)
                setData(vS1, ColVs1.CASH_AMT, 0, .CASH_AMT, "", False)
            End With
            CALC_AMT()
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
            Dim MONTH As String = Format(CInt(Mid(objYEAR.cboText.Text, 6, 2)) + 1, "00")
            Dim TERM As Date
            Dim WORK_DAY As Date

            If MONTH = "13" Then
                MONTH = "01"
                YEAR = CStr(CInt(YEAR) + 1)
            End If

            WORK_DAY = DateAdd(DateInterval.Day, -1, CDate(YEAR + "-" + MONTH + "-01"))
            TERM = DateAdd(DateInterval.Day, -CInt(M_G_DB.modifiable_period()), Today)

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

    Protected Overrides Function DATA_MOVE() As Boolean
        Try
            A_BANK_ACCOUNT_BALANCE = Nothing
            ' On an empty sheet NonEmptyRowCount is 0 and nothing is moved.
            If vS1.Sheets(0).NonEmptyRowCount = 0 Then Return True
            ReDim A_BANK_ACCOUNT_BALANCE(0)
            With A_BANK_ACCOUNT_BALANCE(0)
                .JDate = Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6)
                .MACHINE_EXTENSION = AMT(ColVs1.MACHINE_EXTENSION)
                .SULBI_EXTENSION = AMT(ColVs1.SULBI_EXTENSION)
                .ARCHITECTURE_EXTENSION = AMT(ColVs1.ARCHITECTURE_EXTENSION)
                .LAND_EXTENSION = AMT(ColVs1.LAND_EXTENSION)
                .ETC_EXTENSION = AMT(ColVs1.ETC_EXTENSION)
                .BALANCE_AMT = AMT(ColVs1.BALANCE_AMT)
                .IN_DECREASE_AMT = AMT(ColVs1.IN_DECREASE_AMT)
                .PURCHASE_AMT = AMT(ColVs1.PURCHASE_AMT)
                .BALANCE_TIME_DEPOSIT_AMT = AMT(ColVs1.BALANCE_TIME_DEPOSIT_AMT)
                .BALANCE_ORDINARY_DEPOSIT_AMT = AMT(ColVs1.BALANCE_ORDINARY_DEPOSIT_AMT)
                .CASH_AMT = AMT(ColVs1.CASH_AMT)
            End With
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saving a month that is already stored updates it, so the month never gets a second row.
    ''' </summary>
    Protected Overrides Function DATA_INSERT() As Boolean
        Try
            If DATA_CHECK() = False Then Return False
            DATA_MOVE()
            If IsNothing(A_BANK_ACCOUNT_BALANCE) = False Then
                If T_BANK_ACCOUNT_BALANCE.SEARCH_BANK_ACCOUNT_BALANCE(A_BANK_ACCOUNT_BALANCE(0).JDate) = True Then
                    T_BANK_ACCOUNT_BALANCE.UPDATE_BANK_ACCOUNT_BALANCE(A_BANK_ACCOUNT_BALANCE(0))
                Else
                    T_BANK_ACCOUNT_BALANCE.INSERT_BANK_ACCOUNT_BALANCE(A_BANK_ACCOUNT_BALANCE(0))
                End If
                MsgBoxEx("등록되었습니다.", , Nothing, Nothing, Nothing, "", "", "")
            Else
                MsgBox("등록할 데이터가 없습니다")
            End If
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Protected Overrides Function DATA_UPDATE() As Boolean
        Return DATA_INSERT()
    End Function

    Protected Overrides Function DATA_DELETE() As Boolean
        Try
            If DATA_CHECK() = False Then Return False
            Dim D As T_BANK_ACCOUNT_BALANCE.T_BANK_ACCOUNT_BALANCE_AREA = Nothing
            D.JDate = Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6)
            T_BANK_ACCOUNT_BALANCE.DELETE_BANK_ACCOUNT_BALANCE(D)
            MsgBoxEx("데이타가 삭제되었습니다.", , "DATA_DELETE", Nothing, errMain, "", "", "")
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The amount in the given column of the single grid row; a blank or non-numeric cell counts
    ''' as zero.
    ''' </summary>
    Private Function AMT(ByVal COL As Integer) As Double
        If IsNumeric(getData(vS1, COL, 0)) Then Return CDbl(getData(vS1, COL, 0))
        Return 0
    End Function

    Private Sub CALC_AMT()
        ' The extension total lives only in the grid and is not saved.
        setData(vS1, ColVs1.TOTAL_EXTENSION, 0, AMT(ColVs1.MACHINE_EXTENSION) + AMT(ColVs1.SULBI_EXTENSION) + AMT(ColVs1.ARCHITECTURE_EXTENSION) + AMT(ColVs1.LAND_EXTENSION) + AMT(ColVs1.ETC_EXTENSION), "", False)
    End Sub

End Class
