' Stand-in for FarPoint Spread for Windows Forms: FarPoint.CalcEngine, the formula evaluation of
' a sheet. The program's formulas are sums of COUNTA over A1 references: ranges (D5:Y5) and
' lists (D5,E5), e.g. "COUNTA(I5:BP5) +COUNTA(F5)".

Namespace FarPoint.CalcEngine

    Friend Module Formulas

        ''' <summary>The result of a formula on a sheet area: a sum or difference of terms, each a
        ''' number or COUNTA(...); "#NAME?" for anything else.</summary>
        Friend Function Evaluate(ByVal store As FarPoint.Win.Spread.CellStore, ByVal formula As String) As Object
            Dim f As String = formula.Trim().TrimStart("="c)
            Dim total As Double = 0, sign As Integer = 1, depth As Integer = 0, start As Integer = 0
            For i = 0 To f.Length
                Dim ch As Char = If(i < f.Length, f(i), "+"c)
                If ch = "("c Then depth += 1
                If ch = ")"c Then depth -= 1
                If depth = 0 AndAlso (ch = "+"c OrElse ch = "-"c) Then
                    Dim t As String = f.Substring(start, i - start).Trim()
                    ' A sign at the very start has no term before it.
                    If t <> "" OrElse i = f.Length Then
                        Dim v = Term(store, t)
                        If Not v.HasValue Then Return "#NAME?"
                        total += sign * v.Value
                    End If
                    sign = If(ch = "-"c, -1, 1)
                    start = i + 1
                End If
            Next
            Return total
        End Function

        ''' <summary>The formula copied rows and columns away: its A1 references move with it, a part
        ''' behind "$" stays, as when the sheet copies a range.</summary>
        Friend Function Offset(ByVal formula As String, ByVal rows As Integer, ByVal columns As Integer) As String
            If String.IsNullOrEmpty(formula) OrElse (rows = 0 AndAlso columns = 0) Then Return formula
            Return Text.RegularExpressions.Regex.Replace(formula, "(?<![A-Za-z0-9_])(\$?)([A-Z]{1,3})(\$?)([0-9]+)(?![A-Za-z0-9_(])",
                Function(m)
                    Dim c As Integer = 0
                    For Each ch In m.Groups(2).Value
                        c = c * 26 + (AscW(ch) - AscW("A"c) + 1)
                    Next
                    If m.Groups(1).Value = "" Then c += columns
                    Dim r As Integer = CInt(m.Groups(4).Value) + If(m.Groups(3).Value = "", rows, 0)
                    Dim name As String = ""
                    While c > 0
                        name = ChrW(AscW("A"c) + (c - 1) Mod 26) & name : c = (c - 1) \ 26
                    End While
                    Return m.Groups(1).Value & name & m.Groups(3).Value & r
                End Function)
        End Function

        Private Function Term(ByVal store As FarPoint.Win.Spread.CellStore, ByVal t As String) As Double?
            Dim n As Double
            If Double.TryParse(t, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, n) Then Return n
            Dim open As Integer = t.IndexOf("("c)
            If open <= 0 OrElse Not t.EndsWith(")") Then Return Nothing
            If t.Substring(0, open).Trim().ToUpperInvariant() <> "COUNTA" Then Return Nothing
            Dim count As Integer = 0
            For Each a In t.Substring(open + 1, t.Length - open - 2).Split(","c)
                Dim r1, c1, r2, c2 As Integer
                If Not ParseRange(a, r1, c1, r2, c2) Then Return Nothing
                For r = r1 To r2
                    For c = c1 To c2
                        Dim d = store.CellOf(r, c, False)
                        If d IsNot Nothing AndAlso d.HasData() Then count += 1
                    Next
                Next
            Next
            Return count
        End Function

        ''' <summary>"D5" or "D5:Y5" (with or without $) as zero-based first and last row and column.</summary>
        Private Function ParseRange(ByVal text As String, ByRef r1 As Integer, ByRef c1 As Integer, ByRef r2 As Integer, ByRef c2 As Integer) As Boolean
            Dim parts = text.Split(":"c)
            If parts.Length > 2 OrElse Not ParseCell(parts(0), r1, c1) Then Return False
            If parts.Length = 1 Then
                r2 = r1 : c2 = c1
            ElseIf Not ParseCell(parts(1), r2, c2) Then
                Return False
            End If
            If r2 < r1 Then Dim t = r1 : r1 = r2 : r2 = t
            If c2 < c1 Then Dim t = c1 : c1 = c2 : c2 = t
            Return True
        End Function

        Private Function ParseCell(ByVal text As String, ByRef row As Integer, ByRef column As Integer) As Boolean
            Dim s As String = text.Replace("$", "").Trim().ToUpperInvariant()
            Dim i As Integer = 0
            column = 0
            While i < s.Length AndAlso s(i) >= "A"c AndAlso s(i) <= "Z"c
                column = column * 26 + (AscW(s(i)) - AscW("A"c) + 1)
                i += 1
            End While
            If i = 0 OrElse i = s.Length OrElse Not Integer.TryParse(s.Substring(i), row) OrElse row < 1 Then Return False
            column -= 1 : row -= 1
            Return True
        End Function

    End Module

End Namespace
