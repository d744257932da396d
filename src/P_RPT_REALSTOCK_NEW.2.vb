' On load, switches the report name unless NAT is "3", sets the caption with the form name, then
' initialises the form before its data.
Partial Public Class P_RPT_REALSTOCK_NEW
    Inherits Calvenex.B_PFP1

    Private Sub P_RPT_REALSTOCK_NEW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If M_L_VAR.Pub.NAT <> "3" Then
            xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_YARN_NEW_GONGJUNG"
        End If
        Me.Text = "실물재고조사표_속지_공정별" & " [" & Me.Name & "]"
        Call FORM_INIT()
        Call DATA_INIT()
    End Sub
End Class
