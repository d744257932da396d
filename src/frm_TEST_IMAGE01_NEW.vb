' Form whose load handler builds a crystal10 report object and then calls connection().
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports CrystalDecisions.Windows.Forms
Partial Public Class frm_TEST_IMAGE01_NEW
    Inherits System.Windows.Forms.Form


    Private Sub frm_TEST_IMAGE01_NEW_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' rpt10 is local and is not handed to any viewer before the handler ends.
        Dim rpt10 As New crystal10
        Call connection()
    End Sub

End Class
