''' <summary>
''' Provides helpers for a Windows Forms program: reading a text file into one string, saving a
''' combo box's item list to a file and loading it back, selecting a combo item from a number stored
''' in a file, and turning Korean interface words into Vietnamese or English display text according
''' to Pub.NAT. Every file helper uses the Visual Basic numbered-file API in the same order: take a
''' number from FreeFile, open, read or write line by line, then close. WRITE_FROM_CBO and
''' READ_TO_CBO form a pair: WriteLine stores each item in quotes, and READ_TO_CBO strips them when
''' it adds the items back. Each function catches its own exceptions, passes them to MsgLogBox and
''' returns a failure value (an empty string, False or the input word) instead of throwing.
''' </summary>
Module M_G_FILE

    ''' <summary>
    ''' Returns the whole text of FileName, with every line rejoined by vbCrLf, so a non-empty
    ''' result always ends in vbCrLf. A missing file, an empty file and a failed read all give an
    ''' empty string, so a caller cannot tell these cases apart from the result alone.
    ''' </summary>
    Public Function READ_TO_STR(FileName As String) As String

        Dim WhatNum As Integer = 0
        Dim READ_ALL As String = ""
        Try
            ' Checking first avoids opening a missing file, which would throw in Input mode. The
            ' early return gives the same empty string as the Catch block.
            If System.IO.File.Exists(FileName) = False Then
                Return ""
            End If
            ' FreeFile gives the next unused Visual Basic file number. The same number must be
            ' passed to every later FileOpen, EOF, LineInput and FileClose call on this file.
            WhatNum = FreeFile()
            FileOpen(WhatNum, FileName, OpenMode.Input)
            ' EOF is tested before each read, so an empty file skips the loop and returns an empty
            ' string. Example: a file holding the lines A and B returns "A" & vbCrLf & "B" &
            ' vbCrLf, even when the last line had no break of its own.
            While Not EOF(WhatNum)
                READ_ALL = READ_ALL & LineInput(WhatNum) & vbCrLf

            End While
            ' Closing before the return frees the file number for the next FreeFile caller.
            FileClose(WhatNum)
            Return READ_ALL

        Catch ex As Exception
            ' The caller gets an empty string here, the same value as for a missing file.
            MsgLogBox(ex)
            Return ""

        End Try
    End Function

    '-----------------------------------------------------------
    ''' <summary>
    ''' Convert The Word of language to defined Language
    ''' </summary>
    ''' <param name="LANGUAGE"></param>
    ''' <returns></returns>
    '-----------------------------------------------------------
    Public Function WORDCONV_LAN(LANGUAGE As String) As String

        ' Pub.NAT picks the table. Values 1 and 2 match only the whole input against a short list.
        ' Value 3 first replaces Korean fragments anywhere in the text and then checks whole-text
        ' entries. Value 4 and any unlisted value return the input unchanged. LANGUAGE is passed
        ' ByVal, so the replacements made in case 3 never change the caller's string.
        Try


            ' Seeding the result with the input means a word with no matching entry comes back as
            ' given. Example: with Pub.NAT = 1, an input of XYZ returns XYZ.
            WORDCONV_LAN = LANGUAGE

            Select Case (Pub.NAT)
                Case 1 'Vietnam
                    '-----------------------------------------------------------
                    ' 기존 베트남어로 컨버젼리턴
                    '-----------------------------------------------------------
                    '-----------------------------------------------------------
                    ' 호수 
                    '-----------------------------------------------------------
                    If LANGUAGE = "동" Then WORDCONV_LAN = "COT"
                    ' None of these Ifs has an Else or an exit, so every line is tested in turn.
                    ' The equality is a whole-string match: 동 converts, but 1동 or a version with a
                    ' leading space is left as it is.
                    If LANGUAGE = "렉" Then WORDCONV_LAN = "XE CHUA"
                    If LANGUAGE = "구르마" Then WORDCONV_LAN = "XE DAY"
                    If LANGUAGE = "파레트" Then WORDCONV_LAN = "PALLET"
                    ' A match here makes the result an empty string, so this word drops out of the
                    ' label instead of being translated.
                    If LANGUAGE = "호기" Then WORDCONV_LAN = ""

                    '-----------------------------------------------------------
                    ' 현장및창고
                    '-----------------------------------------------------------
                    If LANGUAGE = "원사창고" Then WORDCONV_LAN = "KHO SOI"
                    If LANGUAGE = "편직현장" Then WORDCONV_LAN = "XUONG DET"
                    If LANGUAGE = "검단현장" Then WORDCONV_LAN = "KIEM HANG DET"
                    ' Two different keys, 편직현장 and RND현장, give the same output text, so the Korean
                    ' word cannot be recovered from the result.
                    If LANGUAGE = "RND현장" Then WORDCONV_LAN = "XUONG DET"

                    If LANGUAGE = "생지창고" Then WORDCONV_LAN = "KHO VAI MOC"
                    If LANGUAGE = "염색준비현장" Then WORDCONV_LAN = "CHUAN BI NHUOM"
                    If LANGUAGE = "프리텐타현장" Then WORDCONV_LAN = "XUONG SETTING"
                    If LANGUAGE = "염색현장" Then WORDCONV_LAN = "XUONG NHUOM"
                    If LANGUAGE = "나염현장" Then WORDCONV_LAN = "XUONG IN"
                    If LANGUAGE = "텐타현장" Then WORDCONV_LAN = "XUONG TENTER"
                    If LANGUAGE = "튜브컴팩현장" Then WORDCONV_LAN = "XUONG TUBE"
                    If LANGUAGE = "덤블컴팩현장" Then WORDCONV_LAN = "XUONG TUMBLE"
                    If LANGUAGE = "검사현장" Then WORDCONV_LAN = "XUONG KIEM HANG"

                    If LANGUAGE = "색지창고" Then WORDCONV_LAN = "KHO THANH PHAM"
                    ' 월 converts only when it is the entire input. A longer text such as 3월
                    ' matches nothing in cases 1 and 2 and is returned unchanged.
                    If LANGUAGE = "월" Then WORDCONV_LAN = "THANG"

                ' Case 2 holds the same word pairs as case 1, so the two settings give identical
                ' results. A change to one list does not reach the other, and both must be edited
                ' to keep them alike.
                Case 2
                    '-----------------------------------------------------------
                    ' 변경된 베트남어로 컨버젼리턴 Translate완료 
                    '-----------------------------------------------------------
                    '-----------------------------------------------------------
                    ' 호수 
                    '-----------------------------------------------------------
                    If LANGUAGE = "동" Then WORDCONV_LAN = "COT"
                    If LANGUAGE = "렉" Then WORDCONV_LAN = "XE CHUA"
                    If LANGUAGE = "구르마" Then WORDCONV_LAN = "XE DAY"
                    If LANGUAGE = "파레트" Then WORDCONV_LAN = "PALLET"
                    If LANGUAGE = "호기" Then WORDCONV_LAN = ""

                    '-----------------------------------------------------------
                    ' 현장및창고
                    '-----------------------------------------------------------
                    If LANGUAGE = "원사창고" Then WORDCONV_LAN = "KHO SOI"
                    If LANGUAGE = "편직현장" Then WORDCONV_LAN = "XUONG DET"
                    If LANGUAGE = "검단현장" Then WORDCONV_LAN = "KIEM HANG DET"
                    If LANGUAGE = "RND현장" Then WORDCONV_LAN = "XUONG DET"

                    If LANGUAGE = "생지창고" Then WORDCONV_LAN = "KHO VAI MOC"
                    If LANGUAGE = "염색준비현장" Then WORDCONV_LAN = "CHUAN BI NHUOM"
                    If LANGUAGE = "프리텐타현장" Then WORDCONV_LAN = "XUONG SETTING"
                    If LANGUAGE = "염색현장" Then WORDCONV_LAN = "XUONG NHUOM"
                    If LANGUAGE = "나염현장" Then WORDCONV_LAN = "XUONG IN"
                    If LANGUAGE = "텐타현장" Then WORDCONV_LAN = "XUONG TENTER"
                    If LANGUAGE = "튜브컴팩현장" Then WORDCONV_LAN = "XUONG TUBE"
                    If LANGUAGE = "덤블컴팩현장" Then WORDCONV_LAN = "XUONG TUMBLE"
                    If LANGUAGE = "검사현장" Then WORDCONV_LAN = "XUONG KIEM HANG"

                    If LANGUAGE = "색지창고" Then WORDCONV_LAN = "KHO THANH PHAM"
                    If LANGUAGE = "월" Then WORDCONV_LAN = "THANG"

                ' Case 3 works on LANGUAGE in two passes. First every listed Korean fragment found
                ' anywhere in the text is replaced in place; then the result is checked against
                ' whole-word entries. Order matters throughout, because each replacement sees the
                ' output of all the earlier ones.
                Case 3

                    '-----------------------------------------------------------
                    ' 추가된 베트남어로 컨버젼리턴 Translate완료
                    '-----------------------------------------------------------
                    If InStr(LANGUAGE, "사종.조직 및 원단명") >= 1 Then LANGUAGE = Replace(LANGUAGE, "사종.조직 및 원단명", "Loại sợi, loại vải, tên vải")
                    ' The two-word phrases are replaced whole before the separate 본작업, 정작지 and 가작지
                    ' entries below can split them. Otherwise 본작업 정작지 would become Hàng thường đã
                    ' duyệt from two separate replacements.
                    If InStr(LANGUAGE, "본작업 정작지") >= 1 Then LANGUAGE = Replace(LANGUAGE, "본작업 정작지", "Đơn hàng thường đã duyệt")
                    If InStr(LANGUAGE, "본작업 가작지") >= 1 Then LANGUAGE = Replace(LANGUAGE, "본작업 가작지", "Đơn hàng thường dự kiến")

                    ' Three spellings of the same name, which differ in the prefix character and
                    ' spacing, are each replaced so that all of them give the same English text.
                    If InStr(LANGUAGE, "㈜한빛텍스타일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "㈜한빛텍스타일", "Hanbit Textile")
                    If InStr(LANGUAGE, "㈜ 한빛텍스타일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "㈜ 한빛텍스타일", "Hanbit Textile")
                    If InStr(LANGUAGE, "(주)한빛텍스타일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "(주)한빛텍스타일", "Hanbit Textile")


                    ' 납기잔여일 is replaced whole here. If the shorter 납기 and 일 entries further down
                    ' ran first, the same input would become Ngày đáo잔여ngày.
                    If InStr(LANGUAGE, "납기잔여일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "납기잔여일", "Ngày giao hàng")
                    If InStr(LANGUAGE, "설비목표량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "설비목표량", "Số lượng mục tiêu cơ sở")
                    If InStr(LANGUAGE, "원자재구매팀") >= 1 Then LANGUAGE = Replace(LANGUAGE, "원자재구매팀", "B.p thu mua nguyên liệu")

                    If InStr(LANGUAGE, "스타일개수") >= 1 Then LANGUAGE = Replace(LANGUAGE, "스타일개수", "Style count")
                    If InStr(LANGUAGE, "스타일번호") >= 1 Then LANGUAGE = Replace(LANGUAGE, "스타일번호", "Số Style")
                    If InStr(LANGUAGE, "디테일여부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "디테일여부", "DETAIL")
                    If InStr(LANGUAGE, "잔량납기현황") >= 1 Then LANGUAGE = Replace(LANGUAGE, "잔량납기현황", "Tình trạng giao hàng còn lại")
                    If InStr(LANGUAGE, "작지 입고량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "작지 입고량", "Số lượng nhập kho theo chỉ thị làm việc")
                    If InStr(LANGUAGE, "추가 레포트") >= 1 Then LANGUAGE = Replace(LANGUAGE, "추가 레포트", "Báo cáo bổ sung")
                    If InStr(LANGUAGE, "검색일자") >= 1 Then LANGUAGE = Replace(LANGUAGE, "검색일자", "Ngày tìm kiếm")
                    If InStr(LANGUAGE, "과부족량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "과부족량", "Số lượng Vượt quá.Thiếu")
                    If InStr(LANGUAGE, "납기조건") >= 1 Then LANGUAGE = Replace(LANGUAGE, "납기조건", "Điều kiện giao hàng")
                    If InStr(LANGUAGE, "디자인NO") >= 1 Then LANGUAGE = Replace(LANGUAGE, "디자인NO", "Số thiết kế")
                    If InStr(LANGUAGE, "세부여부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "세부여부", "Chi tiết")
                    If InStr(LANGUAGE, "사업본부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "사업본부", "Trụ sở kinh doanh")
                    If InStr(LANGUAGE, "오더잔량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "오더잔량", "Số lượng còn lại của đơn hàng")
                    If InStr(LANGUAGE, "임가공부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "임가공부", "của bộ phận gia công")
                    If InStr(LANGUAGE, "잔량납기") >= 1 Then LANGUAGE = Replace(LANGUAGE, "잔량납기", "Thời gian còn lại")
                    If InStr(LANGUAGE, "조회기간") >= 1 Then LANGUAGE = Replace(LANGUAGE, "조회기간", "Thời gian tìm kiếm")
                    If InStr(LANGUAGE, "작업기준") >= 1 Then LANGUAGE = Replace(LANGUAGE, "작업기준", "Tiêu chuẩn làm việc")
                    If InStr(LANGUAGE, "작업구분") >= 1 Then LANGUAGE = Replace(LANGUAGE, "작업구분", "Phân loại công việc")
                    ' 작업구분 and 작지구분 sit above the general 구분 entry so that each is translated as
                    ' one term. With 구분 first, 작업구분 would become 작업Phân loại.
                    If InStr(LANGUAGE, "작지구분") >= 1 Then LANGUAGE = Replace(LANGUAGE, "작지구분", "Phân loại công việc")

                    If InStr(LANGUAGE, "오더번호") >= 1 Then LANGUAGE = Replace(LANGUAGE, "오더번호", "Số đơn hàng")
                    ' 영업부서 must be replaced before the shorter 영업부 entry. Otherwise 영업부 would
                    ' match first and leave Phòng kinh doanh서.
                    If InStr(LANGUAGE, "영업부서") >= 1 Then LANGUAGE = Replace(LANGUAGE, "영업부서", "Phòng kinh doanh")
                    If InStr(LANGUAGE, "영업1부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "영업1부", "B.p sale 1")
                    If InStr(LANGUAGE, "영업2부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "영업2부", "B.p sale 2")
                    If InStr(LANGUAGE, "영업3부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "영업3부", "B.p sale 3")
                    If InStr(LANGUAGE, "영업4부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "영업4부", "B.p sale 4")
                    If InStr(LANGUAGE, "영업9부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "영업9부", "B.p sale 9")
                    If InStr(LANGUAGE, "완성순번") >= 1 Then LANGUAGE = Replace(LANGUAGE, "완성순번", "Số thứ tự hoàn thành")
                    If InStr(LANGUAGE, "조정일자") >= 1 Then LANGUAGE = Replace(LANGUAGE, "조정일자", "Ngày điều chỉnh")
                    If InStr(LANGUAGE, "처음납기") >= 1 Then LANGUAGE = Replace(LANGUAGE, "처음납기", "Giao hàng lần đầu tiên")
                    If InStr(LANGUAGE, "최종납기") >= 1 Then LANGUAGE = Replace(LANGUAGE, "최종납기", "Giao hàng lần cuối cùng")
                    ' 가작지 must run before the later 작지 entry, which would otherwise leave 가công
                    ' việc.
                    If InStr(LANGUAGE, "가작지") >= 1 Then LANGUAGE = Replace(LANGUAGE, "가작지", "dự kiến")
                    ' 납기일 must be replaced before 납기. Otherwise it would first become Ngày đáo일
                    ' and then, through the single 일 entry, Ngày đáongày.
                    If InStr(LANGUAGE, "납기일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "납기일", "Ngày đáo hạn")
                    If InStr(LANGUAGE, "담당자") >= 1 Then LANGUAGE = Replace(LANGUAGE, "담당자", "Người phụ trách")
                    If InStr(LANGUAGE, "등록일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "등록일", "Ngày đăng ký")
                    If InStr(LANGUAGE, "바이어") >= 1 Then LANGUAGE = Replace(LANGUAGE, "바이어", "Buyer")
                    If InStr(LANGUAGE, "본작업") >= 1 Then LANGUAGE = Replace(LANGUAGE, "본작업", "Hàng thường")
                    If InStr(LANGUAGE, "부가세") >= 1 Then LANGUAGE = Replace(LANGUAGE, "부가세", "VAT")
                    If InStr(LANGUAGE, "임가공") >= 1 Then LANGUAGE = Replace(LANGUAGE, "임가공", "Gia công")

                    ' 입고량 is handled before the single-character 량 entry at the end, which would
                    ' otherwise give 입고Số lượng.
                    If InStr(LANGUAGE, "입고량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "입고량", "Số lượng nhập kho")

                    If InStr(LANGUAGE, "영업부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "영업부", "Phòng kinh doanh")
                    If InStr(LANGUAGE, "영업팀") >= 1 Then LANGUAGE = Replace(LANGUAGE, "영업팀", "Đội")

                    If InStr(LANGUAGE, "사업장") >= 1 Then LANGUAGE = Replace(LANGUAGE, "사업장", "Công ty")
                    If InStr(LANGUAGE, "사업부") >= 1 Then LANGUAGE = Replace(LANGUAGE, "사업부", "Phòng kinh doanh")
                    If InStr(LANGUAGE, "작성일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "작성일", "Ngày lập")
                    If InStr(LANGUAGE, "작성자") >= 1 Then LANGUAGE = Replace(LANGUAGE, "작성자", "Người lập")
                    If InStr(LANGUAGE, "작지량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "작지량", "Số lượng Đơn hàng")
                    If InStr(LANGUAGE, "접수일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "접수일", "Ngày tiếp nhận")
                    If InStr(LANGUAGE, "수출용") >= 1 Then LANGUAGE = Replace(LANGUAGE, "수출용", "Xuất khẩu")
                    If InStr(LANGUAGE, "스케줄") >= 1 Then LANGUAGE = Replace(LANGUAGE, "스케줄", "Lịch trình")
                    ' 스타일 runs after 스타일개수 and 스타일번호, so those two keep their own wording.
                    If InStr(LANGUAGE, "스타일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "스타일", "Style")

                    If InStr(LANGUAGE, "생산량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "생산량", "Số lượng Sản xuất")

                    If InStr(LANGUAGE, "정작지") >= 1 Then LANGUAGE = Replace(LANGUAGE, "정작지", "đã duyệt")
                    If InStr(LANGUAGE, "출고처") >= 1 Then LANGUAGE = Replace(LANGUAGE, "출고처", "Địa chỉ giao hàng")
                    If InStr(LANGUAGE, "필요량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "필요량", "Số lượng cần")
                    If InStr(LANGUAGE, "핫멜트") >= 1 Then LANGUAGE = Replace(LANGUAGE, "핫멜트", "Hotmelt")
                    If InStr(LANGUAGE, "RND팀") >= 1 Then LANGUAGE = Replace(LANGUAGE, "RND팀", "B.p  RND")
                    If InStr(LANGUAGE, "구분") >= 1 Then LANGUAGE = Replace(LANGUAGE, "구분", "Phân loại")
                    If InStr(LANGUAGE, "구분") >= 1 Then LANGUAGE = Replace(LANGUAGE, "구분", "Phân loại")
                    If InStr(LANGUAGE, "공정") >= 1 Then LANGUAGE = Replace(LANGUAGE, "공정", "Công đoạn")
                    If InStr(LANGUAGE, "공통") >= 1 Then LANGUAGE = Replace(LANGUAGE, "공통", "Chung")
                    If InStr(LANGUAGE, "검색") >= 1 Then LANGUAGE = Replace(LANGUAGE, "검색", "Tìm kiếm")
                    If InStr(LANGUAGE, "기타") >= 1 Then LANGUAGE = Replace(LANGUAGE, "기타", "Khác")
                    ' 납기 is replaced after all the longer terms that contain it, such as 납기잔여일,
                    ' 납기조건 and 납기일, so it only catches what those left behind.
                    If InStr(LANGUAGE, "납기") >= 1 Then LANGUAGE = Replace(LANGUAGE, "납기", "Ngày đáo")
                    If InStr(LANGUAGE, "금액") >= 1 Then LANGUAGE = Replace(LANGUAGE, "금액", "số tiền")
                    If InStr(LANGUAGE, "년별") >= 1 Then LANGUAGE = Replace(LANGUAGE, "년별", "Theo Năm")
                    If InStr(LANGUAGE, "도수") >= 1 Then LANGUAGE = Replace(LANGUAGE, "도수", "DOSU")
                    If InStr(LANGUAGE, "번호") >= 1 Then LANGUAGE = Replace(LANGUAGE, "번호", "CON SỐ")
                    If InStr(LANGUAGE, "벤더") >= 1 Then LANGUAGE = Replace(LANGUAGE, "벤더", "Vendor")
                    If InStr(LANGUAGE, "부서") >= 1 Then LANGUAGE = Replace(LANGUAGE, "부서", "Bộ phận")
                    If InStr(LANGUAGE, "샘플") >= 1 Then LANGUAGE = Replace(LANGUAGE, "샘플", "Sample")
                    If InStr(LANGUAGE, "소계") >= 1 Then LANGUAGE = Replace(LANGUAGE, "소계", "Subtotal")
                    If InStr(LANGUAGE, "순번") >= 1 Then LANGUAGE = Replace(LANGUAGE, "순번", "Số thứ tự")
                    If InStr(LANGUAGE, "수불") >= 1 Then LANGUAGE = Replace(LANGUAGE, "수불", "Giá thành")
                    If InStr(LANGUAGE, "수량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "수량", "Số lượng")
                    If InStr(LANGUAGE, "설비") >= 1 Then LANGUAGE = Replace(LANGUAGE, "설비", "Thiết bị")
                    If InStr(LANGUAGE, "오더") >= 1 Then LANGUAGE = Replace(LANGUAGE, "오더", "Đơn hàng")
                    If InStr(LANGUAGE, "일별") >= 1 Then LANGUAGE = Replace(LANGUAGE, "일별", "Theo ngày")
                    If InStr(LANGUAGE, "일일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "일일", "Theo ngày")
                    If InStr(LANGUAGE, "외주") >= 1 Then LANGUAGE = Replace(LANGUAGE, "외주", "Thuê ngoài")
                    If InStr(LANGUAGE, "원사") >= 1 Then LANGUAGE = Replace(LANGUAGE, "원사", "Sợi")
                    If InStr(LANGUAGE, "연짝") >= 1 Then LANGUAGE = Replace(LANGUAGE, "연짝", "Nhon Trạch")

                    If InStr(LANGUAGE, "염색") >= 1 Then LANGUAGE = Replace(LANGUAGE, "염색", "Nhuộm")

                    If InStr(LANGUAGE, "요일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "요일", "Ngày trong tuần")
                    If InStr(LANGUAGE, "운송") >= 1 Then LANGUAGE = Replace(LANGUAGE, "운송", "Vận chuyển")
                    If InStr(LANGUAGE, "완료") >= 1 Then LANGUAGE = Replace(LANGUAGE, "완료", "Hoàn tất")
                    If InStr(LANGUAGE, "완성") >= 1 Then LANGUAGE = Replace(LANGUAGE, "완성", "Hoàn thành")
                    If InStr(LANGUAGE, "월별") >= 1 Then LANGUAGE = Replace(LANGUAGE, "월별", "Theo tháng")
                    If InStr(LANGUAGE, "임원") >= 1 Then LANGUAGE = Replace(LANGUAGE, "임원", "Ban giám đốc")
                    ' 작지 is replaced after the longer words built on it (작지량, 작지구분, 가작지, 정작지, 작지
                    ' 입고량). Once it has changed, those keys can no longer be found.
                    If InStr(LANGUAGE, "작지") >= 1 Then LANGUAGE = Replace(LANGUAGE, "작지", "công việc")
                    If InStr(LANGUAGE, "잔량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "잔량", "số lượng hàng còn lại")
                    If InStr(LANGUAGE, "전체") >= 1 Then LANGUAGE = Replace(LANGUAGE, "전체", "Toàn bộ")
                    If InStr(LANGUAGE, "주일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "주일", "Theo tuần")
                    If InStr(LANGUAGE, "주별") >= 1 Then LANGUAGE = Replace(LANGUAGE, "주별", "Theo tuần")
                    If InStr(LANGUAGE, "자체") >= 1 Then LANGUAGE = Replace(LANGUAGE, "자체", "Tự làm")
                    If InStr(LANGUAGE, "종합") >= 1 Then LANGUAGE = Replace(LANGUAGE, "종합", "Tổng hợp")
                    If InStr(LANGUAGE, "제직") >= 1 Then LANGUAGE = Replace(LANGUAGE, "제직", "Dệt")
                    If InStr(LANGUAGE, "진행") >= 1 Then LANGUAGE = Replace(LANGUAGE, "진행", "đang thực hiện")
                    If InStr(LANGUAGE, "칼라") >= 1 Then LANGUAGE = Replace(LANGUAGE, "칼라", "Màu sắc")
                    If InStr(LANGUAGE, "컬러") >= 1 Then LANGUAGE = Replace(LANGUAGE, "컬러", "Màu sắc")
                    If InStr(LANGUAGE, "콤보") >= 1 Then LANGUAGE = Replace(LANGUAGE, "콤보", "Combo")
                    If InStr(LANGUAGE, "플랫") >= 1 Then LANGUAGE = Replace(LANGUAGE, "플랫", "Flat")
                    If InStr(LANGUAGE, "포일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "포일", "Foil")
                    If InStr(LANGUAGE, "포함") >= 1 Then LANGUAGE = Replace(LANGUAGE, "포함", "Bao gồm")

                    ' The weekday markers keep their parentheses in the key, so a bare 월 or 일 is
                    ' not touched here. They must also run before the single-character entries
                    ' below, which would otherwise turn (월) into (tháng) and (일) into (ngày).
                    If InStr(LANGUAGE, "(월)") >= 1 Then LANGUAGE = Replace(LANGUAGE, "(월)", "(Thứ hai)")
                    If InStr(LANGUAGE, "(화)") >= 1 Then LANGUAGE = Replace(LANGUAGE, "(화)", "(Thứ ba)")
                    If InStr(LANGUAGE, "(수)") >= 1 Then LANGUAGE = Replace(LANGUAGE, "(수)", "(Thứ tư)")
                    If InStr(LANGUAGE, "(목)") >= 1 Then LANGUAGE = Replace(LANGUAGE, "(목)", "(Thứ năm)")
                    If InStr(LANGUAGE, "(금)") >= 1 Then LANGUAGE = Replace(LANGUAGE, "(금)", "(Thứ sáu)")
                    If InStr(LANGUAGE, "(토)") >= 1 Then LANGUAGE = Replace(LANGUAGE, "(토)", "(Thứ bảy)")
                    If InStr(LANGUAGE, "(일)") >= 1 Then LANGUAGE = Replace(LANGUAGE, "(일)", "(Chủ nhật)")

                    ' The single-character entries come last because they match inside many longer
                    ' words. Example: 주계 passes every earlier check unchanged, and here its 주
                    ' becomes Tuần, giving Tuần계.
                    If InStr(LANGUAGE, "주") >= 1 Then LANGUAGE = Replace(LANGUAGE, "주", "Tuần")
                    If InStr(LANGUAGE, "일") >= 1 Then LANGUAGE = Replace(LANGUAGE, "일", "ngày")
                    If InStr(LANGUAGE, "팀") >= 1 Then LANGUAGE = Replace(LANGUAGE, "팀", "Đội")
                    If InStr(LANGUAGE, "월") >= 1 Then LANGUAGE = Replace(LANGUAGE, "월", "tháng")
                    If InStr(LANGUAGE, "량") >= 1 Then LANGUAGE = Replace(LANGUAGE, "량", "Số lượng")

                    ' The replaced text becomes the default result, so the whole-word checks below
                    ' change it only when one of them matches.
                    WORDCONV_LAN = LANGUAGE




                    '-----------------------------------------------------------
                    ' 호수 
                    '-----------------------------------------------------------
                    If LANGUAGE = "동" Then WORDCONV_LAN = "COT"
                    ' From here on, LANGUAGE already holds the replaced text, so a whole-word key
                    ' matches only when no earlier replacement altered it. Example: 현황 has no
                    ' replacement entry above, reaches this point unchanged and becomes Tình hình.
                    If LANGUAGE = "렉" Then WORDCONV_LAN = "XE CHUA"
                    If LANGUAGE = "구르마" Then WORDCONV_LAN = "XE DAY"
                    If LANGUAGE = "파레트" Then WORDCONV_LAN = "PALLET"
                    If LANGUAGE = "호기" Then WORDCONV_LAN = ""

                    '-----------------------------------------------------------
                    ' 현장및창고
                    '-----------------------------------------------------------
                    If LANGUAGE = "원사창고" Then WORDCONV_LAN = "KHO SOI"
                    If LANGUAGE = "편직현장" Then WORDCONV_LAN = "XUONG DET"
                    If LANGUAGE = "검단현장" Then WORDCONV_LAN = "KIEM HANG DET"
                    If LANGUAGE = "RND현장" Then WORDCONV_LAN = "XUONG DET"

                    If LANGUAGE = "생지창고" Then WORDCONV_LAN = "KHO VAI MOC"
                    If LANGUAGE = "염색준비현장" Then WORDCONV_LAN = "CHUAN BI NHUOM"
                    If LANGUAGE = "프리텐타현장" Then WORDCONV_LAN = "XUONG SETTING"
                    If LANGUAGE = "염색현장" Then WORDCONV_LAN = "XUONG NHUOM"
                    If LANGUAGE = "나염현장" Then WORDCONV_LAN = "XUONG IN"
                    If LANGUAGE = "텐타현장" Then WORDCONV_LAN = "XUONG TENTER"
                    If LANGUAGE = "튜브컴팩현장" Then WORDCONV_LAN = "XUONG TUBE"
                    If LANGUAGE = "덤블컴팩현장" Then WORDCONV_LAN = "XUONG TUMBLE"
                    If LANGUAGE = "검사현장" Then WORDCONV_LAN = "XUONG KIEM HANG"

                    If LANGUAGE = "색지창고" Then WORDCONV_LAN = "KHO THANH PHAM"
                    If LANGUAGE = "월" Then WORDCONV_LAN = "THANG"



                    ' These Ifs have no Else either, so when the same key appears more than once
                    ' in this list, the later line wins.
                    If LANGUAGE = "사업장" Then WORDCONV_LAN = "Công ty"
                    If LANGUAGE = "기준일" Then WORDCONV_LAN = "Ngày chuẩn"
                    If LANGUAGE = "작업기준" Then WORDCONV_LAN = "Tiêu chuẩn làm việc "
                    If LANGUAGE = "작성일" Then WORDCONV_LAN = "Ngày lập"
                    If LANGUAGE = "보고자" Then WORDCONV_LAN = "Người lập"
                    If LANGUAGE = "작성자" Then WORDCONV_LAN = "Người lập"
                    ' Spaces are removed only for this comparison. Example: 구 분, written with a
                    ' space, escapes the 구분 replacement above, is compared here as 구분 and becomes
                    ' Phân loại.
                    If Replace(LANGUAGE, " ", "") = "구분" Then WORDCONV_LAN = "Phân loại"
                    If LANGUAGE = "베트남" Then WORDCONV_LAN = "Việt Nam"
                    If LANGUAGE = "연짝" Then WORDCONV_LAN = "Nhon Trach"

                    If LANGUAGE = "(주)한빛텍스타일" Then WORDCONV_LAN = "Hanbit Textile"
                    If LANGUAGE = "㈜한빛텍스타일" Then WORDCONV_LAN = "Hanbit Textile"

                    If LANGUAGE = "샘플" Then WORDCONV_LAN = "HÀNG MẪU"
                    If LANGUAGE = "본작업" Then WORDCONV_LAN = "Hàng thường"
                    If LANGUAGE = "본작업.샘플" Then WORDCONV_LAN = "Hàng thường.HÀNG MẪU"
                    If LANGUAGE = "거래처" Then WORDCONV_LAN = "Khách hàng"
                    If LANGUAGE = "자체" Then WORDCONV_LAN = "tự sản xuất"
                    If LANGUAGE = "외주" Then WORDCONV_LAN = "Thuê gia công"
                    If LANGUAGE = "자체.외주" Then WORDCONV_LAN = "tự sản xuất.Thuê gia công"

                    If LANGUAGE = "일자" Then WORDCONV_LAN = "Ngày"
                    If LANGUAGE = "염색" Then WORDCONV_LAN = "Nhuộm"
                    If LANGUAGE = "원단" Then WORDCONV_LAN = "Vải"
                    If LANGUAGE = "청구" Then WORDCONV_LAN = "Yêu cầu"
                    If LANGUAGE = "입금" Then WORDCONV_LAN = "NHẬN TIỀN"
                    If LANGUAGE = "현황" Then WORDCONV_LAN = "Tình hình"
                    If LANGUAGE = "공정" Then WORDCONV_LAN = "Công đoạn"
                    If LANGUAGE = "작업지시서" Then WORDCONV_LAN = "Chỉ thị làm việc"
                    If LANGUAGE = "작지" Then WORDCONV_LAN = "Chỉ thị làm việc"
                    If LANGUAGE = "지급" Then WORDCONV_LAN = "Chi trả"
                    If LANGUAGE = "세금계산서" Then WORDCONV_LAN = "Hóa đơn thuế"

                    If LANGUAGE = "미지급" Then WORDCONV_LAN = "Chưa chi trả"
                    If LANGUAGE = "오더" Then WORDCONV_LAN = "Đơn hàng"
                    If LANGUAGE = "수주" Then WORDCONV_LAN = "Nhận đơn hàng"
                    If LANGUAGE = "입고" Then WORDCONV_LAN = "Nhập kho"
                    If LANGUAGE = "출고" Then WORDCONV_LAN = "Xuất kho"
                    If LANGUAGE = "입출고" Then WORDCONV_LAN = "Xuất nhập kho"
                    If LANGUAGE = "재고" Then WORDCONV_LAN = "Tồn kho"
                    If LANGUAGE = "구매" Then WORDCONV_LAN = "Mua"
                    If LANGUAGE = "매입" Then WORDCONV_LAN = "Mua"
                    If LANGUAGE = "원사원단" Then WORDCONV_LAN = "vải sợi"
                    If LANGUAGE = "일" Then WORDCONV_LAN = "Ngày"
                    If LANGUAGE = "월" Then WORDCONV_LAN = "tháng"
                    If LANGUAGE = "편직" Then WORDCONV_LAN = "đan"
                    If LANGUAGE = "나염" Then WORDCONV_LAN = "In"
                    If LANGUAGE = "기모" Then WORDCONV_LAN = "Cào lông"
                    If LANGUAGE = "투입" Then WORDCONV_LAN = "Đưa vào"
                    If LANGUAGE = "반입 " Then WORDCONV_LAN = "Đưa ra"
                    If LANGUAGE = "생산" Then WORDCONV_LAN = "Sản xuất"
                    If LANGUAGE = "불량" Then WORDCONV_LAN = "Lỗi hàng"

                    If LANGUAGE = "전체" Then WORDCONV_LAN = "Toàn bộ"
                    If LANGUAGE = "캔슬" Then WORDCONV_LAN = "Hủy"
                    If LANGUAGE = "결제" Then WORDCONV_LAN = "Thanh toán"
                    If LANGUAGE = "반품" Then WORDCONV_LAN = "Trả lại"
                    If LANGUAGE = "세부" Then WORDCONV_LAN = "chi tiết"

                    If LANGUAGE = "조회기준" Then WORDCONV_LAN = "Tiêu chuẩn tra cứu"
                    If LANGUAGE = "일별" Then WORDCONV_LAN = "Theo ngày"
                    If LANGUAGE = "월별" Then WORDCONV_LAN = "Theo tháng"
                    If LANGUAGE = "연별" Then WORDCONV_LAN = "Theo năm"

                    If LANGUAGE = "임가공" Then WORDCONV_LAN = "Gia công"
                    If LANGUAGE = "수출용" Then WORDCONV_LAN = "cho xuất khẩu"
                    If LANGUAGE = "운송" Then WORDCONV_LAN = "Vận chuyển"
                    If LANGUAGE = "기타" Then WORDCONV_LAN = "Khác"
                    If LANGUAGE = "부가세포함" Then WORDCONV_LAN = "Bao gồm VAT"


                    If LANGUAGE = "수불" Then WORDCONV_LAN = "tiền thu chi"
                    If LANGUAGE = "관리" Then WORDCONV_LAN = "Quản trị"
                    If LANGUAGE = "수량" Then WORDCONV_LAN = "Số lượng"
                    If LANGUAGE = "금액" Then WORDCONV_LAN = "số tiền"
                    If LANGUAGE = "선적" Then WORDCONV_LAN = "lô hàng"
                    If LANGUAGE = "기간" Then WORDCONV_LAN = "kỳ hạn"
                    If LANGUAGE = "업체" Then WORDCONV_LAN = "Doanh nghiệp"
                    If LANGUAGE = "출력일시" Then WORDCONV_LAN = "thời gian in"
                    If LANGUAGE = "자체" Then WORDCONV_LAN = "BỞI BẢN THÂN"
                    If LANGUAGE = "외주" Then WORDCONV_LAN = "Gia công phần mềm"
                    ' The total labels are compared with their spaces removed, and some keys are
                    ' written in their already replaced form. Example: 전체 합계 arrives here as Toàn
                    ' bộ 합계, loses its spaces and matches Toànbộ합계, giving Grand Total.
                    If Replace(LANGUAGE, " ", "") = "계" Then WORDCONV_LAN = "Total"
                    If Replace(LANGUAGE, " ", "") = "소계" Then WORDCONV_LAN = "Sub Total"
                    If Replace(LANGUAGE, " ", "") = "합계" Then WORDCONV_LAN = "Sum Total"
                    If Replace(LANGUAGE, " ", "") = "Toànbộ합계" Then WORDCONV_LAN = "Grand Total"
                    ' 일계 was turned into ngày계 by the single 일 replacement, and 월계 into tháng계, so
                    ' these keys match those results rather than the Korean originals.
                    If Replace(LANGUAGE, " ", "") = "ngày계" Then WORDCONV_LAN = "DayTotals"
                    If Replace(LANGUAGE, " ", "") = "tháng계" Then WORDCONV_LAN = "MonthTotals"
                    If Replace(LANGUAGE, " ", "") = "년계" Then WORDCONV_LAN = "YearTotals"
                    If Replace(LANGUAGE, " ", "") = "누계" Then WORDCONV_LAN = "CumulativeTotals"
                    If Replace(LANGUAGE, " ", "") = "Tuần계" Then WORDCONV_LAN = "WeekTotals"
                    If LANGUAGE = "수주량" Then WORDCONV_LAN = "Nhận đơn (SL)"
                    If LANGUAGE = "수주금" Then WORDCONV_LAN = "Nhận đơn (Tiền)"
                    If LANGUAGE = "전일작지량" Then WORDCONV_LAN = "Đơn hàng ngày hôm trước (SL)"
                    If LANGUAGE = "작지량" Then WORDCONV_LAN = "Đơn hàng (SL)"
                    If LANGUAGE = "추가량" Then WORDCONV_LAN = "Tăng thêm (SL)"
                    If LANGUAGE = "캔슬량" Then WORDCONV_LAN = "Cancel (SL)"
                    If LANGUAGE = "수주량누계" Then WORDCONV_LAN = "Cộng dồn nhận đơn (SL)"

                    If LANGUAGE = "전일작지금" Then WORDCONV_LAN = "Đơn hàng ngày hôm trước (Tiền)"
                    If LANGUAGE = "작지금" Then WORDCONV_LAN = "Đơn hàng (Tiền)"
                    If LANGUAGE = "추가금" Then WORDCONV_LAN = "Tăng thêm (Tiền)"
                    If LANGUAGE = "캔슬금" Then WORDCONV_LAN = "Cancel (Tiền)"
                    If LANGUAGE = "수주금누계" Then WORDCONV_LAN = "Cộng dồn nhận đơn (Tiền)"
                    If LANGUAGE = "공장명" Then WORDCONV_LAN = "Tên nhà máy"

                    If LANGUAGE = "입고지시량" Then WORDCONV_LAN = "Chỉ thị nhập kho (SL)"
                    If LANGUAGE = "입고량" Then WORDCONV_LAN = "Nhập kho (SL)"
                    If LANGUAGE = "반품량" Then WORDCONV_LAN = "Trả lại (SL)"
                    If LANGUAGE = "입고량계" Then WORDCONV_LAN = "Cộng nhập kho (SL)"
                    If LANGUAGE = "입고량누계" Then WORDCONV_LAN = "Cộng dồn nhập kho (SL)"
                    If LANGUAGE = "미입고" Then WORDCONV_LAN = "Cộng chưa nhập kho (SL, Tiền)"

                    If LANGUAGE = "입고지시금" Then WORDCONV_LAN = "Chỉ thị nhập kho (Tiền)"
                    If LANGUAGE = "입고금" Then WORDCONV_LAN = "Nhập kho (Tiền)"
                    If LANGUAGE = "반품금" Then WORDCONV_LAN = "Trả lại (Tiền)"
                    If LANGUAGE = "입고금계" Then WORDCONV_LAN = "Cộng nhập kho (Tiền)"
                    If LANGUAGE = "입고금누계" Then WORDCONV_LAN = "Cộng dồn nhập kho (Tiền)"
                    If LANGUAGE = "지시" Then WORDCONV_LAN = "Chỉ thị"
                    If LANGUAGE = "지시 누계" Then WORDCONV_LAN = "Cộng dồn chỉ thị"
                    If LANGUAGE = "미지시" Then WORDCONV_LAN = "Chưa chỉ thị"
                    If LANGUAGE = "금" Then WORDCONV_LAN = "Tiền"

                    If LANGUAGE = "투입지시량" Then WORDCONV_LAN = "Chỉ thị Đưa vào (SL)"
                    If LANGUAGE = "투입량" Then WORDCONV_LAN = "Đưa vào (SL)"
                    If LANGUAGE = "반입량" Then WORDCONV_LAN = "Đưa ra (SL)"

                    If LANGUAGE = "투입량계" Then WORDCONV_LAN = "Cộng Đưa vào (SL)"
                    If LANGUAGE = "투입량누계" Then WORDCONV_LAN = "Cộng dồn Đưa vào (SL)"
                    If LANGUAGE = "미투입" Then WORDCONV_LAN = "Cộng chưa Đưa vào (SL, Tiền)"

                    If LANGUAGE = "투입지시금" Then WORDCONV_LAN = "Chỉ thị Đưa vào (Tiền)"
                    If LANGUAGE = "투입금" Then WORDCONV_LAN = "Đưa vào (Tiền)"
                    If LANGUAGE = "반입금" Then WORDCONV_LAN = "Đưa ra (Tiền)"
                    If LANGUAGE = "투입금계" Then WORDCONV_LAN = "Cộng Đưa vào (Tiền)"
                    If LANGUAGE = "투입금누계" Then WORDCONV_LAN = "Cộng dồn Đưa vào (Tiền)"

                    If LANGUAGE = "생산량" Then WORDCONV_LAN = "Sản xuất(SL)"
                    If LANGUAGE = "생산금" Then WORDCONV_LAN = "Sản xuất(Tiền)"

                    If LANGUAGE = "생지" Then WORDCONV_LAN = "Greige"
                    If LANGUAGE = "출고량" Then WORDCONV_LAN = "Xuất kho(SL)"
                    If LANGUAGE = "출고금" Then WORDCONV_LAN = "Xuất kho(Tiền)"

                    If LANGUAGE = "색지" Then WORDCONV_LAN = "màu vải"

                    If LANGUAGE = "청구량" Then WORDCONV_LAN = "Yêu cầu(SL)"
                    If LANGUAGE = "청구금" Then WORDCONV_LAN = "Yêu cầu(Tiền)"


                    If LANGUAGE = "가공" Then WORDCONV_LAN = "Chế biến"

                    If LANGUAGE = "일보" Then WORDCONV_LAN = "Bản tin ngày"
                    If LANGUAGE = "계획" Then WORDCONV_LAN = "kế hoạch"
                    If LANGUAGE = "중간" Then WORDCONV_LAN = "ở giữa"
                    If LANGUAGE = "품질" Then WORDCONV_LAN = "chất lượng"
                    If LANGUAGE = "주간" Then WORDCONV_LAN = "hàng tuần"
                    If LANGUAGE = "월간" Then WORDCONV_LAN = "hằng tháng"
                    If LANGUAGE = "창고" Then WORDCONV_LAN = "kho hàng"
                    If LANGUAGE = "제품" Then WORDCONV_LAN = "sản phẩm"
                    If LANGUAGE = "견본" Then WORDCONV_LAN = "mẫu"
                    If LANGUAGE = "제도" Then WORDCONV_LAN = "soạn thảo"
                    If LANGUAGE = "제판" Then WORDCONV_LAN = "chế bản in"
                    If LANGUAGE = "조색" Then WORDCONV_LAN = "sự pha trộn màu"
                    If LANGUAGE = "종합" Then WORDCONV_LAN = "sự tổng hợp"
                    If LANGUAGE = "의뢰" Then WORDCONV_LAN = "GIAO PHÓ"
                    If LANGUAGE = "접수" Then WORDCONV_LAN = "TIẾP NHẬN"
                    If LANGUAGE = "미의뢰" Then WORDCONV_LAN = "CHƯA GIAO PHÓ"
                    If LANGUAGE = "미생산" Then WORDCONV_LAN = "CHƯA SẢN XUẤT"
                    If LANGUAGE = "미출고" Then WORDCONV_LAN = "CHƯA XUẤT KHO"
                    If LANGUAGE = "미청구" Then WORDCONV_LAN = "CHƯA YÊU CẦU"
                    If LANGUAGE = "미입금" Then WORDCONV_LAN = "CHƯA NHẬN TIỀN"
                    If LANGUAGE = "품목별" Then WORDCONV_LAN = "THEO MẶT HÀNG"
                    If Replace(LANGUAGE, " ", "") = "품목" Then WORDCONV_LAN = "MẶT HÀNG"
                    If LANGUAGE = "전일" Then WORDCONV_LAN = "ngày trước"
                    If LANGUAGE = "금일" Then WORDCONV_LAN = "trong ngày"

                    If LANGUAGE = "영업부서" Then WORDCONV_LAN = "Bộ phận bán hàng"


                    If LANGUAGE = "" Then WORDCONV_LAN = ""
                    If LANGUAGE = "" Then WORDCONV_LAN = ""
                    If LANGUAGE = "" Then WORDCONV_LAN = ""
                ' Case 4 has no statements, so it behaves like an unlisted Pub.NAT value and
                ' returns the input unchanged.
                Case 4
            End Select

            ' The Select branches set the result by assigning to the function name, and this line
            ' returns whatever value that name holds at this point.
            Return WORDCONV_LAN
        Catch ex As Exception
            ' On an exception the caller gets LANGUAGE as it stands at that moment. Under case 3,
            ' that text may already be partly replaced.
            MsgLogBox(ex)

            Return LANGUAGE
        End Try
    End Function


    ''' <summary>
    ''' Saves the combo box's item list to FileName only when the text in its edit box is not
    ''' already one of the items. It returns False both when that text is found and when writing
    ''' fails, and True after a write. The edit-box text itself is not added to the list or to the
    ''' file.
    ''' </summary>
    Public Function WRITE_FROM_CBO(FileName As String, ByRef cbo As ComboBox) As Boolean

        Try
            Dim i As Integer
            Dim k As Integer
            Dim CompareStr As String

            ' The edit text is read once, before the loop. Items are Objects, so the equality
            ' below relies on late binding to compare each item with this string.
            CompareStr = cbo.Text

            ' The loop runs from 1 to Count and reads index i - 1 because Items is zero-based. An
            ' empty list skips the loop and goes straight to writing. Example: with items A and B
            ' and the text B, the second pass matches and the function returns False without
            ' touching the file.
            For i = 1 To cbo.Items.Count
                If cbo.Items(i - 1) = CompareStr Then Return False
            Next

            ' Taking the number from FreeFile keeps it from clashing with any file already open
            ' through the same numbered-file API.
            Dim WhatNum As Integer = FreeFile()
            ' Output mode creates the file if it is missing and replaces its contents. Each
            ' successful call therefore writes the whole item list once: three items saved
            ' twice leave three lines.
            FileOpen(WhatNum, FileName, OpenMode.Output)

            '-----------------------------------------------------------
            ' 파일 오픈
            '-----------------------------------------------------------

            For i = 1 To cbo.Items.Count
                ' WriteLine writes each item as a quoted string followed by a line break.
                ' READ_TO_CBO trims quote characters from both ends of each line, so an item whose
                ' own text starts or ends with a quote mark comes back without it.
                WriteLine(WhatNum, cbo.Items(i - 1))
            Next
            ' The file is closed before True is set, so a True result means the write has
            ' completed.
            FileClose(WhatNum)


            ' An empty item list still returns True. The file is opened and closed with
            ' nothing written, which leaves it empty and creates it if it was absent.
            WRITE_FROM_CBO = True

        Catch ex As Exception
            ' A failure while opening or writing gives False, the same value as the case where the
            ' text is already listed, so the return value alone does not tell the two apart.
            MsgLogBox(ex)
            WRITE_FROM_CBO = False
        End Try
    End Function


    ''' <summary>
    ''' Loads FileName line by line into cbo, the reverse of WRITE_FROM_CBO. Items are appended to
    ''' whatever the list already holds, so loading twice without clearing adds each item twice. It
    ''' returns False for a missing file without touching the list, and True after a full read.
    ''' </summary>
    Public Function READ_TO_CBO(FileName As String, ByRef cbo As ComboBox) As Boolean
        '-----------------------------------------------------------
        ' 전체내용을 콤보박스에 뿌려준다
        '-----------------------------------------------------------
        Dim WhatNum As Integer

        Try

            ' Returning before FileOpen means a missing file reports False without raising an
            ' exception or calling MsgLogBox.
            If System.IO.File.Exists(FileName) = False Then
                READ_TO_CBO = False
                Exit Function
            End If

            ' FreeFile supplies the number that ties this FileOpen to the EOF, LineInput and
            ' FileClose calls that follow.
            WhatNum = FreeFile()
            FileOpen(WhatNum, FileName, OpenMode.Input)
            ' EOF is checked before each read, so an empty file adds nothing and still returns
            ' True.
            While Not EOF(WhatNum)
                ' LineInput returns each line as stored, without its line break. The quotes that
                ' WRITE_FROM_CBO puts around an item are taken off, and a blank line becomes an
                ' empty item.
                cbo.Items.Add(LineInput(WhatNum).Trim(""""c))
            End While
            ' Closing before the result is set frees the file number even though the combo box
            ' keeps the added items.
            FileClose(WhatNum)

            READ_TO_CBO = True

        Catch ex As Exception
            ' If an exception occurs partway through, the items added before it stay in the combo
            ' box and False is returned.
            MsgLogBox(ex)
            READ_TO_CBO = False
        End Try

    End Function

    ''' <summary>
    ''' Selects an item in cbo from a 1-based position number stored as text in FileName. Example: a
    ''' file holding 3 selects index 2, the third item, and 0 gives -1, which clears the selection.
    ''' It returns False for a missing file, for text that cannot be converted, or for a number
    ''' outside the list.
    ''' </summary>
    Public Function CHK2CBO(FileName As String, ByRef cbo As ComboBox) As Boolean

        Dim WhatNum As Integer
        Dim SaveSting As String = ""

        Try
            ' Without the file, the current selection is left as it is and False is returned.
            If System.IO.File.Exists(FileName) = False Then
                CHK2CBO = False
                Exit Function
            End If

            WhatNum = FreeFile()
            FileOpen(WhatNum, FileName, OpenMode.Input)
            While Not EOF(WhatNum)
                ' Every line is followed by vbCrLf, so the text ends with one line break. CInt
                ' accepts that break as trailing white space, but a file with two lines, such as 1
                ' and 2, gives a string that cannot be converted, and the conversion throws.
                SaveSting = SaveSting & LineInput(WhatNum) & vbCrLf
            End While
            FileClose(WhatNum)

            ' CInt converts the text, and subtracting 1 turns the stored 1-based number into a
            ' 0-based index. An empty file gives an empty string that CInt cannot convert. An
            ' index below -1, or not less than the item count, makes SelectedIndex throw. Each of
            ' these ends in the Catch and returns False. Setting SelectedIndex raises the
            ' SelectedIndexChanged event when the index changes, so its handlers run before this
            ' function returns.
            cbo.SelectedIndex = CInt(SaveSting) - 1
            CHK2CBO = True

        Catch ex As Exception
            ' Because the SelectedIndex assignment is the last step that can fail, any exception
            ' leaves the earlier selection in place, and the caller gets False.
            MsgLogBox(ex)
            CHK2CBO = False
        End Try

    End Function
End Module
