''' <summary>
''' Runs a closing process from a form that derives from B_ISUD0. On load it hides btnBL1, shows
''' btnBR1 and refreshes the global business date and time from SQL Server, then puts that date into
''' objdate. Clicking btnBR1 calls a stored procedure for the period from January 1 of the selected
''' year to the selected date, with a flag chosen from objMODIFY. The completion message appears
''' only when that call does not throw.
''' </summary>
Public Class I_COMPUTER_MAGAM
    Inherits B_ISUD0

    Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()


    End Sub

    Private Sub I_STYLE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Form 초기화
        FORM_INIT()
        ' Data 초기화
        DATA_INIT()
    End Sub
    ''' <summary>
    ''' Form 초기화
    ''' </summary>
    Private Sub FORM_INIT()
        Me.btnBL1.Visible = False
        Me.btnBR1.Visible = True
    End Sub
    ''' <summary>
    ''' Data 초기화
    ''' </summary>
    Private Sub DATA_INIT()
        ' This must run before the next line so that objdate gets the current server date; if it
        ' fails, the error is logged and the previous Pub.DAT is used.
        JDATE_SET()
        objdate.SDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT)
    End Sub
    ''' <summary>
    ''' 마감처리
    ''' </summary>
    Private Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        If MAGAM() = True Then M_CTR.MsgBoxEx("마감이 완료되었습니다.")
    End Sub
    ''' <summary>
    ''' 전산마감
    ''' </summary>
    Private Function MAGAM() As Boolean

        Try
            Dim VAR_F As String = ""
            ' Index 1 sends "3" and index 2 sends "4"; any other index sends an empty string.
            If objMODIFY.SelectIndex = 1 Then
                VAR_F = "3"
            ElseIf objMODIFY.SelectIndex = 2 Then
                VAR_F = "4"
            End If
            ' For SDATE "2024-03-15" the period sent is "20240101" to "20240315"; the result
            ' replaces M_L_VAR.DS01.
            M_L_VAR.DS01 = M_G_DB.PrcDS("USP_PRT_ORDER_REPORT_2024_VER2", M_L_VAR.cn,
                                        New Object() {"3", "1", "1", "0", "3", "3", "", "", "", "", "", "", "", "", "", "" _
                                                      , Mid(Replace(objdate.SDATE, "-", ""), 1, 4) + "0101", Replace(objdate.SDATE, "-", "") _
                                                      , "SB", "ALL", "", "", "1", "", "", "", "2", "업무" _
                                                      , "", "5", "6", "1", "1", "0", "0", "0", "0", "1", "1", "0", "STOCK", "1" _
                                                      , "", "2", "", "2", VAR_F, "1", "", "2"})
            Return True

        Catch ex As Exception
            ' Returning False keeps btnBR1_Click from showing the completion message.
            MsgBox(ex.Message, , "I_COMPUTER_MAGAM")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 전역변수에 일시, 시간 셋
    ''' </summary>
    Public Function JDATE_SET() As Boolean
        Try

            ' 조회화면 영업일자 Update
            M_L_VAR.Pub.DAT = M_G_DB.SQLServer_Date()
            M_L_VAR.Pub.TIM = M_G_DB.SQLServer_Time()

            Return True

        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function

End Class
