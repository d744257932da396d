''' <summary>
''' On load, outside the designer only, passes the form to M_L_CTRL.FRM_SET.
''' </summary>
Public Class F_RPT0

    Private Sub F_RPT0_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode = True Then Exit Sub
        M_L_CTRL.FRM_SET(Me)
    End Sub
End Class
