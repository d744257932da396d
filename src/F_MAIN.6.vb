' Main window of the report program: on load it first shows as a plain window, runs the login
' dialog, optionally rebuilds its components for the chosen language, then either becomes an MDI
' container with a permitted menu or exits. FORM_INIT sets the window state and title from the Pub
' values and, when Pub.SAN is set, calls MENU_AUTHORITY. MENU_AUTHORITY shows and renames menu
' items whose control names match PRGTAG values read from the database. Logout closes both
' connections and all child windows, then reruns the load path. Tree selections go through
' FormCall unless blnEventAccess is set.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class F_MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents NODE5_RPTNO_0521_KNIT_DEPT As ToolStripMenuItem
    Friend WithEvents NODE5_RPTNO_0523_KNIT_DEPT As ToolStripMenuItem
    Friend WithEvents RPTNO_0261 As ToolStripMenuItem
    Friend WithEvents RPTNO_0262 As ToolStripMenuItem
    Friend WithEvents RPTNO_0263 As ToolStripMenuItem
    Friend WithEvents RPTNO_0264 As ToolStripMenuItem
    Friend WithEvents RPTNO_0265 As ToolStripMenuItem
    Friend WithEvents RPTNO_0268 As ToolStripMenuItem

    ''' <summary>
    ''' When True, the next BeforeSelect skips FormCall; BeforeSelect always resets it, so one True
    ''' suppresses exactly one selection.
    ''' </summary>
    Private blnEventAccess As Boolean = False   '노드선택이벤트 허용설정여부

    Private frmActive As System.Windows.Forms.Form = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub F_MAIN_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' FORM_INIT(True) later overwrites this short title with server, database and user
            ' details.
            Text = "REPORT_LT " & Application.ProductVersion
            ' With False the menu is hidden, the form is not an MDI container and the background
            ' is white while login runs.
            FORM_INIT(False)

            Dim F_LOGIN_MESSAGE = New F_LOGIN
            ' ShowDialog blocks, so the checks below run only after the login dialog has closed.
            F_LOGIN_MESSAGE.ShowDialog(Me)
            F_LOGIN_MESSAGE.Dispose()

            '다국어전환
            If Pub.NAT = "3" Then                      '로그인 창에서 언어를 선택한 경우
                mnuMain.Dispose()                       'the setup below makes the menu anew; the old one goes
                InitializeComponent()                   '다국어 컴포넌트 초기화
            End If

            ' Both a user name and an open connection are required; if either is missing the
            ' program leaves through APP_EXIT(True).
            If Not IsNothing(Pub.NAM) AndAlso cn.State = ConnectionState.Open Then
                FORM_INIT(True)
                JDATE_SET()
            Else
                APP_EXIT(True)
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The Visible flag drives menu visibility, MDI container mode and background colour together,
    ''' so the form is either fully set up or bare.
    ''' </summary>
    Private Sub FORM_INIT(ByVal Visible As Boolean)
        Dim TXT As String = ""
        '프로그램 화면 초기화
        mnuMain.Visible = Visible
        Me.IsMdiContainer = Visible
        If Visible = False Then
            Me.BackColor = Color.White
        Else
            Me.BackColor = Color.WhiteSmoke
        End If

        ' A Pub.POS outside 1 to 3 leaves TXT empty and the title shows only spacing in that slot.
        Select Case Pub.POS
            Case 1
                TXT = "내부접속"
            Case 2
                TXT = "외부접속"
            Case 3
                TXT = "개발접속"
        End Select

        Me.Text = "REPORT_LT" & " " & Application.ProductVersion & "  SERVER  :  " & Pub.SER & "    DataBase  : " & Pub.DBS & "  " & TXT & "    사용자명 : " & Pub.SNAM & "    Version : " & Pub.VER

        '언어전환 적용
        mitFile.Text = My.rs.Txt.rsC_MainMenu_File
        mitFileExit.Text = My.rs.Txt.rsC_MainMenu_FIle_Exit
        mitWindow.Text = My.rs.Txt.rsC_MainMenu_Window
        mitWindowC.Text = My.rs.Txt.rsC_MainMenu_Window_C
        mitWindowH.Text = My.rs.Txt.rsC_MainMenu_Window_H
        mitWindowV.Text = My.rs.Txt.rsC_MainMenu_Window_V

        ' This does not depend on Visible, so the first call in F_MAIN_Load also runs it whenever
        ' Pub.SAN is already set.
        If Not (Pub.SAN Is Nothing) Then
            MENU_AUTHORITY()
        End If
    End Sub

    Private Sub mitFile_Click(sender As System.Object, e As System.EventArgs) Handles mitFileExit.Click
        ' The sender check means no other item wired to this handler can trigger an exit.
        If sender.Equals(mitFileExit) Then
            APP_EXIT(False)
        End If
    End Sub

    Private Sub BTN_LOGOUT_Click(sender As System.Object, e As System.EventArgs) Handles BTN_LOGOUT.Click
        If cn.State = ConnectionState.Open Then
            cn.Close()
        End If
        If cn2.State = ConnectionState.Open Then
            cn2.Close()
        End If
        ' Open job windows close first: the load makes the form a plain window again.
        For Each frm As Form In Me.MdiChildren
            frm.Close()
        Next
        ' Rerunning the load shows the login dialog again and rebuilds the menu for whoever signs
        ' in.
        F_MAIN_Load(sender, e)

    End Sub

    Private Sub mitWindow_Click(sender As Object, e As EventArgs)
        ' Any sender other than the three Window items leaves the layout unchanged.
        If sender.Equals(mitWindowC) = True Then
            Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
        End If
        If sender.Equals(mitWindowH) = True Then
            Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
        End If
        If sender.Equals(mitWindowV) = True Then
            Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
        End If
    End Sub

    Private Sub treMain_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub treMain_BeforeSelect(sender As Object, e As System.Windows.Forms.TreeViewCancelEventArgs)
        If blnEventAccess = False Then
            If IsNothing(e.Node) = False Then
                FormCall(e.Node.Tag, e.Node.Text)
            End If
        End If
        blnEventAccess = False
    End Sub


    ''' <summary>
    ''' Always returns Nothing; its only results are menu visibility, item text and the message on
    ''' an empty list.
    ''' </summary>
    Private Function MENU_AUTHORITY()

        If Pub.SAN = cPEACESAN Then    '전체 메뉴 노출
            PROFIT_LOSS_MANAGE.Visible = True
            COMPETENCE_MANAGE.Visible = True
            PGLIST_MANAGE.Visible = True
        ElseIf Pub.SAN = "00000056" Then    '일부메뉴 노출
            PROFIT_LOSS_MANAGE.Visible = True
        End If

        '메뉴리스트 불러오기
        If (Pub.GRPCD_MENU Is Nothing) Or (Pub.SAN = cPEACESAN) Or (Pub.SAN = "20200205") Or (Pub.SAN = "99999999") Then
            ' Used when no menu group is set or for the listed SAN codes; group '000' is read and
            ' XCHK is ignored. Example: MENUNO '3', PRGNAME 'Sales', RPTNO '0261' gives "3.
            ' Sales(0261)"; with MENUNO empty it gives "Sales(0261)".
            SQL = " SELECT B.GRPCD_MENU, A.PRGTAG, " & vbCrLf
            SQL = SQL & " CASE WHEN MENUNO <> '' AND RPTNO <> '' THEN MENUNO + '. ' + PRGNAME + '(' + RPTNO + ')'
                          WHEN MENUNO <> '' THEN MENUNO + '. ' + PRGNAME
                          WHEN RPTNO <> '' THEN PRGNAME + '(' + RPTNO + ')'
                          ELSE PRGNAME
                          END AS PRGNAME_K, A.PRGNODE, A.SORT, B.XCHK "
            SQL = SQL & " FROM T_PGLIST_RPT_BASIC A JOIN T_PGLIST B ON A.PRGTAG = B.PRGTAG " & vbCrLf
            SQL = SQL & " WHERE GRPCD_MENU = '000'" & vbCrLf        '전체 메뉴 그룹(코드 : 000)
            SQL = SQL & " ORDER BY SORT " & vbCrLf          '순서정렬
            '실행
            DS01 = SqlDS(SQL, cn)           '실행

            ' With no rows only a message appears; items keep the visibility and text they already
            ' had.
            If DS01.Tables(0).Rows.Count = 0 Then
                MsgBoxEx(My.rs.Msg.rsM_0003, MsgBoxStyle.OkOnly, "MENU_AUTHORITY", Nothing, Nothing, "", "", "")
            Else
                For i As Integer = 0 To DS01.Tables(0).Rows.Count - 1
                    PGMENU = DS01.Tables(0).Rows(i).Item("PRGTAG")
                    PGKNAME = DS01.Tables(0).Rows(i).Item("PRGNAME_K")
                    ' Rows whose PRGTAG names no menu item on this form are skipped.
                    If FindByName(Of ToolStripMenuItem)(Me, PGMENU) IsNot Nothing Then
                        FindByName(Of ToolStripMenuItem)(Me, PGMENU).Visible = True
                        FindByName(Of ToolStripMenuItem)(Me, PGMENU).Text = PGKNAME
                    End If
                Next
            End If

        Else
            SQL = " SELECT B.GRPCD_MENU, A.PRGTAG, " & vbCrLf
            SQL = SQL & " CASE WHEN MENUNO <> '' AND RPTNO <> '' THEN MENUNO + '. ' + PRGNAME + '(' + RPTNO + ')'
                          WHEN MENUNO <> '' THEN MENUNO + '. ' + PRGNAME
                          WHEN RPTNO <> '' THEN PRGNAME + '(' + RPTNO + ')'
                          ELSE PRGNAME
                          END AS PRGNAME_K, A.PRGNODE, A.SORT, B.XCHK "
            SQL = SQL & " FROM T_PGLIST_RPT_BASIC A JOIN T_PGLIST B ON A.PRGTAG = B.PRGTAG " & vbCrLf
            ' Doubling single quotes keeps a quote in the group code from ending the SQL literal.
            SQL = SQL & " WHERE GRPCD_MENU = '" & Replace(Pub.GRPCD_MENU, "'", "''") & "'" & vbCrLf
            SQL = SQL & " ORDER BY SORT " & vbCrLf
            '실행
            DS01 = SqlDS(SQL, cn)           '실행

            If DS01.Tables(0).Rows.Count = 0 Then
                MsgBoxEx(My.rs.Msg.rsM_0003, MsgBoxStyle.OkOnly, "MENU_AUTHORITY", Nothing, Nothing, "", "", "")
            Else
                For i As Integer = 0 To DS01.Tables(0).Rows.Count - 1
                    PGMENU = DS01.Tables(0).Rows(i).Item("PRGTAG")
                    PGKNAME = DS01.Tables(0).Rows(i).Item("PRGNAME_K")

                    If FindByName(Of ToolStripMenuItem)(Me, PGMENU) IsNot Nothing Then      '찾는 컨트롤이 존재하지 않으면 다음 작업을 건너뜀
                        ' XCHK "2" hides the item and keeps its old text; any other value shows it
                        ' under the built name.
                        If DS01.Tables(0).Rows(i).Item("XCHK") = "2" Then                                    'XCHK(활용) Y/N
                            FindByName(Of ToolStripMenuItem)(Me, PGMENU).Visible = False                                           '비활성화
                        Else
                            FindByName(Of ToolStripMenuItem)(Me, PGMENU).Visible = True                                           '노출
                            FindByName(Of ToolStripMenuItem)(Me, PGMENU).Text = PGKNAME                                            '메뉴명
                        End If
                    End If
                Next
            End If

        End If


        Return Nothing
    End Function
    ''' <summary>
    ''' Untyped fields holding the current row's tag and display name during the MENU_AUTHORITY
    ''' loops.
    ''' </summary>
    Private PGMENU
    Private PGKNAME

    ''' <summary>
    ''' Only the tag "EXIT" in any letter case acts: it calls APP_EXIT(False) and returns False.
    ''' Every other tag returns True and opens nothing.
    ''' </summary>
    Public Function FormCall(ByVal Index As String, ByVal Name As String) As Boolean
        Select Case UCase(Index)
            Case "EXIT"
                APP_EXIT(False)
                Return False
        End Select

        Return True
    End Function

End Class
