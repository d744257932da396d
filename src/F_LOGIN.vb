Imports System.IO
Public Class F_LOGIN
    Private Sub frmLogin_Load(ByVal sender As Object, _
                              ByVal e As System.EventArgs) _
    Handles Me.Load
        Try
            ' Sets up the language list before ID.DAT is read, so the stored login ID can then
            ' fill the ID box. The relative name "ID.DAT" resolves against the working directory,
            ' while the login handler checks and downloads the copy under Application.StartupPath.
            FORM_INIT()
            READ_TO_ID("ID.DAT")

            ' Loads the notice text shown on the login screen from GONGJI.txt beside the
            ' executable; any failure here goes to the same MsgLogBox handler as the ID read.
            rtbGONGJI.Text = M_G_FILE.READ_TO_STR(Application.StartupPath & "\GONGJI.txt")

        Catch oExcept As Exception
            M_CTR.MsgLogBox(oExcept)
        End Try
    End Sub

    Private Sub FORM_INIT()
        Dim CultureInfo As System.Globalization.CultureInfo = Nothing
        ' Index of the entry to preselect; it stays 0 (the first listed culture) if no culture
        ' with LCID 1042 is found.
        Dim cuSel As Integer = 0

        Try
            '컬쳐정보 콤보박스에 포맷
            For Each CultureInfo In System.Globalization.CultureInfo.GetCultures(Globalization.CultureTypes.AllCultures)
                Select Case CultureInfo.LCID
                    Case 1042
                        cboLanguage.Items.Add(CultureInfo.LCID & " : " & CultureInfo.NativeName & " " & CultureInfo.Name)
                        ' Records the position just added, so the 1042 entry becomes the default
                        ' selection; for example, if it is added second, cuSel = 2 - 1 = 1.
                        cuSel = cboLanguage.Items.Count - 1
                    Case 1033
                        cboLanguage.Items.Add(CultureInfo.LCID & " : " & CultureInfo.NativeName & " " & CultureInfo.Name)
                    Case 1066
                        cboLanguage.Items.Add(CultureInfo.LCID & " : " & CultureInfo.NativeName & " " & CultureInfo.Name)
                End Select
            Next
            cboLanguage.SelectedIndex = cuSel

        Catch pException As Exception
            M_CTR.MsgLogBox(pException)

        End Try
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object,
                               ByVal e As System.EventArgs) _
                               Handles btnLogin.Click
        Dim NATint As Integer = 0

        Try


            ' NAT is 1-based and follows the combo order, not the LCID: the first listed culture
            ' gives 1, the second gives 2.
            M_L_VAR.Pub.NAT = cboLanguage.SelectedIndex + 1

            M_L_VAR.Pub.POS = objPOS.SelectIndex
            M_L_VAR.Pub.XML = "000001"

            M_L_VAR.Pub.CalvenexNO = "714"
            mskJOBNO.Text = "가나상사"

            Dim Version As String
            Version = "61"
            M_L_VAR.Pub.VER = Version

            ' POS picks the server address and the share to fetch ID.DAT from; a POS other than
            ' "1", "2" or "3" leaves SER as it was unless the SQLServer setting below supplies
            ' one.
            Select Case M_L_VAR.Pub.POS
                Case "1"
                    M_L_VAR.Pub.SER = "192.168.0.2, 14580"   'SQL SERVER 서버
                    M_L_VAR.Pub.DBS = "jwdb_viet"           'SQL SERVER 디비명
                    M_L_VAR.Pub.IDS = My.Settings.SQLUser    'SQL SERVER 계정
                    M_L_VAR.Pub.PWS = My.Settings.SQLPassword         'SQL SERVER 패스워드

                    ' ID.DAT is downloaded only when no local copy exists, so an existing file is
                    ' never refreshed here.
                    If File.Exists(Application.StartupPath & "\ID.DAT") = False Then

                        My.Computer.Network.DownloadFile("\\192.168.0.2\D$\DOWNLOAD\download\REPORT_LT/ID.DAT",
                                                         Application.StartupPath & "\ID.DAT",
                                                         My.Settings.ShareUser, My.Settings.SharePassword)
                    End If

                Case "2"
                    M_L_VAR.Pub.SER = "203.0.113.14,14580"   'SQL SERVER 서버
                    M_L_VAR.Pub.DBS = "jwdb_viet"           'SQL SERVER 디비명
                    M_L_VAR.Pub.IDS = My.Settings.SQLUser    'SQL SERVER 계정
                    M_L_VAR.Pub.PWS = My.Settings.SQLPassword         'SQL SERVER 패스워드

                    If File.Exists(Application.StartupPath & "\ID.DAT") = False Then
                        My.Computer.Network.DownloadFile("\\203.0.113.14\D$\DOWNLOAD\download\REPORT_LT/ID.DAT",
                                                         Application.StartupPath & "\ID.DAT",
                                                         My.Settings.ShareUser, My.Settings.SharePassword)
                    End If
                Case "3"
                    M_L_VAR.Pub.SER = "192.168.0.2, 14580"   'SQL SERVER 서버
                    M_L_VAR.Pub.DBS = "jwdb_viet"           'SQL SERVER 디비명
                    M_L_VAR.Pub.IDS = My.Settings.SQLUser    'SQL SERVER 계정
                    M_L_VAR.Pub.PWS = My.Settings.SQLPassword         'SQL SERVER 패스워드

                    If File.Exists(Application.StartupPath & "\ID.DAT") = False Then
                        My.Computer.Network.DownloadFile("\\203.0.113.218\D$\DOWNLOAD\download\REPORT_LT/ID.DAT",
                                                         Application.StartupPath & "\ID.DAT",
                                                         My.Settings.ShareUser, My.Settings.SharePassword)
                    End If

            End Select
            ' A non-empty SQLServer setting overrides whatever address the POS branch chose.
            If My.Settings.SQLServer <> "" Then M_L_VAR.Pub.SER = My.Settings.SQLServer

            '언어변경 
            If System.IO.Directory.Exists(Application.StartupPath & "\en-US\") = False Then
                '풀더생성
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\en-US\")
            End If
            ' Recovers the LCID from the item text: for "1033 : English ...", InStr finds " : " at
            ' position 5, Mid returns "1033 ", and CInt gives 1033, which then sets the UI culture
            ' for forms created afterwards.
            NATint = CInt(Mid(cboLanguage.SelectedItem, 1, InStr(cboLanguage.SelectedItem, " : ")))
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(NATint)

            If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = False Then
                '풀더생성
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\REPORT_XML\")
            End If

            ' Single quotes are removed from both boxes because their text is concatenated between
            ' quotes in the WHERE clause below.
            txtLOGID.Text = Replace(txtLOGID.Text, "'", "")
            txtPASWD.Text = Replace(txtPASWD.Text, "'", "")

            ' Stops here when the ID check fails, leaving the form open with focus on the ID box.
            If Not M_L_CTRL.OBJ_CHK("사용자ID", txtLOGID, errMain, True) Then
                txtLOGID.Focus()
                Exit Sub
            End If


            ' On a failed connection the handler exits without closing the form; any message comes
            ' from SQLServer_Connection itself.
            If Not M_G_DB.SQLServer_Connection(M_L_VAR.cn, M_L_VAR.cn2, False) Then
                Exit Sub
            End If

                ' A match on both emp_code and password is required; on failure both connections
                ' are closed before leaving so a retry starts fresh.
                If Not TCFUSER.SEARCH_TCFUSER(True, " WHERE emp_code  = '" & txtLOGID.Text & "'    AND password  = '" & txtPASWD.Text & "' ") Then
                    M_CTR.MsgBoxEx("[ID]와 [비밀번호]가 일치하지 않습니다.",
                                    Nothing,
                                    "LOGIN ERROR", Nothing, Nothing)
                    If M_L_VAR.cn.State = ConnectionState.Open Then M_L_VAR.cn.Close()
                    If M_L_VAR.cn2.State = ConnectionState.Open Then M_L_VAR.cn2.Close()
                    Exit Sub
                End If

                ' An account without a team code is rejected even when the ID and password
                ' matched.
                If TCFUSER.D_TCFUSER.team_code = "" Then
                    M_CTR.MsgBoxEx("[부서]가 배정되지 않은 계정입니다.", Nothing,
                                            "LOGIN ERROR", Nothing, Nothing)
                    If M_L_VAR.cn.State = ConnectionState.Open Then M_L_VAR.cn.Close()
                    If M_L_VAR.cn2.State = ConnectionState.Open Then M_L_VAR.cn2.Close()
                    Exit Sub
                End If

                ' Copies the matched user record into the shared Pub state for the rest of the
                ' program; SAJ, GRP and LVL are fixed values, not read from the user row.
                M_L_VAR.Pub.SAJ = "000000"
                M_L_VAR.Pub.SAN = TCFUSER.D_TCFUSER.emp_code
                M_L_VAR.Pub.SNAM = TCFUSER.D_TCFUSER.emp_kname
                M_L_VAR.Pub.NAM = TCFUSER.D_TCFUSER.emp_kname
                M_L_VAR.Pub.GRP = ""
                M_L_VAR.Pub.POTCD = TCFUSER.D_TCFUSER.team_code
                M_L_VAR.Pub.TEAM = TCFUSER.D_TCFUSER.TEAM
                M_L_VAR.Pub.GRPCD_MENU = TCFUSER.D_TCFUSER.GRPCD
                M_L_VAR.Pub.LVL = 10

            ' Saves only the ID, with an empty second line, so the next start refills the ID and
            ' leaves the password blank.
            WRITE_TO_ID("ID.DAT", txtLOGID.Text, "")

        Catch oExcept As Exception
            M_CTR.MsgLogBox(oExcept)
        End Try

        ' Reached after a successful login or after a caught exception; the earlier Exit Sub paths
        ' skip it and keep the form open.
        M_L_APP.JDATE_SET()
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLOGID.KeyDown, txtPASWD.KeyDown
        ' The password box triggers login on Enter exactly as a button click would.
        If sender.Equals(txtLOGID) Then M_CTR.SendTab(e.KeyCode)
        If sender.Equals(txtPASWD) Then
            If e.KeyCode = Keys.Enter Then
                btnLogin.PerformClick()
            End If
        End If
    End Sub
    Private Sub mskJOBNO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles mskJOBNO.KeyDown
        M_CTR.SendTab(e.KeyCode)

    End Sub

    Private Function WRITE_TO_ID(ByVal FileName As String,
                              ByVal STR1 As Object,
                              ByVal STR2 As Object) As String
        Dim nHndl As Integer = 0
        Dim cTemp As String = ""
        Try
            nHndl = FreeFile()
            ' Deleting first means the file ends up holding just the two new lines; if the file
            ' does not exist, Kill raises, the Catch returns "", and nothing is written.
            Kill(FileName)
            FileOpen(nHndl, FileName, OpenMode.Append, OpenAccess.Write)
            ' WriteLine encloses each string in double quotes, for example "E001", which
            ' READ_TO_ID strips again.
            WriteLine(nHndl, STR1)
            WriteLine(nHndl, STR2)
            FileClose(nHndl)
            '- 함수 값 설정
            WRITE_TO_ID = cTemp
        Catch ex As Exception
            ' - 설정 에러
            WRITE_TO_ID = ""
        End Try
    End Function

    Private Function READ_TO_ID(ByVal FileName As String) As String
        Dim nHndl As Integer = 0
        Dim cTemp As String = ""

        Try
            nHndl = FreeFile()
            FileOpen(nHndl, FileName, OpenMode.Input, OpenAccess.Read)

            ' An empty file clears both boxes instead of reading.
            If EOF(1) = True Then
                Me.txtLOGID.Text = ""
                Me.txtPASWD.Text = ""
            Else
                Me.txtLOGID.Text = LineInput(1)
                Me.txtPASWD.Text = LineInput(1)

                ' Drops the first and last characters, the quotes added by WriteLine: "E001"
                ' becomes E001, and the written empty string "" becomes a zero-length result.
                Me.txtLOGID.Text = Mid(Me.txtLOGID.Text, 2, Len(Me.txtLOGID.Text) - 2)
                Me.txtPASWD.Text = Mid(Me.txtPASWD.Text, 2, Len(Me.txtPASWD.Text) - 2)

            End If
            FileClose(nHndl)
            '- 함수 값 설정
            READ_TO_ID = cTemp
        Catch ex As Exception
            ' - 설정 에러
            READ_TO_ID = ""
        End Try
    End Function
End Class
