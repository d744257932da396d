' Maintains the monthly depreciation amounts for one month in a FarPoint Spread grid, vS1. The
' constructor stores the job mode and date, and the Load handler uses them to fill the year combo
' and fetch that month's saved row. Editing a grid cell recalculates the total column. The confirm
' button then runs a step chosen by the job mode. Insert and delete both run DATA_CHECK first,
' then DATA_MOVE to copy grid rows into A_DEPRECIATION, and finally write those records through
' T_DEPRECIATION. Results go back to the caller through Pipe.RetValue.
Imports System.Data.SqlClient
Imports System.Math
Imports FarPoint.Win.Spread

Public Class I_DEPRECIATION : Inherits B_ISUD0

    ''' <summary>
    ''' The job mode set by the constructor; it decides which buttons are visible on load and what
    ''' btnBR1 does.
    ''' </summary>
    Private wJOB As _JOB
    Private sJOB As String

    Private L_ORDER As T_ORDER.T_ORDER_AREA
    Private W_ORDER As T_ORDER.T_ORDER_AREA
    Private A_ORDER As T_ORDER.T_ORDER_AREA

    ''' <summary>
    ''' Only JDATE is used here; it carries the constructor's date into the year combo in DATA_INIT.
    ''' </summary>
    Private L_DEPRECIATION As T_DEPRECIATION.T_DEPRECIATION_AREA
    Private W_DEPRECIATION As T_DEPRECIATION.T_DEPRECIATION_AREA
    ''' <summary>
    ''' Filled by DATA_MOVE and read by DATA_INSERT and DATA_DELETE, so DATA_MOVE must run before
    ''' either loop.
    ''' </summary>
    Private A_DEPRECIATION() As T_DEPRECIATION.T_DEPRECIATION_AREA

  

    ''' <summary>
    ''' The member order gives the grid column indexes 0, 1 and 2 used by setData and getData.
    ''' </summary>
    Private Enum ColVs1
        POTCD_DEPRECIATION
        PUBLIC_DEPRECIATION
        TOTAL_EXTENSION
    End Enum

    Dim Dsu01 As Integer = 0

    Public Sub New(ByVal w As _JOB, ByRef Value As C_Pipe, ByVal JDATE As String)
        MyBase.New()
        InitializeComponent()
        wJOB = w
        L_DEPRECIATION.JDATE = JDATE
        Pipe = Value
        ' Registers this form as the pipe's responder so the caller can read RetValue after the
        ' form closes.
        Pipe.Response = Me
    End Sub

    Private Sub I_BANK_ACCOUNT_BALANCE_Load(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles MyBase.Load
        M_G_DB.SQLServer_Date()
        FORM_INIT()
        DATA_INIT()
        ' Every mode loads the saved row for the month; the result is ignored because
        ' DATA_SEARCH01 already reports its own errors.
        Select Case wJOB
            Case _JOB.insert
                btnBR1.Visible = True
                If DATA_SEARCH01() = False Then
                End If

            Case _JOB.search
                btnBL1.Visible = False
                btnBR1.Visible = False
                If DATA_SEARCH01() = False Then
                End If
            Case _JOB.update
                If DATA_SEARCH01() = False Then
                End If
            Case _JOB.delete
                DATA_SEARCH01()
        End Select

        ' Appends the form name to the caption, e.g. "Title [I_DEPRECIATION]".
        Me.Text = Me.Text + " [" + Me.Name + "]"
    End Sub

    Private Sub ME_ACTIVE(sender As Object, e As EventArgs) _
        Handles Me.Activated
        ' Sets the same permission key that DATA_CHECK passes to CHK_COMPET_DATE.
        M_L_VAR.COMPET_TYPE = "G_PROFIT_LOSS"
    End Sub

    Private Sub FORM_INIT()
        ProgressBar1.Visible = False
    End Sub

    Private Sub DATA_INIT()
        objYEAR.cboText.Text = L_DEPRECIATION.JDATE
    End Sub

    Private Sub btnBR_Click(sender As System.Object, _
        e As System.EventArgs) _
        Handles btnBR1.Click, _
                btnBR2.Click

        ' The RetValue codes are 1 insert, 2 search, 3 update and 4 delete. In insert mode the
        ' form stays open, update sets its code before saving, and delete sets its code only after
        ' a successful delete.
        If sender.Equals(btnBR1) Then
            Select Case wJOB
                Case _JOB.insert
                    If DATA_INSERT() = False Then
                        Exit Select
                    End If
                    Pipe.RetValue = "1"
                Case _JOB.search
                    Pipe.RetValue = "2"
                    Me.Close()
                Case _JOB.update
                    Pipe.RetValue = "3"
                    If DATA_UPDATE() = False Then
                        Exit Select
                    End If
                    Me.Close()
                Case _JOB.delete
                    If DATA_DELETE() = True Then
                        Pipe.RetValue = "4"
                        Me.Close()
                    End If
            End Select
        End If
        ' btnBR2 closes the form only in insert mode.
        If sender.Equals(btnBR2) = True Then
            Select Case wJOB
                Case _JOB.insert
                    Me.Close()
            End Select
        End If
    End Sub

    Private Sub vS1_Change(sender As Object, e As ChangeEventArgs) _
        Handles vS1.Change
        Dim Row As Integer = e.Row
        Dim Col As Integer = e.Column

        CALC_AMT(Row, Col)
    End Sub

    Private Function DATA_SEARCH01() As Boolean

        Try
            Dim i As Integer = 0
            Dim oRow As DataRow
            M_L_VAR.SQL = " SELECT POTCD_DEPRECIATION, PUBLIC_DEPRECIATION " & vbNewLine
            M_L_VAR.SQL += ", POTCD_DEPRECIATION + PUBLIC_DEPRECIATION TOTAL_EXTENSION" & vbNewLine
            ' Filters on the first six characters of the converted combo text, which is the same
            ' key DATA_MOVE writes to JDATE.
            M_L_VAR.SQL += "FROM  T_DEPRECIATION WHERE JDATE = '" & Trim(Mid(M_G_CONV.DATE2STR(objYEAR.cboText.Text), 1, 6)) & "'" & vbNewLine


            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)

            ' When no row exists, the grid is left untouched and the call still counts as a
            ' success.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then Return True

            For Each oRow In M_L_VAR.DS01.Tables(0).Rows

                setData(vS1, ColVs1.POTCD_DEPRECIATION, i, oRow("POTCD_DEPRECIATION"), "", False)
                setData(vS1, ColVs1.PUBLIC_DEPRECIATION, i, oRow("PUBLIC_DEPRECIATION"), "", False)
                setData(vS1, ColVs1.TOTAL_EXTENSION, i, oRow("TOTAL_EXTENSION"), "", False)
                i = i + 1
            Next
            ' Trims the sheet to the number of rows that were loaded.
            vS1.ActiveSheet.RowCount = i
            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Protected Overrides Function DATA_CHECK() As Boolean
        ' 등록가능 기간이 지나는지 확인합니다.
        Try
            Dim YEAR As String = Mid(objYEAR.cboText.Text, 1, 4)
            ' Takes the month from characters 6 and 7 of the combo text and adds one. Month 12
            ' becomes "13", which wraps to "01" of the next year.
            Dim MONTH As String = Format(CInt(Mid(objYEAR.cboText.Text, 6, 2) + 1), "00")
            Dim TERM As Date
            Dim WORK_DAY As Date

            If MONTH = "13" Then
                MONTH = "01"
                YEAR = CInt(YEAR) + 1
            End If

            ' The day before the first of the next month is the last day of the selected month.
            WORK_DAY = DateAdd(DateInterval.Day, -1, CDate(YEAR + "-" + MONTH + "-01"))
            ' The cutoff is today minus the modifiable period, in days.
            TERM = DateAdd(DateInterval.Day, -CInt(M_G_DB.modifiable_period()), Today)

            ' Compares the converted date strings. A month ending on or before the cutoff is
            ' accepted only if the user holds the G_PROFIT_LOSS permission.
            If DATE2STR(WORK_DAY) <= DATE2STR(TERM) Then
                If T_COMPETENCE.CHK_COMPET_DATE("G_PROFIT_LOSS", M_L_VAR.Pub.SAN) = False Then
                    MsgBox("입력 가능 기한이 지났습니다.")
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            ' Failures here return False without a message, which silently stops an insert or
            ' delete.
            Return False
        End Try
    End Function

    Protected Overrides Function DATA_MOVE() As Boolean
        Try
            Dim Row As Integer = 0
            Dim Row1 As Integer = 0

            ' Processes only the rows up to the last non-empty one, so trailing blank rows are
            ' never saved.
            Row1 = vS1.Sheets(0).NonEmptyRowCount - 1
            Row = 0
            Do While Row <= Row1
                ReDim Preserve A_DEPRECIATION(Row)
                ' The field array persists across calls, so each slot is cleared before its fields
                ' are set.
                A_DEPRECIATION(Row) = Nothing
                A_DEPRECIATION(Row).JDATE = Mid(DATE2STR(objYEAR.cboText.Text), 1, 6)
                ' Every saved row uses POTCD "40", together with the month key.
                A_DEPRECIATION(Row).POTCD = "40"

                ' A blank or non-numeric cell leaves the field unassigned, so it is written as zero.
                If IsNumeric(getData(vS1, ColVs1.POTCD_DEPRECIATION, Row)) Then
                    A_DEPRECIATION(Row).POTCD_DEPRECIATION = Trim(getData(vS1, ColVs1.POTCD_DEPRECIATION, Row))
                End If
                If IsNumeric(getData(vS1, ColVs1.PUBLIC_DEPRECIATION, Row)) Then
                    A_DEPRECIATION(Row).PUBLIC_DEPRECIATION = Trim(getData(vS1, ColVs1.PUBLIC_DEPRECIATION, Row))
                End If

                Row = Row + 1
            Loop
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Protected Overrides Function DATA_INSERT() As Boolean
        Try
            Dim L As Integer = 0
            If DATA_CHECK() = False Then Return False
            DATA_MOVE()
            ' If DATA_MOVE produced nothing, it reports that there is no data but still returns
            ' True.
            If IsNothing(A_DEPRECIATION) = False Then
                For L = 0 To UBound(A_DEPRECIATION)
                    ' Works as an upsert on JDATE and POTCD: an existing record is updated,
                    ' otherwise a new one is inserted.
                    If T_DEPRECIATION.SEARCH_DEPRECIATION(A_DEPRECIATION(L).JDATE, _
                                           A_DEPRECIATION(L).POTCD) = True Then
                        T_DEPRECIATION.UPDATE_DEPRECIATION(A_DEPRECIATION(L))
                    Else
                        T_DEPRECIATION.INSERT_DEPRECIATION(A_DEPRECIATION(L))
                    End If
                Next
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
        Try
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function


    Protected Overrides Function DATA_DELETE() As Boolean
        Dim L As Long = 0
        Try
            If DATA_CHECK() = False Then Return False
            DATA_MOVE()
            ' Deletes one record per grid row, using the same keys DATA_MOVE built.
            If IsNothing(A_DEPRECIATION) = False Then
                For L = 0 To UBound(A_DEPRECIATION)
                    T_DEPRECIATION.DELETE_DEPRECIATION(A_DEPRECIATION(L))
                Next
            End If
            MsgBoxEx("데이타가 삭제되었습니다.", , "DATA_DELETE", Nothing, errMain, "", "", "")
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Private Sub CALC_AMT(ROW As Integer, COL As Integer)
        ' Recomputes the total for the edited row from its two depreciation cells, whichever
        ' column changed.
        setData(vS1, ColVs1.TOTAL_EXTENSION, ROW, getData(vS1, ColVs1.POTCD_DEPRECIATION, ROW) + getData(vS1, ColVs1.PUBLIC_DEPRECIATION, ROW), "", False)
    End Sub

End Class
