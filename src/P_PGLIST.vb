''' <summary>
''' Lets a user pick a team group, browse that group's program list level by level in the vS1 grid,
''' and save each program's check flag for the group. Team entries come from TCF011 into the combo
''' as "[code] name", and the three characters after the bracket key every program query against
''' T_PGLIST joined to T_PGLIST_RPT_BASIC. The position in the tree is kept in form fields: NODE
''' holds the level of the item whose children are shown (empty at the top), and SORT1/SORT2 bound
''' the SORT range of those children. Double-clicking an item drills down through DATA_SEARCH01, and
''' the trailing caption row climbs back up through DATA_SEARCH02. Saving writes the checks of the
''' visible rows back.
''' </summary>
Public Class P_PGLIST
    Inherits Calvenex.B_PFP1

    Private w_COMPETENCE As T_COMPETENCE.T_COMPETENCE_AREA
    ''' <summary>
    ''' Reused for every row in objGRPSAVE_Click; only GRPCD_MENU, PRGTAG and XCHK are set before
    ''' each update.
    ''' </summary>
    Private w_PGLIST As T_PGLIST.T_PGLIST_AREA

    ''' <summary>
    ''' Row count of the last non-empty DATA_SEARCH01 result; above 10000 rows a progress bar is set
    ''' up.
    ''' </summary>
    Dim Dsu01 As Integer = 0
    ''' <summary>
    ''' Grid column order. objGRPSAVE_Click reads columns 0 and 2 by number, so CHK and PRGTAG must
    ''' stay first and third.
    ''' </summary>
    Private Enum colvS1
        CHK
        PRGNAME_K
        PRGTAG
        PRGNODE
        SORT
    End Enum
    ''' <summary>
    ''' SORT1 and SORT2 are the exclusive lower and upper SORT bounds of the current child list;
    ''' SORT2 carries over between drill-downs and is reset to 9999 whenever the top level is
    ''' loaded.
    ''' </summary>
    Dim SORT1 As String = "0001"
    Dim SORT2 As String = "9999"
    ''' <summary>
    ''' SORT3 and SORT4 bracket the parent's siblings in DATA_SEARCH02: they are the nearest earlier
    ''' and later items one level higher.
    ''' </summary>
    Dim SORT3 As String = "0001"
    Dim SORT4 As String = "9999"
  
    ''' <summary>
    ''' Level of the item whose children fill the grid, so listed rows are at NODE + 1. Arithmetic
    ''' on it relies on implicit string-to-number conversion.
    ''' </summary>
    Dim NODE As String = ""
    ''' <summary>
    ''' Set by DATA_SEARCH01 when its query returns no rows, so the double-click handler can restore
    ''' the previous list.
    ''' </summary>
    Dim CHECK As Boolean

    Private Sub P_PGLIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------------------------------------------------------------------------------------------------------------------'
        Me.Text = Me.Text & " [" & Me.Name & "]"
        Call Me.FORM_INIT()                                                                     'FORM INIT
        Call Me.DATA_INIT()
        ' Fills the group combo, from whose selected text every program query takes its group
        ' code.
        Call Me.GRPCD_MENU_Display()
        '----------------------------------------------------------------------------------------------------------------------'
    End Sub

    Private Sub FORM_INIT()
        Call M_L_CTRL.TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, False}, {"", "", "", "", ""}) 'TOOLSTRIP SETTING
        Call M_SPREAD.SPR_SET(vS1, 4, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, False, False, False, False)
    End Sub

    Private Sub DATA_INIT()
        Call M_L_APP.JDATE_SET()                                                                                '작업일자를 SET
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. A'B becomes
    ''' A''B; Nothing becomes an empty string.
    ''' </summary>
    Private Function SQL_TEXT(ByVal Value As Object) As String
        Return Replace(Convert.ToString(Value), "'", "''")
    End Function

    ''' <summary>
    ''' Loads the top-level (PRGNODE 1) items of the selected group and resets the tree state, so
    ''' later drill-downs start from the full 0001 to 9999 range. Unlike DATA_SEARCH01, it adds no
    ''' trailing caption row.
    ''' </summary>
    Private Sub objGROUP_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objMGROUP.cboTextSelectedIndexChanged, btnSearch.Click
        '--------------------------------------------------------------------------------------------------------------------------------------------'
        Dim I01 As Integer = 0
        Dim DR01 As DataRow

        SORT1 = "0001"
        SORT2 = "9999"
        NODE = ""

        ' Characters 2 to 4 of "[A01] Sales" give A01; a blank selection leaves the grid
        ' untouched.
        If Mid(Me.objMGROUP.cboText.Text, 2, 3) = "" Then GoTo PROC_EXIT

        Try

            M_L_VAR.SQL = " SELECT A.POTCD, A.TEAM, A.GRPCD_MENU, B.PRGTAG, "
            ' PRGNAME_K joins menu number, name and report number where present, e.g. MENUNO 3,
            ' PRGNAME List and RPTNO R1 give "3. List(R1)".
            M_L_VAR.SQL += " CASE WHEN MENUNO <> '' AND RPTNO <> '' THEN MENUNO + '. ' + PRGNAME + '(' + RPTNO + ')'
                          WHEN MENUNO <> '' THEN MENUNO + '. ' + PRGNAME
                          WHEN RPTNO <> '' THEN PRGNAME + '(' + RPTNO + ')'
                          ELSE PRGNAME
                          END AS PRGNAME_K, B.PRGNODE, B.SORT, A.XCHK " & vbCrLf
            M_L_VAR.SQL += " FROM T_PGLIST A JOIN T_PGLIST_RPT_BASIC B on A.PRGTAG = B.PRGTAG " & vbCrLf
            M_L_VAR.SQL += " WHERE A.GRPCD_MENU = '" & SQL_TEXT(Mid(Me.objMGROUP.cboText.Text, 2, 3)) & "' " & vbCrLf
            M_L_VAR.SQL += " AND B.PRGNODE  = '1' " & vbCrLf
            M_L_VAR.SQL += " ORDER BY B.SORT " & vbCrLf

            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)

            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                Call M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            Else
                ' Sizes the grid to exactly the number of result rows.
                Call M_SPREAD.SPR_CLEAR(vS1, 0, M_L_VAR.DS01.Tables(0).Rows.Count, M_L_VAR.DS01.Tables(0).Rows.Count)

                For Each DR01 In M_L_VAR.DS01.Tables(0).Rows
                    Call M_L_CTRL.PRG_VALUE(prg, I01 + 1)

                    ' Only XCHK 1 sets the check box; any other value leaves it unset.
                    If DR01("XCHK") = "1" Then
                        Call M_SPREAD.setData(vS1, colvS1.CHK, I01, True, "", False)
                    End If
                    Call M_SPREAD.setData(vS1, colvS1.PRGNAME_K, I01, DR01("PRGNAME_K"), "", False)
                    Call M_SPREAD.setData(vS1, colvS1.PRGTAG, I01, DR01("PRGTAG"), "", False)
                    Call M_SPREAD.setData(vS1, colvS1.PRGNODE, I01, DR01("PRGNODE"), "", False)
                    Call M_SPREAD.setData(vS1, colvS1.SORT, I01, DR01("SORT"), "", False)

                    I01 += 1
                Next
            End If

        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
        End Try

