Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

''' <summary>
''' Entry form for one month's claim amounts, one row per department (the CALDANOR4471 codes of
''' K4471_SEL "01", the departments I_SALES picks from).
''' </summary>
Public Class I_CLAIM : Inherits B_ISUD0

    Private wJOB As _JOB

    Private L_CLAIM As T_CLAIM.T_CLAIM_AREA
    Private A_CLAIM() As T_CLAIM.T_CLAIM_AREA

    ''' <summary>
    ''' The department cell shows the name and keeps the code (setCell).
    ''' </summary>
    Private Enum ColVs1
        POTCD
        CLAIM
    End Enum

    Public Sub New(ByVal w As _JOB, ByRef Value As C_Pipe, ByVal JDATE As String)
        MyBase.New()
        InitializeComponent()
        wJOB = w
        ' The month comes from the caller as "yyyy-MM". objYEAR is disabled, so the month stays
        ' fixed while the form is open.
        L_CLAIM.JDATE = JDATE
        Pipe = Value
        Pipe.Response = Me
    End Sub

    Private Sub I_CLAIM_Load(ByVal sender As System.Object, _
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
        Call M_L_CTRL.ISUD_SET(Me, wJOB, "클레임등록[I_CLAIM]")
        objYEAR.Enabled = False
    End Sub

    Private Sub DATA_INIT()
        objYEAR.cboText.Text = L_CLAIM.JDATE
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

    ''' <summary>
    ''' Lists every department with the claim stored for the month (0 when none).
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim i As Integer = 0
            Dim oRow As DataRow
            Dim Ds As New DataSet

            M_L_VAR.SQL = "SELECT A.K4471_CODE AS POTCD, A.K4471_NAME AS POTCD_NAME, ISNULL(B.CLAIM, 0) AS CLAIM " & vbNewLine
            M_L_VAR.SQL += "  FROM CALDANOR4471 A " & vbNewLine
            M_L_VAR.SQL += "  LEFT OUTER JOIN T_CLAIM B ON B.POTCD = A.K4471_CODE AND B.JDATE = @JDATE " & vbNewLine
            M_L_VAR.SQL += " WHERE A.K4471_SEL = '01' " & vbNewLine
            M_L_VAR.SQL += " ORDER BY A.K4471_CODE "

            Dim Cmd As New SqlCommand(M_L_VAR.SQL, M_L_VAR.cn)
            Cmd.Parameters.AddWithValue("@JDATE", MONTH_KEY())
            Dim Da As New SqlDataAdapter(Cmd)
            Da.Fill(Ds)

            ' With no department the grid keeps its single empty designer row.
            If Ds.Tables(0).Rows.Count = 0 Then Return True

            vS1.ActiveSheet.RowCount = Ds.Tables(0).Rows.Count
            For Each oRow In Ds.Tables(0).Rows
                setData(vS1, ColVs1.POTCD, i, oRow("POTCD_NAME"), "", False)
                setCell(vS1, ColVs1.POTCD, i, oRow("POTCD"), "")
                setData(vS1, ColVs1.CLAIM, i, oRow("CLAIM"), "", False)
                i = i + 1
            Next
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

    ''' <summary>
    ''' One entry per grid row that holds a department code; a blank or non-numeric claim is 0.
    ''' </summary>
    Protected Overrides Function DATA_MOVE() As Boolean
        Try
            Dim Row As Integer
            Dim j As Integer = 0
            A_CLAIM = Nothing
            For Row = 0 To vS1.ActiveSheet.RowCount - 1
                If CStr(getCell(vS1, ColVs1.POTCD, Row)) <> "" Then
                    ReDim Preserve A_CLAIM(j)
                    A_CLAIM(j).JDATE = MONTH_KEY()
                    A_CLAIM(j).POTCD = CStr(getCell(vS1, ColVs1.POTCD, Row))
                    If IsNumeric(getData(vS1, ColVs1.CLAIM, Row)) Then
                        A_CLAIM(j).CLAIM = CDbl(getData(vS1, ColVs1.CLAIM, Row))
                    End If
                    j = j + 1
                End If
            Next
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A department already stored for the month is updated, so saving twice adds no second row.
    ''' </summary>
    Protected Overrides Function DATA_INSERT() As Boolean
        Try
            Dim L As Integer
            If DATA_CHECK() = False Then Return False
            DATA_MOVE()
            If IsNothing(A_CLAIM) = False Then
                For L = 0 To UBound(A_CLAIM)
                    If T_CLAIM.SEARCH_CLAIM(A_CLAIM(L).JDATE, A_CLAIM(L).POTCD) = True Then
                        T_CLAIM.UPDATE_CLAIM(A_CLAIM(L))
                    Else
                        T_CLAIM.INSERT_CLAIM(A_CLAIM(L))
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
        Return DATA_INSERT()
    End Function

    Protected Overrides Function DATA_DELETE() As Boolean
        Try
            Dim L As Integer
            If DATA_CHECK() = False Then Return False
            DATA_MOVE()
            If IsNothing(A_CLAIM) = False Then
                For L = 0 To UBound(A_CLAIM)
                    T_CLAIM.DELETE_CLAIM(A_CLAIM(L))
                Next
            End If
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
        Return Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6)
    End Function

End Class
