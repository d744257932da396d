''' <summary>
''' Holds program-wide shared state and fixed values used across modules. Pub is one shared T01
''' record of string fields, and CALC_DELI reads its DAT field as yyyyMMdd text to preselect a
''' period. The connections, command, datasets, adapters and SQL strings are single module-level
''' slots, so a routine that assigns DS01 or SQL replaces whatever another routine left there. The
''' rest are display captions, grouped filter captions, three-digit code strings, path and
''' time-of-day values, and a job enum.
''' </summary>
Module M_L_VAR

    ''' <summary>
    ''' Every field is a String, so numeric-looking values such as the port or level are kept as
    ''' text, and an unassigned field stays Nothing.
    ''' </summary>
    Public Structure T01
        Dim SER As [String]        ' 회사코드     
        Dim CLI As [String]        ' 사업장번호   
        Dim DBS As [String]        ' DB서버명     
        Dim IDS As [String]        ' DB아이디     
        Dim PWS As [String]        ' DB비밀번호   
        Dim POS As [String]        ' 포트번호     
        Dim VER As [String]        ' 회사버젼     
        Dim SAJ As [String]        ' 사업장코드   
        Dim SAN As [String]        ' 사업장명     
        Dim JNO As [String]        ' 사용자ID     
        Dim DAT As [String]        ' 작업날짜     
        Dim TIM As [String]        ' 작업시간     
        Dim NAM As [String]        ' 사용자명
        Dim SNAM As [String]       ' 약칭
        Dim PWD As [String]        ' 패스워드     
        Dim IPS As [String]        ' 아이피       
        Dim GRP As [String]        ' 업체코드
        Dim POTCD As [String]      ' 사업부코드
        Dim TEAM As [String]       ' 부서
        Dim GRPCD_MENU As [String] ' 그룹명    
        Dim LVL As [String]        ' 권한        
        Dim COMPANY As [String]    ' 관계사
        Dim NAT As [String]        ' 국내, 해외
        Dim XML As [String]        ' XML 위치
        Dim CalvenexNO As [String]      ' Peace번호
        Dim CalvenexNAME As [String]    ' Peace사번명
        Dim GJCODE As [String]       ' 그룹코드
    End Structure
    ''' <summary>
    ''' As a Structure, Pub is copied on assignment, so editing a local copy of it leaves the shared
    ''' value unchanged.
    ''' </summary>
    Public Pub As T01

    Public Structure Temp_Area
        Dim imsi_FILENO As String
        Dim imsi_FBNO As String
        Dim imsi_CBNO As String
    End Structure

    ''' <summary>
    ''' Declared without New, so it stays Nothing until some routine assigns it.
    ''' </summary>
    Public cmd As SqlClient.SqlCommand      ' MS-SQL 명령대상, 아이템 추가 및 갱신 대상
    Public adoMDB As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' CALC_DELI loads its period list into DS01 and binds the combo to its first table; assigning
    ''' DS01 again later changes the variable but not the table the combo already holds.
    ''' </summary>
    Public DS01 As DataSet
    Public DS02 As DataSet
    Public DS03 As DataSet
    Public DS04 As DataSet
    Public DS05 As DataSet
    Public DS06 As DataSet
    Public DS07 As DataSet
    Public DS08 As DataSet
    Public DS09 As DataSet
    Public RS01 As System.Data.OleDb.OleDbDataAdapter
    Public RS02 As System.Data.OleDb.OleDbDataAdapter
    Public RS03 As System.Data.OleDb.OleDbDataAdapter
    Public RS04 As System.Data.OleDb.OleDbDataAdapter
    Public RS05 As System.Data.OleDb.OleDbDataAdapter

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until a ReDim sizes it.
    ''' </summary>
    Public IMSI_FILENO_KEY() As Temp_Area

    Public cPRGTAG As String                    ' 화면명 저장
    Public cDEL_CNT As Integer                  ' 긴 제목(40자 이상)의 7자당 1 (P_RPT_PRODOUT_STOCK4)

    ''' <summary>
    ''' Computed once at module initialization by passing each word through M_G_FILE.WORDCONV_LAN
    ''' and joining the results with a space; reading it does not call that function again.
    ''' </summary>
    Public cLeftHeader1 As String = M_G_FILE.WORDCONV_LAN("롱탄") & " " & M_G_FILE.WORDCONV_LAN("(주)정우섬유")

    ''' <summary>
    ''' Each caption group follows one pattern: the third value is the first two joined with a
    ''' period.
    ''' </summary>
    Public cPsel1 As String = "정작지"
    Public cPsel2 As String = "가작지"
    Public cPsel3 As String = "정작지.가작지"

    Public cOSEL1 As String = "포지션"
    Public cOSEL2 As String = "스페셜"
    Public cOSEL3 As String = "포지션.스페셜"

    Public cWSEL1 As String = "자체"
    Public cWSEL2 As String = "외주"
    Public cWSEL3 As String = "자체.외주"

    Public cSCHK1 As String = "구매"
    Public cSCHK2 As String = "영업"
    Public cSCHK3 As String = "구매.영업"

    Public cOCCUR1 As String = "발생 유"
    Public cOCCUR2 As String = "발생 무"
    Public cOCCUR3 As String = "발생 유.무"

    Public cDTL1 As String = "단가 유"
    Public cDTL2 As String = "단가 무"
    Public cDTL3 As String = "단가 유.무"

    ''' <summary>
    ''' The J group also has a fourth caption that sits outside the joined pattern.
    ''' </summary>
    Public cJSEL1 As String = "수출용1"
    Public cJSEL2 As String = "수출용2"
    Public cJSEL3 As String = "수출용1.수출용2"
    Public cJSEL4 As String = "임가공"

    Public cWCHK1 As String = "진행"
    Public cWCHK2 As String = "완료"
    Public cWCHK3 As String = "진행.완료"

    ''' <summary>
    ''' The sales group adds single captions 4, 5 and 7 beside the joined third value.
    ''' </summary>
    Public cSALES1 As String = "매출①"
    Public cSALES2 As String = "매입①"
    Public cSALES3 As String = "매출①.매입①"
    Public cSALES4 As String = "재고"
    Public cSALES5 As String = "차이①"
    Public cSALES7 As String = "생산"

    Public cNATION1 As String = "국내"
    Public cNATION2 As String = "해외"
    Public cNATION3 As String = "국내.해외"

    Public cPROFIT_LOSS As String = "손익"

    Public cADMIN As String = "ADMIN"
    Public cPEACESAN As String = "00000000"

    Public cQTYAMT1 As String = "수량"
    Public cQTYAMT2 As String = "금액"
    Public cQTYAMT3 As String = "수량.금액"

    Public cVAT1 As String = "부가세 포함"
    Public cVAT2 As String = "부가세 미포함"

    Public cNU1 As String = "당월"
    Public cNU2 As String = "누계"

    Public cSJNAME As String = "(주)정우비나"
    Public cSJNAME1 As String = "성동 (주)정우비나"
    Public cSJNAME2 As String = "롱탄 (주)정우섬유"
    Public cSJNAME3 As String = "과테 (주)정우비나"

    Public cPSEL_DTAIL1 As String = "본작업"
    Public cPSEL_DTAIL2 As String = "샘플"

    Public Const cTimeout As Integer = 120
    ''' <summary>
    ''' A relative path, so it resolves against the process's current working directory rather than
    ''' the executable's folder.
    ''' </summary>
    Public Const cPATH_RPT As String = ".\RPT\"
    Public Const cPATH_EDI_QUEUE_IN As String = "C:\Program Files\CalvenexEDI\EDIRoot\Queue\IN\"

    ''' <summary>
    ''' Codes are strings so their leading zeros are kept; some share a value (cWGCD and cSHMCD are
    ''' both "003", cBLCD and cPTSCD both "007"), so only their point of use tells them apart.
    ''' </summary>
    Public Const cWDCD As String = "301"
    Public Const cWGCD As String = "003"
    Public Const cBLCD As String = "007"
    Public Const cPTECD As String = "002"
    Public Const cSHMCD As String = "003"
    Public Const cBNKCD As String = "004"
    Public Const cAPPCD As String = "005"
    Public Const cCUTCD As String = "006"
    Public Const cPTSCD As String = "007"
    Public Const cADJCD As String = "008"
    Public Const cNATION As String = "009"
    Public Const cORIGIN As String = "010"
    Public Const cACCOUNTSEL As String = "011"
    Public Const cACCOUNTDATE As String = "012"
    Public Const cFABRICMATERIAL As String = "013"
    Public Const cFABRICSTRUCTURE As String = "014"
    Public Const cFABRICDIVISION As String = "019"
    Public Const cFABRICITEM As String = "020"
    Public Const cFABRICCLASSIFY As String = "021"
    Public Const cBRAND As String = "015"
    Public Const cSEASON As String = "016"
    Public Const cPROCD As String = "030"
    Public Const cPOTCD As String = "101"
    Public Const cCLSCD As String = "102"
    Public Const cTEAM As String = "103"
    Public Const cSALESDIVISION As String = "025"
    Public Const cAREA As String = "018"
    Public Const cAREA_POTCD As String = "026"
    Public Const cPRCCD As String = "201"
    Public Const cPCOCD As String = "302"
    Public Const cWRHCD As String = "401"
    Public Const cYSEL As String = "501"
    Public Const cACCOUNT_LSORT As String = "601"
    Public Const cACCOUNT_MSORT As String = "602"
    Public Const cGRPCD As String = "991"
    Public Const cCOMPANY As String = "992"
    Public Const cCalvenexNo As String = "702"

    Public COMPET_TYPE As String = ""

    'MAIN Info
    '----------------------------------------------------------------
    Public cn As New SqlClient.SqlConnection
    ''' <summary>
    ''' cn and cn2 are created with no connection string, so one must be set before either is
    ''' opened; CALC_DELI passes cn.
    ''' </summary>
    Public cn2 As New SqlClient.SqlConnection
    ''' <summary>
    ''' Jet 4.0 OLE DB connection string for an Access file; Jet 4.0 is a 32-bit provider, so it
    ''' opens only in a 32-bit process.
    ''' </summary>
    Public str_MDB2 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=\\192.168.4.164\Trans\KJ.mdb"
    ''' <summary>
    ''' Each start and end pair spans a full day across midnight, ending one second before the next
    ''' start; the GU pair is the same span one hour later.
    ''' </summary>
    Public START_TIME As String = "06:00:00"                        '▶ 06시 이후
    Public END_TIME As String = "05:59:59"                      '▶ 05시 59분 까지
    Public GU_START_TIME As String = "07:00:00"
    Public GU_END_TIME As String = "06:59:59"
    Public CHANGE_DATE As String = "20230306"                   '▶ 조회 날짜 기준일

    ''' <summary>
    ''' CALC_DELI resets SQL with = before appending to it, so text left by another routine is not
    ''' carried into its query.
    ''' </summary>
    Public SQL As String = ""
    Public SQL0 As String = ""
    Public SQL1 As String = ""
    Public SQL2 As String = ""
    Public SQL3 As String = ""
    Public SQL4 As String = ""
    Public SQL5 As String = ""
    Public SQL8 As String = ""
    Public SQL9 As String = ""
    Public SQL88 As String = ""
    Public str_DATE As String = ""
    Public str_DATE_DB As String = ""

    ''' <summary>
    ''' Created empty like cn and cn2, so they too need a connection string before use.
    ''' </summary>
    Public TMS_cn3 As New SqlClient.SqlConnection
    Public TMS_cn31 As New SqlClient.SqlConnection
    ''' <summary>
    ''' A single shared object, so a property change on it applies wherever this same instance is
    ''' assigned.
    ''' </summary>
    Public TextCellType As New FarPoint.Win.Spread.CellType.TextCellType

    Public HEADER_NAME_REQ As String = "요청"
    Public HEADER_NAME_MORELESS As String = "과부족"
    Public HEADER_NAME_SOYO As String = "소요"
    Public HEADER_NAME_PUR As String = "품의"
    Public HEADER_NAME_ORD As String = "발주"

    ''' <summary>
    ''' Values start at 1, so a _JOB variable left at its default of 0 equals none of the members.
    ''' </summary>
    Public Enum _JOB
        INSERT = 1
        SEARCH = 2
        UPDATE = 3
        DELETE = 4
    End Enum

    ''' <summary>
    ''' Opacity on a 0-to-1 scale: 1 is fully opaque and 0.8 leaves the window 80 percent opaque.
    ''' </summary>
    Public Const cActivatedOpacity As Double = 1
    Public Const cDeactivateOpacity As Double = 0.8
    Public Const cPrgLimit As Integer = 10000                   ' Program Limit Size 

End Module
