''' <summary>
''' On load, the form fetches the current date and time from the database server and prefills the
''' date picker with that date. Clicking the right button runs the closing stored procedure for the
''' chosen date, and the completion message appears only if no exception occurred.
''' </summary>
Public Class I_REALSTOCK_MAGAM
    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
    End Sub
    Public STYLE_NAME As String

    Private Sub I_STYLE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FORM_INIT()
        DATA_INIT()
    End Sub

    Private Sub FORM_INIT()
        btnBL1.Visible = False
        btnBR1.Visible = True
        lblText.Text = "실물 재고 마감"
    End Sub

    Private Sub DATA_INIT()
        JDATE_SET()
        ' Reads Pub.DAT, which JDATE_SET just filled, so the call order matters.
        objdate.SDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT)
    End Sub

    Private Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        If MAGAM() = True Then
            M_CTR.MsgBoxEx("마감이 완료되었습니다.")
        End If
    End Sub

    Private Function MAGAM() As Boolean
        Try
            ' Dashes are removed, so a yyyy-MM-dd value is passed as yyyyMMdd.
            M_L_VAR.DS01 = M_G_DB.PrcDS("CALDANOR9000_MASTER_VER1", M_L_VAR.cn, Replace(objdate.SDATE, "-", ""))
            Return True
        Catch ex As Exception
            ' Any failure is shown here and returns False, which suppresses the completion
            ' message.
            MsgBox(ex.Message, , "I_REALSTOCK_MAGAM")
            Return False
        End Try
    End Function

    Public Function JDATE_SET() As Boolean
        Try
            M_L_VAR.Pub.DAT = M_G_DB.SQLServer_Date()
            M_L_VAR.Pub.TIM = M_G_DB.SQLServer_Time()
            Return True

        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
            Return False
        Finally
        End Try
    End Function

End Class