PROC_EXIT:
    End Sub

    ''' <summary>
    ''' Double-clicking an item lists its children. Double-clicking a row with no PRGTAG (the
    ''' trailing caption row or a blank row) climbs back one level.
    ''' </summary>
    Private Sub vS1_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        Dim iRow As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim iCol As Integer = vS1.ActiveSheet.ActiveColumnIndex

        If sender.Equals(vS1) Then

            If M_SPREAD.getData(vS1, colvS1.PRGTAG, iRow) = "" Then

                If NODE = "1" Then
                    Call objGROUP_cboTextSelectedIndexChanged(sender, e)
                    GoTo PROC_EXIT
                Else
                    ' Row 0's SORT is the first listed child. DATA_SEARCH02 finds the parent's
                    ' siblings around it, and NODE steps back so that listed rows stay at NODE +
                    ' 1.
                    DATA_SEARCH02(NODE + 1, M_SPREAD.getData(vS1, colvS1.SORT, 0))
                    NODE = NODE - 1
                    GoTo PROC_EXIT
                End If

            End If

            ' The clicked item's SORT becomes the lower bound and its level becomes NODE.
            SORT1 = M_SPREAD.getData(vS1, colvS1.SORT, iRow)
            NODE = M_SPREAD.getData(vS1, colvS1.PRGNODE, iRow)

            ' When SEARCH_PGLIST reports a match, the SORT it leaves in D_PGLIST becomes the upper
            ' bound. Otherwise the previous SORT2 stays, which is the upper bound of the list
            ' being drilled from.
            If T_PGLIST.SEARCH_PGLIST(Mid(Me.objMGROUP.cboText.Text, 2, 3), NODE, SORT1, SORT2) = True Then

                SORT2 = T_PGLIST.D_PGLIST.SORT
            End If
            ' Lists the level below the clicked item whose SORT lies strictly between the two
            ' bounds.
            DATA_SEARCH01(NODE + 1, SORT1, SORT2)
            ' An empty result has already cleared the grid, so the clicked row's own level is
            ' redisplayed and NODE is stepped back to match. A top-level item has no level above
            ' it, so the top-level list is reloaded instead.
            If CHECK = True Then
                If NODE = "1" Then
                    Call objGROUP_cboTextSelectedIndexChanged(sender, e)
                    GoTo PROC_EXIT
                End If
                DATA_SEARCH02(NODE + 1, SORT1)
                NODE = NODE - 1
                GoTo PROC_EXIT
            End If
        End If
PROC_EXIT:
    End Sub

    ''' <summary>
    ''' Writes the check state of each listed row to T_PGLIST for the selected group: XCHK 1 when
    ''' checked and 2 otherwise.
    ''' </summary>
    Private Sub objGRPSAVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGRPSAVE.Click
        '--------------------------------------------------------------------------------------------------------------------------------------------'
        Dim I01 As Integer = 0
        Dim bolUPDATE As Boolean = False

        If Trim(Mid(Me.objMGROUP.cboText.Text, 2, 3)) = "" Then
            Call M_CTR.MsgBoxEx(Calvenex.My.rs.Msg.rsM_0004, M_CTR._MSG_STYLE.vbOKOnly, Nothing, Nothing, Nothing, "", "", "")
            GoTo PROC_EXIT
        End If


        For I01 = 0 To vS1.ActiveSheet.RowCount - 1

            ' The first row without a PRGTAG ends the loop, so it stops at the trailing caption
            ' row.
            If M_SPREAD.getData(vS1, 2, I01) = "" Then Exit For

            w_PGLIST.GRPCD_MENU = Mid(Me.objMGROUP.cboText.Text, 2, 3)
            w_PGLIST.PRGTAG = M_SPREAD.getData(vS1, 2, I01)
            If M_SPREAD.getData(vS1, 0, I01) = True Then
                w_PGLIST.XCHK = "1"
            Else
                w_PGLIST.XCHK = "2"
            End If

            ' The confirmation shows only if the first row's update affects rows and no later
            ' update returns zero or less. A later success cannot restore the flag after a
            ' failure.
            If T_PGLIST.UPDATE_PGLIST(w_PGLIST) > 0 Then
                If I01 = 0 Then bolUPDATE = True
            Else
                bolUPDATE = False
            End If
        Next

        If bolUPDATE = True Then
            Call M_CTR.MsgBoxEx(Calvenex.My.rs.Msg.rsM_0009, M_CTR._MSG_STYLE.vbOKOnly, Nothing, Nothing, Nothing, "", "", "")
        End If

PROC_EXIT:

    End Sub

    ''' <summary>
    ''' Lists items at level NODE whose SORT lies strictly between SORT1 and SORT2. The comparison
    ''' is on text, which matches numeric order for equal-width values like 0150. Returns True for
    ''' both empty and filled results; only an exception gives False.
    ''' </summary>
    Private Function DATA_SEARCH01(ByVal NODE, ByVal SORT1, ByVal SORT2) As Boolean
        '--------------------------------------------------------------------------------------------------------------------------------------------'
        CHECK = False
        Try
            Dim DR01 As DataRow = Nothing
            Dim I01 As Integer = 0

            Call M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            vS1.Enabled = False

            M_L_VAR.SQL = " SELECT A.POTCD, A.TEAM, A.GRPCD_MENU, B.PRGTAG, "
            M_L_VAR.SQL += " CASE WHEN MENUNO <> '' AND RPTNO <> '' THEN MENUNO + '. ' + PRGNAME + '(' + RPTNO + ')'
                          WHEN MENUNO <> '' THEN MENUNO + '. ' + PRGNAME
                          WHEN RPTNO <> '' THEN PRGNAME + '(' + RPTNO + ')'
                          ELSE PRGNAME
                          END AS PRGNAME_K, B.PRGNODE, B.SORT, A.XCHK " & vbCrLf
            M_L_VAR.SQL += " FROM T_PGLIST A JOIN T_PGLIST_RPT_BASIC B on A.PRGTAG = B.PRGTAG " & vbCrLf
            M_L_VAR.SQL += " WHERE GRPCD_MENU = '" & SQL_TEXT(Mid(Me.objMGROUP.cboText.Text, 2, 3)) & "' " & vbCrLf
            M_L_VAR.SQL += " AND B.PRGNODE = '" & SQL_TEXT(NODE) & "' " & vbCrLf
            M_L_VAR.SQL += " AND B.SORT > '" & SQL_TEXT(SORT1) & "' " & vbCrLf
            M_L_VAR.SQL += " AND B.SORT < '" & SQL_TEXT(SORT2) & "' " & vbCrLf
            M_L_VAR.SQL += " ORDER BY B.SORT " & vbCrLf

            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)

            ' On an empty result the grid stays cleared, and CHECK tells the caller to restore a
            ' list.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                vS1.Enabled = True
                Call M_CTR.MsgBoxEx(Calvenex.My.rs.Msg.rsM_0003, M_CTR._MSG_STYLE.vbOKOnly, "DATA_SEARCH01", Nothing, Nothing, "", "", "")
                CHECK = True
                GoTo PROC_EXIT
            Else
                Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count
                If Dsu01 > 10000 Then
                    Call M_L_CTRL.PRG_SET(prg, Me, Dsu01)
                End If
                ' One extra row holds the caption row appended after the loop.
                Call M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01 + 1, Dsu01 + 1)
                vS1.Enabled = False

                I01 = 0

                For Each DR01 In M_L_VAR.DS01.Tables(0).Rows
                    Call M_L_CTRL.PRG_VALUE(prg, I01 + 1)

                    If DR01("XCHK") = "1" Then
                        Call M_SPREAD.setData(vS1, colvS1.CHK, I01, True, "", False)
                    End If
                    Call M_SPREAD.setData(vS1, colvS1.PRGNAME_K, I01, DR01("PRGNAME_K"), "", False)
                    Call M_SPREAD.setData(vS1, colvS1.PRGTAG, I01, DR01("PRGTAG"), "", False)
                    Call M_SPREAD.setData(vS1, colvS1.PRGNODE, I01, DR01("PRGNODE"), "", False)
                    Call M_SPREAD.setData(vS1, colvS1.SORT, I01, DR01("SORT"), "", False)

                    I01 += 1
                Next

                ' This caption row has no PRGTAG, which is what the double-click handler and the
                ' save loop check to treat it as the way back.
                Call M_SPREAD.setData(vS1, colvS1.PRGNAME_K, I01, "뒤로 가기", "", False)

                Call M_SPREAD.SPR_END(vS1)

            End If

PROC_EXIT:
            Return True
        Catch ex As Exception
            vS1.Enabled = True
            Call M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows the siblings of the current parent. NODE here is one above the listed level, so NODE -
    ''' 2 is the grandparent level. Example: children at level 3 start at SORT 0150, and level-1
    ''' items sit at 0100 and 0200. Then SORT3 = 0100 and SORT4 = 0200, DATA_SEARCH01(2, 0100, 0200)
    ''' lists the level-2 items between them, and SORT2 becomes 0199.
    ''' </summary>
    Private Function DATA_SEARCH02(ByVal NODE, ByVal SORT) As Boolean
        '--------------------------------------------------------------------------------------------------------------------------------------------'
        Try
            Dim DR01 As DataRow = Nothing

            Call M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            vS1.Enabled = False

            ' Nearest grandparent-level item before SORT, found by descending order.
            M_L_VAR.SQL = " SELECT TOP 1 A.POTCD, A.TEAM, A.GRPCD_MENU, B.PRGTAG, "
            M_L_VAR.SQL += " CASE WHEN MENUNO <> '' AND RPTNO <> '' THEN MENUNO + '. ' + PRGNAME + '(' + RPTNO + ')'
                          WHEN MENUNO <> '' THEN MENUNO + '. ' + PRGNAME
                          WHEN RPTNO <> '' THEN PRGNAME + '(' + RPTNO + ')'
                          ELSE PRGNAME
                          END AS PRGNAME_K, B.PRGNODE, B.SORT, A.XCHK " & vbCrLf
            M_L_VAR.SQL += " FROM T_PGLIST A JOIN T_PGLIST_RPT_BASIC B on A.PRGTAG = B.PRGTAG " & vbCrLf
            M_L_VAR.SQL += " WHERE GRPCD_MENU = '" & SQL_TEXT(Mid(Me.objMGROUP.cboText.Text, 2, 3)) & "' " & vbCrLf
            M_L_VAR.SQL += " AND B.PRGNODE = '" & SQL_TEXT(NODE - 2) & "' " & vbCrLf
            M_L_VAR.SQL += " AND B.SORT < '" & SQL_TEXT(SORT) & "' " & vbCrLf
            M_L_VAR.SQL += " ORDER BY B.SORT DESC" & vbCrLf

            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)

            If M_L_VAR.DS01.Tables(0).Rows.Count <> 0 Then
                For Each DR01 In M_L_VAR.DS01.Tables(0).Rows
                    ' TOP 1 yields at most one row.
                    SORT3 = DR01("SORT")
                Next
            Else
                ' With no earlier item at that level, the range starts at the beginning of the list.
                SORT3 = ""
            End If

            ' Nearest grandparent-level item after SORT; when there is none, the range runs up to
            ' 9999.
            M_L_VAR.SQL = " SELECT TOP 1 A.POTCD, A.TEAM, A.GRPCD_MENU, B.PRGTAG, "
            M_L_VAR.SQL += " CASE WHEN MENUNO <> '' AND RPTNO <> '' THEN MENUNO + '. ' + PRGNAME + '(' + RPTNO + ')'
                          WHEN MENUNO <> '' THEN MENUNO + '. ' + PRGNAME
                          WHEN RPTNO <> '' THEN PRGNAME + '(' + RPTNO + ')'
                          ELSE PRGNAME
                          END AS PRGNAME_K, B.PRGNODE, B.SORT, A.XCHK " & vbCrLf
            M_L_VAR.SQL += " FROM T_PGLIST A JOIN T_PGLIST_RPT_BASIC B on A.PRGTAG = B.PRGTAG " & vbCrLf
            M_L_VAR.SQL += " WHERE GRPCD_MENU = '" & SQL_TEXT(Mid(Me.objMGROUP.cboText.Text, 2, 3)) & "' " & vbCrLf
            M_L_VAR.SQL += " AND B.PRGNODE = '" & SQL_TEXT(NODE - 2) & "' " & vbCrLf
            M_L_VAR.SQL += " AND B.SORT > '" & SQL_TEXT(SORT) & "' " & vbCrLf
            M_L_VAR.SQL += " ORDER BY B.SORT " & vbCrLf

            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)

            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                SORT4 = "9999"
            Else
                For Each DR01 In M_L_VAR.DS01.Tables(0).Rows
                    SORT4 = DR01("SORT")
                Next
            End If


            Call Me.DATA_SEARCH01(NODE - 1, SORT3, SORT4)
            ' One less than SORT4 with the same width, e.g. 0200 gives 0199. It is set after the
            ' listing so that it bounds the next drill-down.
            SORT2 = Format(CDbl(SORT4) - 1, StrDup(Len(SORT4), "0"))
PROC_EXIT:
            Return True
        Catch ex As Exception
            vS1.Enabled = True
            Call M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the group combo from TCF011 for the fixed category codes, with entries of the form
    ''' [code] name separated by semicolons.
    ''' </summary>
    Private Function GRPCD_MENU_Display() As Boolean
        '-------------------------------------------------------------------------------------------------------------------------------------'
        'Team TCF011     
        Dim DR01 As DataRow = Nothing
        Dim W_DBLK_DLFIELD01 As String = Nothing

        Try

            Me.objMGROUP.Clear()

            M_L_VAR.SQL = "SELECT RTRIM(CLASS_CODE) TEAM_CODE, CLASS_NAME TEAM_NAME   " & vbCrLf
            M_L_VAR.SQL += "FROM TCF011     " & vbCrLf
            M_L_VAR.SQL += "WHERE UPMUGU_CODE = '30' AND BULRU_CODE = '46'    " & vbCrLf

            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)
            

            ' With no rows the combo stays cleared.
            If Not M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
               
                ' The string starts with a semicolon, and each entry adds a trailing one; the last
                ' trailing semicolon is cut below, e.g. two teams give ;[A01] X;[B02] Y.
                W_DBLK_DLFIELD01 = ";"
                For Each DR01 In M_L_VAR.DS01.Tables(0).Rows

                    ' RTRIM on the code keeps the closing bracket right after it; the program
                    ' queries use only the first three characters after the bracket.
                    W_DBLK_DLFIELD01 += "[" & DR01("TEAM_CODE") & "] " & DR01("TEAM_NAME") & ";"

                Next
                '전체를 수정
                W_DBLK_DLFIELD01 = Mid(W_DBLK_DLFIELD01, 1, Len(W_DBLK_DLFIELD01) - 1)
                Me.objMGROUP.Data = W_DBLK_DLFIELD01
            End If
PROC_EXIT:
            Return True
        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function
End Class
