' Stand-in for FarPoint Spread for Windows Forms: the print settings of a sheet (PrintInfo, its
' margins, smart-print rules and enums), written from the program's own calls. The settings are
' stored here; FpSpread.PrintSheet lays the sheet out from them.

Namespace FarPoint.Win.Spread

    ' Numbers as read from T_REPORT.ORIENTATION / CENTERING.
    Public Enum PrintOrientation
        Auto = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Public Enum Centering
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    Public Enum PrintType
        All = 0
        CellRange = 1
        CurrentPage = 2
        PageRange = 3
    End Enum

    Public Enum PrintPageOrder
        Auto = 0
        DownThenOver = 1
        OverThenDown = 2
    End Enum

    ' The program sets 0 where it also writes Inherit, and 2 for a hidden header.
    ' The other names it uses are read by their plain meaning.
    Public Enum PrintHeader
        Inherit = 0
        Show = 1
        Hide = 2
        UseSpreadDefault = Inherit
        [On] = Show
        AllPages = Show
        Off = Hide
        Blank = Hide
    End Enum

    Public Enum PrintTitle
        Inherit = 0
        Show = 1
        Hide = 2
        FirstPage = 3
        ShowFloating = 4
        NoInclude = Hide
        Off = Hide
    End Enum

    Public Enum PrintNotes
        None = 0
        AtEnd = 1
        AsDisplayed = 2
        Hide = None
        Never = None
        NoInclude = None
        NoNotes = None
    End Enum

    Public Enum PdfWriteMode
        [New] = 0
        Append = 1
        Normal = [New]
        Overwrite = [New]
        NewFile = [New]
        WriteAll = 2
    End Enum

    Public Enum PdfWriteTo
        File = 0
        [Default] = File
        NewFile = File
        SaveDialog = 1
        PrintDialog = 2
    End Enum

    Public Enum ResetOption
        None = 0
        All = 1
        AllPerPage = 2
    End Enum

    ''' <summary>Page margins in hundredths of an inch.</summary>
    Public Class PrintMargin
        Public Property Top() As Integer
        Public Property Bottom() As Integer
        Public Property Left() As Integer
        Public Property Right() As Integer
        Public Property Header() As Integer
        Public Property Footer() As Integer
    End Class

    Public MustInherit Class SmartPrintRule
        Protected Sub New(ByVal resetOption As ResetOption)
            Me.ResetOption = resetOption
        End Sub
        Public ReadOnly Property ResetOption() As ResetOption
    End Class

    ''' <summary>Shrink from StartFactor down to EndFactor in steps of Interval until the pages fit.</summary>
    Public Class ScaleRule
        Inherits SmartPrintRule
        Public Sub New(ByVal resetOption As ResetOption, ByVal startFactor As Single, ByVal endFactor As Single, ByVal interval As Single)
            MyBase.New(resetOption)
            Me.StartFactor = startFactor : Me.EndFactor = endFactor : Me.Interval = interval
        End Sub
        Public ReadOnly Property StartFactor() As Single
        Public ReadOnly Property EndFactor() As Single
        Public ReadOnly Property Interval() As Single
    End Class

    Public Class BestFitColumnRule
        Inherits SmartPrintRule
        Public Sub New(ByVal resetOption As ResetOption)
            MyBase.New(resetOption)
        End Sub
    End Class

    Public Class LandscapeRule
        Inherits SmartPrintRule
        Public Sub New(ByVal resetOption As ResetOption)
            MyBase.New(resetOption)
        End Sub
    End Class

    Public Class SmartPrintRulesCollection
        Inherits System.Collections.ObjectModel.Collection(Of SmartPrintRule)
    End Class

    Public Class PrintInfo
        Public ReadOnly Property Margin() As New PrintMargin
        Public Property Orientation() As PrintOrientation
        Public Property Centering() As Centering
        Public Property PrintType() As PrintType
        Public Property PageOrder() As PrintPageOrder
        Public Property RowStart() As Integer
        Public Property RowEnd() As Integer
        Public Property ColStart() As Integer
        Public Property ColEnd() As Integer
        Public Property PageStart() As Integer = -1
        Public Property PageEnd() As Integer = -1
        Public Property RepeatRowStart() As Integer = -1
        Public Property RepeatRowEnd() As Integer = -1
        Public Property RepeatColStart() As Integer = -1
        Public Property RepeatColEnd() As Integer = -1
        Public Property Header() As String = ""
        Public Property Footer() As String = ""
        Public Property HeaderHeight() As Integer = -1
        Public Property FooterHeight() As Integer = -1
        Public Property FirstPageNumber() As Integer = 1
        Public Property ZoomFactor() As Single = 1.0F
        Public Property Opacity() As Integer = 255
        Public Property Preview() As Boolean
        Public Property ShowPrintDialog() As Boolean
        Public Property PrintToPdf() As Boolean
        Public Property PdfWriteMode() As PdfWriteMode
        Public Property PdfWriteTo() As PdfWriteTo
        Public Property PrintNotes() As PrintNotes
        Public Property PrintShapes() As Boolean
        Public Property ShowBorder() As Boolean = True
        Public Property ShowGrid() As Boolean = True
        Public Property ShowColor() As Boolean = True
        Public Property ShowShadows() As Boolean
        Public Property ShowColumnHeader() As PrintHeader
        Public Property ShowRowHeader() As PrintHeader
        Public Property ShowColumnFooter() As PrintHeader
        Public Property ShowColumnFooterEachPage() As Boolean
        Public Property ShowTitle() As PrintTitle
        Public Property ShowSubtitle() As PrintTitle
        Public Property UseMax() As Boolean = True
        Public Property BestFitCols() As Boolean
        Public Property BestFitRows() As Boolean
        Public Property UseSmartPrint() As Boolean
        Public Property SmartPrintPagesWide() As Integer = 1
        Public Property SmartPrintPagesTall() As Integer = 1
        Public Property SmartPrintRules() As SmartPrintRulesCollection

        ' Boolean forms of the header switches (B_PFP1 sets these).
        Public Property ShowColumnHeaders() As Boolean
            Get
                Return ShowColumnHeader <> PrintHeader.Hide
            End Get
            Set(ByVal value As Boolean)
                ShowColumnHeader = If(value, PrintHeader.Show, PrintHeader.Hide)
            End Set
        End Property
        Public Property ShowRowHeaders() As Boolean
            Get
                Return ShowRowHeader <> PrintHeader.Hide
            End Get
            Set(ByVal value As Boolean)
                ShowRowHeader = If(value, PrintHeader.Show, PrintHeader.Hide)
            End Set
        End Property
    End Class

End Namespace
