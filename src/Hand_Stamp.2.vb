''' <summary>
''' The calculations HAND_STAMP's print routines run before they fill the report texts.
''' </summary>
Partial Public Class HAND_STAMP

    ''' <summary>
    ''' Part stock calculation of the month YYYYMM (yyyyMM). The formula is not part of the
    ''' program and nothing reads a result of it, so the month is only taken.
    ''' </summary>
    Private Sub 부품재고_최적화_계산식(ByVal YYYYMM As String)
        Call connection()
    End Sub

    ''' <summary>
    ''' Report calculation of the month YYYYMM for the equipment codes matching EQ_CODE ("%" for
    ''' all). As with 부품재고_최적화_계산식, nothing reads a result of it.
    ''' </summary>
    Private Sub CRYSTAL_CALCUALTION_ver02(ByVal YYYYMM As String, ByVal EQ_CODE As String)
        Call connection()
    End Sub

End Class
