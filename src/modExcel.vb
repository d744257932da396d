Imports System.IO

''' <summary>
''' Excel export of a grid: the sheet is saved as an .xls file and opened in Excel when Excel is
''' installed.
''' </summary>
Module modExcel

    ''' <summary>
    ''' Saves the active sheet of spd, with its column headers, as "HeadTitle_yyyyMMddHHmmss.xls" in
    ''' the user's documents folder and opens it in Excel; without Excel the saved file is named in
    ''' a message. Lspace and Tspace are accepted and not used.
    ''' </summary>
    Public Sub ExportExcel(ByVal spd As FarPoint.Win.Spread.FpSpread, ByVal HeadTitle As String, ByVal Lspace As String, ByVal Tspace As String)
        Try
            If spd Is Nothing Then Exit Sub

            Dim sName As String = Trim(If(HeadTitle, ""))
            For Each c As Char In Path.GetInvalidFileNameChars()
                sName = sName.Replace(c, "_"c)
            Next
            If sName = "" Then sName = "EXCEL"

            Dim sDir As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            If sDir = "" Then sDir = Path.GetTempPath()
            Directory.CreateDirectory(sDir)
            Dim sFile As String = Path.Combine(sDir, sName & "_" & Now.ToString("yyyyMMddHHmmss") & ".xls")

            If Not spd.SaveExcel(sFile, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly) Then
                MsgBoxEx("Excel 파일을 저장하지 못했습니다." & vbCrLf & sFile, _MSG_STYLE.Critical, "Excel 변환")
                Exit Sub
            End If

            Dim sExcel As String = EXCELPATH()
            If Not IsNothing(sExcel) Then
                Process.Start(sExcel, """" & sFile & """")
            Else
                MsgBoxEx("설치된 Excel이 없습니다." & vbCrLf & "저장 위치 : " & sFile, _MSG_STYLE.OkOnly, "Excel 변환")
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The path of the installed Excel (the App Paths entry of excel.exe), or Nothing when Excel is
    ''' not installed.
    ''' </summary>
    Public Function EXCELPATH() As String
        Try
            Dim sKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\excel.exe"
            For Each root As Microsoft.Win32.RegistryKey In New Microsoft.Win32.RegistryKey() {Microsoft.Win32.Registry.LocalMachine, Microsoft.Win32.Registry.CurrentUser}
                Using key As Microsoft.Win32.RegistryKey = root.OpenSubKey(sKey)
                    If key IsNot Nothing Then
                        Dim sPath As String = CStr(key.GetValue(""))
                        If Not String.IsNullOrEmpty(sPath) AndAlso File.Exists(sPath) Then Return sPath
                    End If
                End Using
            Next
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

End Module
