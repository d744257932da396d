''' <summary>
''' String helpers: splitting the lookup dialogs' answers ("STNO^(PONO)", "[CODE] NAME") and the
''' ";"-separated option lists.
''' </summary>
Module M_G_STRING

    ''' <summary>
    ''' Splits a style answer on Sep: "S100^(77)" gives {"S100", "77)"}. Text without Sep gives one
    ''' part.
    ''' </summary>
    Public Function GET_SPLIT_STYLE(ByVal Data As String, Optional ByVal Sep As String = "^(") As String()
        Return Split(If(Data, ""), Sep)
    End Function

    ''' <summary>
    ''' Splits Data on Sep.
    ''' </summary>
    Public Function GET_SPLIT2(ByVal Data As String, ByVal Sep As String) As String()
        Return Split(If(Data, ""), Sep)
    End Function

    ''' <summary>
    ''' Part Index (from 0) of List split on Sep; "" when there is no such part.
    ''' </summary>
    Public Function GET_SPLIT(ByVal List As String, ByVal Index As Integer, ByVal Sep As String) As String
        Dim arr() As String = Split(If(List, ""), Sep)
        If Index < 0 Or Index > UBound(arr) Then Return ""
        Return arr(Index)
    End Function

    ''' <summary>
    ''' Drops the bracket and separator symbols of a lookup answer: "77)" gives "77".
    ''' </summary>
    Public Function REPLACE_SYMBOL2(ByVal Text As String) As String
        Dim sData As String = If(Text, "")
        For Each s As String In New String() {"^", "(", ")", "[", "]", ";"}
            sData = sData.Replace(s, "")
        Next
        Return Trim(sData)
    End Function

    ''' <summary>
    ''' Takes a part of a lookup answer "[CODE] NAME". With two different delimiters it is the text
    ''' between them, (s, 6, "[", "]") giving CODE; with the same delimiter twice it is the text
    ''' after it, (s, 0, "]", "]") giving NAME. When D2 does not follow D1, Length characters after
    ''' D1 are taken; without D1 the trimmed text is returned.
    ''' </summary>
    Public Function STR2CODE(ByVal Text As String, ByVal Length As Integer, ByVal D1 As String, ByVal D2 As String) As String
        Dim sData As String = If(Text, "")
        Dim p1 As Integer = InStr(sData, D1)
        If p1 = 0 Then Return Trim(sData)

        If D1 = D2 Then Return Trim(Mid(sData, p1 + Len(D1)))

        Dim p2 As Integer = InStr(p1 + Len(D1), sData, D2)
        If p2 = 0 Then Return Trim(Mid(sData, p1 + Len(D1), Length))
        Return Trim(Mid(sData, p1 + Len(D1), p2 - p1 - Len(D1)))
    End Function

    ''' <summary>
    ''' The grouping column label of a report title: 벤더별, 바이어별, 부서별, 업체별 or 공정별.
    ''' A title with none of them leaves ColText as it is.
    ''' </summary>
    Public Sub SETTING_COL_TEXT(ByVal Title As String, ByRef ColText() As String)
        For Each s As String In New String() {"벤더", "바이어", "부서", "업체", "공정"}
            If InStr(Title, s & "별") >= 1 Then
                ColText = New String() {s}
                Exit Sub
            End If
        Next
    End Sub

End Module
