' Shows a Crystal Reports viewer that is resized along with the form; the load handler does
' nothing.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class Hand_Stamp_Expanded_Description

    Private Sub Hand_Stamp_Expanded_Description_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        crystal_REPORT.Width = Width
        ' The viewer is 60 units shorter than the form, as in HAND_STAMP.
        crystal_REPORT.Height = Height - 60
    End Sub
    Private Sub Hand_Stamp_Expanded_Description_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
