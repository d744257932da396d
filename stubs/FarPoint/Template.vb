' Stand-in for FarPoint Spread for Windows Forms: FpSpread.Open, the reader of the stand-in's own
' plain XML template format (src/REPORT_XML/*.xml), written from the program's own calls.
'
' The format (UTF-8; element and attribute names lower case; every attribute optional unless said;
' rows and columns count from 0; sizes in pixels; colours #RRGGBB):
'
' <spread>                                   one file; Open replaces the control's sheets with these
'   <sheet name="Sheet1" rows="50" cols="10"  the sheet's name, row count and column count
'          rowheight="20" colwidth="60"       default row height and column width
'          headerrows="1"                      rows of the column header (multi-row headers)
'          colheader="true" rowheader="true"  whether the column header / row header show
'          frozenrows="0" frozencols="0"       rows at the top and columns at the left that don't scroll
'          STYLE>                              the sheet's default style
'     <column index="0" width="80" label="Item" visible="true" STYLE/>
'                                              label = the caption in the column header's last row
'     <row index="3" height="25" visible="true" STYLE/>
'     <header row="0" col="0" text="Item" rowspan="1" colspan="2" STYLE/>
'                                              a column header cell (row = header row)
'     <cell row="0" col="0" text="Title" rowspan="1" colspan="3" STYLE/>
'     <cell row="4" col="3" value="12.5"/>     value: a number when it reads as one (text: always a string)
'     <cell row="5" col="1" formula="COUNTA(D5:Y5)"/>
'     <cell row="3" col="0" row2="3" col2="9" STYLE/>
'                                              row2/col2: the same settings for every cell of the block
'     <shape name="rectangle1" x="600" y="10" width="180" height="60" outline="#000000"/>
'                                              a rectangle over the sheet, x/y from the sheet's top-left
'                                              cell (the program fills rectangle1 with SIGN.PNG)
'     <print orientation="2" centering="1" margins="50,50,40,40" repeatrows="0,3"
'            header="/c/fz&quot;14&quot;Title" footer="/r Page /p of /pc"/>
'                                              PrintInfo defaults: orientation 0 auto 1 portrait
'                                              2 landscape; centering 0 none 1 horizontal 2 vertical
'                                              3 both; margins left,top,right,bottom in 1/100 inch;
'                                              repeatrows first,last
'   </sheet>
' </spread>
'
' STYLE (on sheet, column, row, header and cell):
'   font="굴림,9,bold"          family, size in points, then any of bold italic underline strikeout
'   fore="#000000" back="#FFFFFF"
'   align="general|left|center|right"  valign="top|center|bottom"
'   border="#000000"           a line of width 1 on all four sides; border="#000000,2" sets the width
'   borderleft / bordertop / borderright / borderbottom="#000000,1"   one side only
'   type="text|number|general|checkbox"   cell type; number takes decimals="0" separator="true"
'   wrap="true"                word wrap; locked="true"
'   A cell takes each setting it lacks from its row, then its column, then the sheet.
Imports System.Xml.Linq
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.DrawingSpace

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread

        ''' <summary>Replaces the sheets with those of the template; a missing or broken file throws.</summary>
        Private Sub OpenTemplate(ByVal fileName As String, ByRef done As Boolean)
            Dim doc As XDocument
            Using fs = IO.File.OpenRead(fileName)
                doc = XDocument.Load(fs)
            End Using
            Dim sheets As New List(Of SheetView)
            For Each xs In doc.Root.Elements("sheet")
                sheets.Add(ReadSheet(xs, sheets.Count))
            Next
            m_Sheets.Clear()
            m_ActiveSheetIndex = 0
            m_Sheets.AddRange(sheets.ToArray())
            done = True
        End Sub

        Private Shared Function ReadSheet(ByVal xs As XElement, ByVal index As Integer) As SheetView
            Dim sv As New SheetView
            sv.SheetName = Att(xs, "name", "Sheet" & (index + 1))
            sv.RowCount = AttInt(xs, "rows", sv.RowCount)
            sv.ColumnCount = AttInt(xs, "cols", sv.ColumnCount)
            sv.Data.DefaultRow.Size = AttInt(xs, "rowheight", CInt(sv.Data.DefaultRow.Size))
            sv.RowHeaderStore.DefaultRow.Size = sv.Data.DefaultRow.Size
            sv.Data.DefaultColumn.Size = AttInt(xs, "colwidth", CInt(sv.Data.DefaultColumn.Size))
            sv.ColumnHeaderStore.DefaultColumn.Size = sv.Data.DefaultColumn.Size
            sv.ColumnHeader.RowCount = AttInt(xs, "headerrows", sv.ColumnHeader.RowCount)
            sv.ColumnHeader.Visible = AttBool(xs, "colheader", True)
            sv.RowHeader.Visible = AttBool(xs, "rowheader", True)
            sv.FrozenRowCount = AttInt(xs, "frozenrows", 0)
            sv.FrozenColumnCount = AttInt(xs, "frozencols", 0)
            ReadStyle(xs, sv.DefaultStyle)

            For Each x In xs.Elements()
                Select Case x.Name.LocalName
                    Case "column"
                        Dim c = AttInt(x, "index", 0)
                        Dim ci = sv.Data.ColOf(c, True)
                        ci.Size = AttInt(x, "width", CInt(ci.Size))
                        ci.Visible = AttBool(x, "visible", True)
                        ReadStyle(x, ci)
                        If x.Attribute("label") IsNot Nothing Then sv.Columns(c).Label = Att(x, "label", "")
                    Case "row"
                        Dim ri = sv.Data.RowOf(AttInt(x, "index", 0), True)
                        ri.Size = AttInt(x, "height", CInt(ri.Size))
                        ri.Visible = AttBool(x, "visible", True)
                        ReadStyle(x, ri)
                    Case "header"
                        ReadCell(x, sv.ColumnHeaderStore)
                    Case "cell"
                        ReadCell(x, sv.Data)
                    Case "shape"
                        sv.Shapes.Add(New RectangleShape With {.Name = Att(x, "name", ""),
                            .Left = AttInt(x, "x", 0), .Top = AttInt(x, "y", 0),
                            .Width = AttInt(x, "width", 100), .Height = AttInt(x, "height", 50),
                            .ShapeOutlineColor = AttColor(x, "outline", Color.Black)})
                    Case "print"
                        Dim pi = sv.PrintInfo
                        pi.Orientation = CType(AttInt(x, "orientation", 0), PrintOrientation)
                        pi.Centering = CType(AttInt(x, "centering", 0), Centering)
                        Dim m = Att(x, "margins", "").Split(","c)
                        If m.Length = 4 Then
                            pi.Margin.Left = CInt(m(0)) : pi.Margin.Top = CInt(m(1)) : pi.Margin.Right = CInt(m(2)) : pi.Margin.Bottom = CInt(m(3))
                        End If
                        Dim rr = Att(x, "repeatrows", "").Split(","c)
                        If rr.Length = 2 Then pi.RepeatRowStart = CInt(rr(0)) : pi.RepeatRowEnd = CInt(rr(1))
                        pi.Header = Att(x, "header", "")
                        pi.Footer = Att(x, "footer", "")
                End Select
            Next
            Return sv
        End Function

        ''' <summary>A cell or header cell (or the block to row2/col2): value, formula, style, span.</summary>
        Private Shared Sub ReadCell(ByVal x As XElement, ByVal store As CellStore)
            Dim r1 = AttInt(x, "row", 0), c1 = AttInt(x, "col", 0)
            Dim r2 = AttInt(x, "row2", r1), c2 = AttInt(x, "col2", c1)
            Dim proto As New CellData
            If x.Attribute("text") IsNot Nothing Then proto.Value = Att(x, "text", "")
            If x.Attribute("value") IsNot Nothing Then
                Dim n As Double, s = Att(x, "value", "")
                proto.Value = If(Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, n), CObj(n), s)
            End If
            If x.Attribute("formula") IsNot Nothing Then proto.Formula = Att(x, "formula", "")
            Dim st As New StyleInfo
            Dim styled = ReadStyle(x, st)
            For r = r1 To r2
                For c = c1 To c2
                    Dim d = store.CellOf(r, c, True)
                    If d Is Nothing Then Continue For
                    If proto.Value IsNot Nothing Then d.Value = proto.Value
                    If proto.Formula IsNot Nothing Then d.Formula = proto.Formula : d.Value = Nothing
                    If styled Then
                        Dim own = st.Clone()
                        own.FillFrom(d.Style)
                        d.Style = own
                    End If
                Next
            Next
            Dim rs = AttInt(x, "rowspan", 1), cs = AttInt(x, "colspan", 1)
            If rs > 1 OrElse cs > 1 Then store.AddSpan(r1, c1, rs, cs)
        End Sub

        Private Shared Sub ReadStyle(ByVal x As XElement, ByVal item As AxisItem)
            Dim st As New StyleInfo
            If ReadStyle(x, st) Then
                st.FillFrom(item.Style)
                item.Style = st
            End If
        End Sub

        ''' <summary>Sets the STYLE attributes found on x; False when there are none.</summary>
        Private Shared Function ReadStyle(ByVal x As XElement, ByVal st As StyleInfo) As Boolean
            Dim any As Boolean = False
            For Each a In x.Attributes()
                Dim v As String = a.Value.Trim()
                Dim isStyle As Boolean = True
                Select Case a.Name.LocalName
                    Case "font" : st.Font = ParseFont(v)
                    Case "fore" : st.ForeColor = ColorTranslator.FromHtml(v)
                    Case "back" : st.BackColor = ColorTranslator.FromHtml(v)
                    Case "align"
                        st.HorizontalAlignment = CType([Enum].Parse(GetType(CellHorizontalAlignment), v, True), CellHorizontalAlignment)
                    Case "valign"
                        st.VerticalAlignment = CType([Enum].Parse(GetType(CellVerticalAlignment), v, True), CellVerticalAlignment)
                    Case "locked" : st.Locked = AttBool(x, "locked", False)
                    Case "border", "borderleft", "bordertop", "borderright", "borderbottom"
                        Dim old = TryCast(st.Border, FarPoint.Win.ComplexBorder)
                        Dim sides(3) As FarPoint.Win.ComplexBorderSide
                        If old IsNot Nothing Then sides = {old.Left, old.Top, old.Right, old.Bottom}
                        Dim p = v.Split(","c)
                        Dim side As New FarPoint.Win.ComplexBorderSide(ColorTranslator.FromHtml(p(0).Trim()), If(p.Length > 1, CInt(p(1)), 1), Drawing2D.DashStyle.Solid)
                        Dim i = Array.IndexOf({"borderleft", "bordertop", "borderright", "borderbottom"}, a.Name.LocalName)
                        For k = 0 To 3
                            If i < 0 OrElse i = k Then sides(k) = side
                        Next
                        st.Border = New FarPoint.Win.ComplexBorder(sides(0), sides(1), sides(2), sides(3))
                    Case "type", "wrap", "decimals", "separator"
                        If st.CellType Is Nothing Then st.CellType = MakeCellType(x)
                    Case Else
                        isStyle = False
                End Select
                any = any OrElse isStyle
            Next
            Return any
        End Function

        Private Shared Function MakeCellType(ByVal x As XElement) As BaseCellType
            Dim t As EditBaseCellType
            Select Case Att(x, "type", "text").ToLowerInvariant()
                Case "checkbox" : Return New CheckBoxCellType
                Case "number"
                    t = New NumberCellType With {.DecimalPlaces = AttInt(x, "decimals", 2), .ShowSeparator = AttBool(x, "separator", False)}
                Case "general" : t = New GeneralCellType
                Case Else : t = New TextCellType
            End Select
            t.WordWrap = AttBool(x, "wrap", False)
            Return t
        End Function

        ''' <summary>"family,size[,bold italic underline strikeout]".</summary>
        Private Shared Function ParseFont(ByVal v As String) As Font
            Dim p = v.Split(","c)
            Dim size As Single = 9
            If p.Length > 1 Then size = Single.Parse(p(1).Trim(), Globalization.CultureInfo.InvariantCulture)
            Dim fs As FontStyle = FontStyle.Regular
            If p.Length > 2 Then
                For Each w In p(2).Split(" "c)
                    If w <> "" Then fs = fs Or CType([Enum].Parse(GetType(FontStyle), w, True), FontStyle)
                Next
            End If
            Return New Font(p(0).Trim(), size, fs)
        End Function

        Private Shared Function Att(ByVal x As XElement, ByVal name As String, ByVal def As String) As String
            Dim a = x.Attribute(name)
            Return If(a Is Nothing, def, a.Value)
        End Function

        Private Shared Function AttInt(ByVal x As XElement, ByVal name As String, ByVal def As Integer) As Integer
            Dim a = x.Attribute(name)
            Return If(a Is Nothing, def, CInt(Double.Parse(a.Value, Globalization.CultureInfo.InvariantCulture)))
        End Function

        Private Shared Function AttBool(ByVal x As XElement, ByVal name As String, ByVal def As Boolean) As Boolean
            Dim a = x.Attribute(name)
            Return If(a Is Nothing, def, a.Value.Trim().ToLowerInvariant() = "true" OrElse a.Value.Trim() = "1")
        End Function

        Private Shared Function AttColor(ByVal x As XElement, ByVal name As String, ByVal def As Color) As Color
            Dim a = x.Attribute(name)
            Return If(a Is Nothing, def, ColorTranslator.FromHtml(a.Value.Trim()))
        End Function

    End Class

End Namespace
