' Stand-in for Crystal Reports (CrystalDecisions.Windows.Forms): the report viewer control.
' Crystal Reports is a renderer and is not rebuilt: the viewer is an empty control that keeps the
' settings the forms' designers give it and shows nothing.

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
    End Enum

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Public Property ActiveViewIndex() As Integer = -1
        Public Property SelectionFormula() As String = ""
        Public Property ViewTimeSelectionFormula() As String = ""
        Public Property ShowCloseButton() As Boolean = True
        Public Property ToolPanelWidth() As Integer
        Public Property ToolPanelView() As ToolPanelViewType = ToolPanelViewType.None
    End Class

End Namespace
