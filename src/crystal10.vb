''' <summary>
''' The typed report class of crystal10.rpt, which frm_TEST_IMAGE01_NEW creates. The .rpt itself is
''' not in the project, so the class adds nothing to the report document.
''' </summary>
Public Class crystal10
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument

End Class
