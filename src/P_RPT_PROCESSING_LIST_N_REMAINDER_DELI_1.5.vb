' Passes STOT's elements in order to M_SPREAD.setData on vS1 with j, for positions xROW1 through
' xROW2.
Partial Public Class P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
    Inherits B_PFP1

#Region "Method"

    Private Function STOT_DISPLAY01(ByVal j As Long, ByRef STOT As Object, ByVal xROW1 As Long, ByVal xROW2 As Long) As Boolean
        Dim FOR_I As Integer = 0

        ' STOT is indexed from 0, so it needs xROW2 - xROW1 + 1 elements; nothing is written when
        ' xROW2 < xROW1.
        For FOR_I = 0 To xROW2 - xROW1
            M_SPREAD.setData(vS1, xROW1 + FOR_I, j, STOT(FOR_I), "", False)
        Next
    End Function
#End Region


End Class
