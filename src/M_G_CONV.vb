' Formats dates, numbers and currency amounts as display text, and reads a property by name. Date
' values become compact or slash-separated strings, with the default date shown as empty.
' Eight-digit YYYYMMDD text becomes dash-separated or Korean year/month/day text, optionally with
' a weekday. The currency routine splits a number into three-digit groups and passes each through
' ConvertHundreds, ConvertTens and ConvertDigit to build English words. The module has no fields,
' so no state carries between calls.
Imports System.Windows.Forms

Module M_G_CONV

    '----------------------
    'DATEŢ‹ą
    Public Function DATE2STR(ByVal Value As Date) As String
        Dim sData As String
        If Not IsNothing(Value) Then
            sData = Trim(Value.ToShortDateString)         'DB --->  Screen ShortDateString
            ' The short date string follows the current culture; removing "-" and "/" leaves only
            ' digits, so 2014-10-10 under a year-first culture becomes "20141010".
            sData = sData.Replace("-", "")
            sData = sData.Replace("/", "")
            ' This matches the default Date value only when the culture's short pattern is
            ' year-first with two-digit month and day; in that case the result is "".
            If sData = "00010101" Then
                DATE2STR = ""
            Else
                DATE2STR = sData
            End If
        Else
            DATE2STR = ""
        End If


    End Function

    Public Function DATE2STR2(ByVal Value As Date) As String     'SQL ŔÔ·Â˝Ă 2014/10/10 
        Dim sData As String
        If Not IsNothing(Value) Then
            sData = Trim(Value.ToShortDateString)                '2014-10-10         DB --->  Screen ShortDateString
            ' Year, month and day are formatted one by one, so 2014-10-10 becomes 2014/10/10 under
            ' any culture, and the default date 0001/01/01 gives "".
            sData = Format(Value, "yyyy") & "/" & Format(Value, "MM") & "/" & Format(Value, "dd")
            If sData = "0001/01/01" Then
                DATE2STR2 = ""
            Else
                DATE2STR2 = sData
            End If
        Else
            DATE2STR2 = ""
        End If


    End Function
    Public Function STR2DATE(ByVal Text As String, Optional ByVal Mask As String = "") As Date

        '20041102 -------> 2004-11-02
        'ąÝµĺ˝Ă YYYYMMDD łŻÂĄ Çü˝Ä  

        Dim sSTR As String = ""
        ' Removing separators and spaces reduces "2004/11/02", "2004-11-02" and "2004 11 02" to
        ' the same "20041102".
        Text = Text.Replace("/", "")
        Text = Text.Replace("-", "")
        Text = Text.Replace(" ", "")

        ' Only an eight-character result is rebuilt, so "20041102" gives "2004-11-02"; any other
        ' length leaves sSTR empty, and the characters are not checked to be digits.
        If Text.Length = 8 Then
            sSTR = Mid(Text, 1, 4) & "-"
            sSTR = sSTR & Mid(Text, 5, 2) & "-"
            sSTR = sSTR & Mid(Text, 7, 2)
        End If

        ' The mask is applied only to a non-empty result and only when a mask was given.
        If sSTR <> "" And Mask <> "" Then sSTR = Format(sSTR, Mask) 'ё¶˝şĹ©¸¦ ŔŻÁöÇϱâ Ŕ§ÇŘ Ăß°ˇ

        Return sSTR
    End Function

    Public Function DATE2STRINGDATE(ByVal Text As String, Optional ByVal Mask As String = "") As String
        Dim sSTR As String = ""
        ' The original text, separators included, must be parseable by CDate; if it is not, CDate
        ' throws before any output is built.
        Dim d As Date = CDate(Text)   '¸¸ľŕ 20041102ŔĚ ľĆ´Ď¶ó 2004-11-02 ąÝČŻµÇ´Â °ćżěŔÓ
        Text = Text.Replace("/", "")
        Text = Text.Replace("-", "")
        Text = Text.Replace(" ", "")

        If Text.Length = 8 Then
            ' For example "2004-11-02" becomes "2004년 11월 02일 " here, and the weekday is appended
            ' next.
            sSTR = Mid(Text, 1, 4) & "년 "
            sSTR = sSTR & Mid(Text, 5, 2) & "월 "
            sSTR = sSTR & Mid(Text, 7, 2) & "일 "
            ' "dddd" yields the full weekday name in the current culture.
            sSTR = sSTR & Format(d, "dddd")         '2008May7
        End If

        If sSTR <> "" And Mask <> "" Then sSTR = Format(sSTR, Mask) 'ё¶˝şĹ©¸¦ ŔŻÁöÇϱâ Ŕ§ÇŘ Ăß°ˇ

        Return sSTR
    End Function
    Public Function STR2DATE_KOR(ByVal Text As String, Optional ByVal Mask As String = "") As String
        '20041102 -------> 2004-11-02
        'ąÝµĺ˝Ă YYYYMMDD łŻÂĄ Çü˝Ä  

        Dim sSTR As String = ""
        Text = Text.Replace("/", "")
        Text = Text.Replace("-", "")
        Text = Text.Replace(" ", "")

        ' Eight digits give year, month and day, e.g. "20041102" becomes "2004년 11월 02일"; six
        ' digits such as "200411" give only "2004년 11월 ".
        If Text.Length = 8 Then
            sSTR = Mid(Text, 1, 4) & "년 "
            sSTR = sSTR & Mid(Text, 5, 2) & "월 "
            sSTR = sSTR & Mid(Text, 7, 2) & "일"
        ElseIf Text.Length = 6 Then
            sSTR = Mid(Text, 1, 4) & "년 "
            sSTR = sSTR & Mid(Text, 5, 2) & "월 "
            DateSerial(CInt(Mid(Text, 1, 4)), CInt(Mid(Text, 5, 2)), CInt("01"))       '2008Jun12 ´őÇϱâĽÖĽúżë
        End If

        If sSTR <> "" And Mask <> "" Then sSTR = Format(sSTR, Mask) 'ё¶˝şĹ©¸¦ ŔŻÁöÇϱâ Ŕ§ÇŘ Ăß°ˇ

        Return sSTR
    End Function


    Public Function DATE2STRINGDATE2(ByVal Text As String, Optional ByVal Mask As String = "") As String
        Dim sSTR As String = ""

        Text = Text.Replace("/", "")
        Text = Text.Replace("-", "")
        Text = Text.Replace(" ", "")

        If Text.Length = 8 Then
            sSTR = Mid(Text, 1, 4) & "년 "
            sSTR = sSTR & Mid(Text, 5, 2) & "월 "
            sSTR = sSTR & Mid(Text, 7, 2) & "일 "
            ' The digits are rebuilt as yyyy-MM-dd, parsed, and the full weekday name is matched
            ' against the Korean names. For example, 20100514 is a Friday, so "(금)" is appended to
            ' give "2010년 05월 14일 (금)". Under a culture with other weekday names, no Case matches
            ' and nothing is appended.
            Select Case Format(CDate(Mid(Text, 1, 4) & "-" & Mid(Text, 5, 2) & "-" & Mid(Text, 7, 2)), "dddd")  '2010May14
                Case "일요일" : sSTR = sSTR & "(일)"
                Case "월요일" : sSTR = sSTR & "(월)"
                Case "화요일" : sSTR = sSTR & "(화)"
                Case "수요일" : sSTR = sSTR & "(수)"
                Case "목요일" : sSTR = sSTR & "(목)"
                Case "금요일" : sSTR = sSTR & "(금)"
                Case "토요일" : sSTR = sSTR & "(토)"
            End Select

        End If

        If sSTR <> "" And Mask <> "" Then sSTR = Format(sSTR, Mask) 'ё¶˝şĹ©¸¦ ŔŻÁöÇϱâ Ŕ§ÇŘ Ăß°ˇ

        Return sSTR
    End Function
    '////////////////////////////////////////////////////////////////////////////////////
    'ĹŘ˝şĆ®ą®ŔÚ¸¦ ĽýŔÚ·Î ąŮ˛ăÁř´Ů.
    '////////////////////////////////////////////////////////////////////////////////////
    Public Function OBJ2MASK(ByVal Value As Object, _
                          Optional ByVal Style As String = "") As String

        Dim ReturnData As String
        Dim vData As Double

        ' The value is trimmed as text first. Numeric text with a Style is formatted through
        ' Double, so "1234.5" with "#,##0.00" gives "1,234.50". Non-numeric text, or a missing
        ' Style, returns the trimmed text.
        Value = Trim(CStr(Value))
        If IsNumeric(Value) Then
            If Style <> "" Then
                vData = CDbl(Value)
                ReturnData = Format(vData, Style)
            Else
                ReturnData = CStr(Value)
            End If
        Else
            ReturnData = CStr(Value)
        End If
        Return ReturnData
    End Function

    ''' <summary>
    ''' Parameters are untyped Objects. Money selects "USD" wording with dollars and cents, or "VND"
    ''' wording for the whole part only.
    ''' </summary>
    Public Function ConvertCurrencyToString(ByVal MyNumber, ByVal Money)
        ' USA Dollar between 0 and 999999999999
        ' VND under 999999999999999
        Dim Dollars, Cents, Temp, Digits, VND
        Dim DecimalPlace, Count
        Dim rtnStr

        ' Index is the three-digit group number counted from the right. Place(1) is never set, so
        ' the lowest group gets no suffix.
        Dim Place(9) As Object '
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "
        ' String representation of amount.
        MyNumber = Trim(Str(MyNumber))
        ' Position of decimal place 0 if none.
        DecimalPlace = InStr(MyNumber, ".")
        ' Convert cents and set MyNumber to dollar amount.
        If DecimalPlace > 0 Then
            ' The fraction is padded with "00" and cut to two digits, so ".5" becomes "50" ("Fifty
            ' ") and ".05" becomes "05", which ConvertTens turns into "Five".
            Cents = ConvertTens(Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2))
            MyNumber = Trim(Left(MyNumber, DecimalPlace - 1))
        End If

        Count = 1
        ' Each pass takes the rightmost three digits. For 1234567 the groups are "567", "234" and
        ' "1", giving "One Million Two Hundred Thirty Four Thousand Five Hundred Sixty Seven".
        Do While MyNumber <> ""
            Temp = ConvertHundreds(Right(MyNumber, 3))
            If Money = "USD" Then
                ' An all-zero group yields no text and is skipped with its suffix, so 1000000
                ' gives "One Million ".
                If Temp <> "" Then Dollars = Temp & Place(Count) & Dollars
            Else
                If Money = "VND" Then
                    If Temp <> "" Then VND = Temp & Place(Count) & VND
                End If

            End If
            If Len(MyNumber) > 3 Then
                MyNumber = Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If

            Count = Count + 1
        Loop
        If Money = "USD" Then

            ' When every group is zero, Dollars is never assigned; it then compares equal to ""
            ' and becomes "No Dollars".
            Select Case Dollars
                Case ""
                    Dollars = "No Dollars"
                Case "One"
                    Dollars = "One Dollar"
                Case Else
                    Dollars = Dollars & " Dollars"
            End Select
            Select Case Cents
                Case ""
                    Cents = " And No Cents"
                Case "One"
                    Cents = " And One Cent"
                Case Else
                    Cents = " And " & Cents & " Cents"
            End Select

            rtnStr = Dollars & Cents


        Else
            ' Any Money code other than USD or VND leaves rtnStr unassigned, so the function
            ' returns Nothing.
            If Money = "VND" Then
                rtnStr = VND & " VND"
            End If
        End If


        ConvertCurrencyToString = rtnStr
    End Function

    ' Converts a number from 100-999 into text
    Private Function ConvertHundreds(ByVal MyNumber)
        Dim Result, Tens, Hundreds

        ' Exit if there is nothing to convert.
        If Val(MyNumber) = 0 Then Exit Function

        ' Append leading zeros to number.
        MyNumber = Right("000" & MyNumber, 3)

        ' Do we have a hundreds place digit to convert?
        If Left(MyNumber, 1) <> "0" Then
            Hundreds = ConvertDigit(Left(MyNumber, 1)) & " Hundred "
        End If

        ' Do we have a tens place digit to convert?
        If Mid(MyNumber, 2, 1) <> "0" Then
            ' A nonzero tens digit sends the last two digits to ConvertTens; otherwise only the
            ' ones digit is converted, so "105" gives "One Hundred Five".
            Tens = ConvertTens(Mid(MyNumber, 2))
        Else
            ' If not, then convert the ones place digit.
            Tens = ConvertDigit(Mid(MyNumber, 3))
        End If

        Result = Trim(Hundreds & Tens)
        ConvertHundreds = Result
    End Function

    ' Converts a number from 10 to 99 into text.
    Private Function ConvertTens(ByVal MyTens)
        Dim Result

        ' Is value between 10 and 19?
        If Val(Left(MyTens, 1)) = 1 Then
            Select Case Val(MyTens)
                Case 10 : Result = "Ten"
                Case 11 : Result = "Eleven"
                Case 12 : Result = "Twelve"
                Case 13 : Result = "Thirteen"
                Case 14 : Result = "Fourteen"
                Case 15 : Result = "Fifteen"
                Case 16 : Result = "Sixteen"
                Case 17 : Result = "Seventeen"
                Case 18 : Result = "Eighteen"
                Case 19 : Result = "Nineteen"
            End Select
        Else ' .. otherwise it's between 20 and 99.
            ' A leading "0", as from cents "05", matches no Case, so only the ones word is
            ' returned.
            Select Case Val(Left(MyTens, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
            End Select
            ' Convert ones place digit.
            Result = Result & ConvertDigit(Right(MyTens, 1))
        End If

        ConvertTens = Result
    End Function

    ' Converts a number from 1 to 9 into text.
    Private Function ConvertDigit(ByVal MyDigit)
        ' Zero or a non-digit returns "", so a trailing zero in "20" adds no word.
        Select Case Val(MyDigit)
            Case 1 : ConvertDigit = "One"
            Case 2 : ConvertDigit = "Two"
            Case 3 : ConvertDigit = "Three"
            Case 4 : ConvertDigit = "Four"
            Case 5 : ConvertDigit = "Five"
            Case 6 : ConvertDigit = "Six"
            Case 7 : ConvertDigit = "Seven"
            Case 8 : ConvertDigit = "Eight"
            Case 9 : ConvertDigit = "Nine"
            Case Else : ConvertDigit = ""
        End Select
    End Function

    Public Function FindByName(Of T)(targetClass As Object, name As String) As T
        ' °´Ă¼żˇĽ­ ÇŃąřŔÇ ´ÜĽř ĆĐ˝ş·Î Field¸¦ ÂŁľĆł˝ »Ó, ŔĚ ¸®ĹĎł»żë¸¸ Ä³˝ş˝ĂÄŃąö¸°´Ů
        Dim property_info = targetClass.[GetType]().GetProperty(name, System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)

        If property_info IsNot Nothing Then
            ' DirectCast throws when the stored value is not of type T.
            Return DirectCast(property_info.GetValue(targetClass, Nothing), T)
        End If

        ' When no property matches, the default value of T is returned.
        Return Nothing
    End Function
End Module
