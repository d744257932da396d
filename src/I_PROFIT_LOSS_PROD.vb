''' <summary>
''' Edits one month's production cost lines (weight and amount per cost category) in the spread grid
''' vs1, keyed by the month chosen in objYEAR. The constructor fixes the mode and the starting date,
''' and Load fills the grid from the stored procedure by calling DATA_SEARCH01. Pressing btnBR1 runs
''' DATA_INSERT, DATA_UPDATE or DATA_DELETE according to wJOB. Each of these first passes
''' DATA_CHECK, then copies the grid into A_PROFIT_LOSS_PROD through DATA_MOVE, then writes each row
''' through T_PROFIT_LOSS_PROD. On success, the result code is placed in Pipe.RetValue for the
''' caller that opened the form.
''' </summary>
Public Class I_PROFIT_LOSS_PROD
    Inherits Calvenex.B_ISUD0

    ''' <summary>
    ''' Spread column indexes for vs1, used by both setData and getData, so a column moved in the
    ''' grid must be renumbered here; ETC has an amount column only.
    ''' </summary>
    Private Enum colvS1 As Integer
        BOILER_WGT = 0
        BOILER_AMT = 1
        WASTEWATER_WGT = 2
        WASTEWATER_AMT = 3
        INDUSTRIALWATER_WGT = 4
        INDUSTRIALWATER_AMT = 5
        ELECTRIC_WGT = 6
        ELECTRIC_AMT = 7
        DYE_WGT = 8
        DYE_AMT = 9
        RECIPE_WGT = 10
        RECIPE_AMT = 11
        COMPONENT_WGT = 12
        COMPONENT_AMT = 13
        CONSUMABLES_WGT = 14
        CONSUMABLES_AMT = 15
        DOMESTIC_EMPLOYEE_WGT = 16
        DOMESTIC_EMPLOYEE_AMT = 17
        FOREIGN_EMPLOYEE_WGT = 18
        FOREIGN_EMPLOYEE_AMT = 19
        ETC_AMT = 20
    End Enum
    ''' <summary>
    ''' Mode passed to the constructor; it decides which search runs on Load, which buttons show,
    ''' and which save path btnBR1 takes.
    ''' </summary>
    Private wJOB As _JOB
    ''' <summary>
    ''' Only its JDATE is used, carrying the constructor's date until DATA_INIT puts it into the
    ''' combo box.
    ''' </summary>
    Private L_PROFIT_LOSS_PROD As T_PROFIT_LOSS_PROD.T_PROFIT_LOSS_PROD_AREA
    Private W_PROFIT_LOSS_PROD As T_PROFIT_LOSS_PROD.T_PROFIT_LOSS_PROD_AREA
    ''' <summary>
    ''' Rebuilt by DATA_MOVE on each save, with one element per non-empty grid row.
    ''' </summary>
    Private A_PROFIT_LOSS_PROD() As T_PROFIT_LOSS_PROD.T_PROFIT_LOSS_PROD_AREA
    ''' <summary>
    ''' Set on any key press and cleared on lost focus.
    ''' </summary>
    Private focuscheck As Boolean
    ''' <summary>
    ''' Holds the row count of the last successful DATA_SEARCH01.
    ''' </summary>
    Private Dsu01 As Integer

    ''' <summary>
    ''' Pipe.Response is pointed back at this form so the caller can read the RetValue set after a
    ''' save.
    ''' </summary>
    Sub New(ByVal w As _JOB, ByRef Value As C_Pipe, ByVal JDATE As String)
        Call InitializeComponent()
        wJOB = w
        L_PROFIT_LOSS_PROD.JDATE = JDATE
        Me.Pipe = Value
        Me.Pipe.Response = Me

    End Sub

    ''' <summary>
    ''' FORM_INIT must run before the mode switch, because it hides btnBL1 and the insert and update
    ''' cases show it again.
    ''' </summary>
    Private Sub I_PROFIT_LOSS_PROD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call FORM_INIT()
        Call DATA_INIT()
        Select Case wJOB
            Case _JOB.update
                Me.btnBL1.Visible = True
                Call DATA_SEARCH01()
            Case _JOB.insert
                Me.btnBL1.Visible = True
                Call DATA_SEARCH01()
            ' Delete mode loads nothing, so the grid stays empty on open.
            Case _JOB.delete

            Case _JOB.search
                ' Search mode is read-only: the edit panel is disabled and the save button is
                ' hidden before the data loads.
                Me.pnlMain1.Enabled = False
                Me.btnBR1.Visible = False
                Call DATA_SEARCH01()
        End Select
    End Sub

    Private Sub FORM_INIT()
        Call M_L_CTRL.ISUD_SET(Me, wJOB, My.rs.Name.rsi_PROFIT_LOSS_PROD & "[I_PROFIT_LOSS_PROD]")
        Me.btnBL1.Visible = False
    End Sub

    Private Sub DATA_INIT()
        ' The search key and every saved JDATE are derived from this combo text, so it must parse
        ' as a date.
        objYEAR.cboText.Text = L_PROFIT_LOSS_PROD.JDATE
    End Sub

    ''' <summary>
    ''' Result codes are "1" for insert, "3" for update and "4" for delete; a failed or cancelled
    ''' save leaves RetValue unchanged.
    ''' </summary>
    Private Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Select Case wJOB
            Case _JOB.insert
                If DATA_INSERT() = True Then Me.Pipe.RetValue = "1"
            Case _JOB.update
                If DATA_UPDATE() = True Then Me.Pipe.RetValue = "3"
            Case _JOB.search

            Case _JOB.delete
                If DATA_DELETE() = True Then Me.Pipe.RetValue = "4"
        End Select

    End Sub

    Private Sub OBJbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub obj_textTextKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Else
                ' Every key code takes this branch.
                focuscheck = True
        End Select
    End Sub

    Private Sub obj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If focuscheck = True Then focuscheck = False
    End Sub

    Private Sub vS1_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles vs1.Change
        Dim w_row As Integer = e.Row

        Dim w_col As Integer = e.Column
    End Sub

    Private Sub vS1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vs1.CellClick
    End Sub

    Private Function DATA_SEARCH01() As Boolean
        Dim i As Integer = 0
        Dim dr1 As DataRow

        Try

            ' The month key is the first six characters of DATE2STR for the selected date,
            ' trimmed, and is sent as the procedure's only parameter.
            DS01 = M_G_DB.PrcDS("USP_PROFIT_LOSS_PROD_MANAGEMENT_VER1", cn, Trim(Mid(M_G_CONV.DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6)))

            ' With no rows, the grid keeps whatever it already showed and the method returns
            ' False.
            If DS01.Tables(0).Rows.Count = 0 Then
                Return False
            End If
            Dsu01 = DS01.Tables(0).Rows.Count

            For Each dr1 In DS01.Tables(0).Rows

                ' Data row i goes to grid row i; a DBNull value makes CDbl throw, which ends the
                ' load through the Catch, so rows already written stay in the grid.
                Call setData(vs1, colvS1.BOILER_WGT, i, CDbl(dr1.Item("BOILER_WGT")))
                Call setData(vs1, colvS1.BOILER_AMT, i, CDbl(dr1.Item("BOILER_AMT")))
                Call setData(vs1, colvS1.WASTEWATER_WGT, i, CDbl(dr1.Item("WASTEWATER_WGT")))
                Call setData(vs1, colvS1.WASTEWATER_AMT, i, CDbl(dr1.Item("WASTEWATER_AMT")))
                Call setData(vs1, colvS1.INDUSTRIALWATER_WGT, i, CDbl(dr1.Item("INDUSTRIALWATER_WGT")))
                Call setData(vs1, colvS1.INDUSTRIALWATER_AMT, i, CDbl(dr1.Item("INDUSTRIALWATER_AMT")))
                Call setData(vs1, colvS1.ELECTRIC_WGT, i, CDbl(dr1.Item("ELECTRIC_WGT")))
                Call setData(vs1, colvS1.ELECTRIC_AMT, i, CDbl(dr1.Item("ELECTRIC_AMT")))
                Call setData(vs1, colvS1.DYE_WGT, i, CDbl(dr1.Item("DYE_WGT")))
                Call setData(vs1, colvS1.DYE_AMT, i, CDbl(dr1.Item("DYE_AMT")))
                Call setData(vs1, colvS1.RECIPE_WGT, i, CDbl(dr1.Item("RECIPE_WGT")))
                Call setData(vs1, colvS1.RECIPE_AMT, i, CDbl(dr1.Item("RECIPE_AMT")))
                Call setData(vs1, colvS1.COMPONENT_WGT, i, CDbl(dr1.Item("COMPONENT_WGT")))
                Call setData(vs1, colvS1.COMPONENT_AMT, i, CDbl(dr1.Item("COMPONENT_AMT")))
                Call setData(vs1, colvS1.CONSUMABLES_WGT, i, CDbl(dr1.Item("CONSUMABLES_WGT")))
                Call setData(vs1, colvS1.CONSUMABLES_AMT, i, CDbl(dr1.Item("CONSUMABLES_AMT")))
                Call setData(vs1, colvS1.DOMESTIC_EMPLOYEE_WGT, i, CDbl(dr1.Item("DOMESTIC_EMPLOYEE_WGT")))
                Call setData(vs1, colvS1.DOMESTIC_EMPLOYEE_AMT, i, CDbl(dr1.Item("DOMESTIC_EMPLOYEE_AMT")))
                Call setData(vs1, colvS1.FOREIGN_EMPLOYEE_WGT, i, CDbl(dr1.Item("FOREIGN_EMPLOYEE_WGT")))
                Call setData(vs1, colvS1.FOREIGN_EMPLOYEE_AMT, i, CDbl(dr1.Item("FOREIGN_EMPLOYEE_AMT")))
                Call setData(vs1, colvS1.ETC_AMT, i, CDbl(dr1.Item("ETC_AMT")))

                i += 1
            Next

            Return True

        Catch ex As Exception
            ' The error is logged and Nothing is returned, which the Boolean return turns into
            ' False.
            Call M_CTR.MsgLogBox(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the month is still open for editing, or when it has closed but the user
    ''' passes the G_PROFIT_LOSS permission check; in every other case it returns False.
    ''' </summary>
    Protected Overrides Function DATA_CHECK() As Boolean
        Dim C_today As String
        Dim C_Yymm As String
        Dim C_dd As String
        Dim C_ddd As Date
        Dim C_date1 As Date
        Dim C_date2 As Date

        Try

            C_Yymm = Mid(objYEAR.cboText.Text, 1, 4)
            ' Takes the two month characters after the year and adds one, so "2024-03" gives "04"
            ' and "2024-12" gives "13", which the next block turns into "01" of 2025.
            C_dd = Format(CInt(Mid(objYEAR.cboText.Text, 6, 2) + 1), "00")

            If C_dd = "13" Then
                C_dd = "01"
                C_Yymm = CInt(C_Yymm) + 1
            End If
            ' C_date1 is one day before the date parsed from the year, the next month and the day
            ' part.
            C_date1 = DateAdd(DateInterval.Day, -1, CDate(C_Yymm & "-" & C_dd & "+01"))
            ' The cutoff is today minus modifiable_period() days; for example, with a period of 10
            ' on the 15th, the cutoff is the 5th.
            C_ddd = DateAdd(DateInterval.Day, -CInt(modifiable_period()), Today)

            ' Dates are compared as DATE2STR strings; when the month's date falls on or before the
            ' cutoff, the permission check decides.
            If M_G_CONV.DATE2STR(C_date1) <= M_G_CONV.DATE2STR(C_ddd) Then
                If T_COMPETENCE.CHK_COMPET_DATE("G_PROFIT_LOSS", M_L_VAR.Pub.SAN) = False Then
                    MsgBox("입력 가능 기한이 지났습니다.")
                    ' Returning Nothing gives False, so the caller stops before DATA_MOVE.
                    Return Nothing
                End If
            End If

            Return True

        Catch ex As Exception
            ' Any exception, such as unparsable combo text, returns False without logging.
            Return Nothing
        End Try
    End Function

    Protected Overrides Function DATA_MOVE() As Boolean

        Dim i As Integer = 0 '// spread Loop counter
        Dim j As Integer = 0 '// spread Loop counter
        Try
            ' NonEmptyRowCount bounds the loop, so rows below the last filled one are never
            ' copied.
            For i = 0 To vs1.Sheets(0).NonEmptyRowCount - 1

                ' j rises in step with i, so the array is resized to exactly the copied row count;
                ' when the grid has no non-empty rows, the array keeps its earlier value.
                ReDim Preserve A_PROFIT_LOSS_PROD(j)
                A_PROFIT_LOSS_PROD(j) = New T_PROFIT_LOSS_PROD.T_PROFIT_LOSS_PROD_AREA

                ' Every row gets the same month key, so all rows are written against one record
                ' key.
                A_PROFIT_LOSS_PROD(j).JDATE = Mid(M_G_CONV.DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6)
                ' Cells that are blank or non-numeric are skipped, leaving the field at the
                ' default of the new instance.
                If IsNumeric(getData(vs1, colvS1.BOILER_WGT, i)) = True Then A_PROFIT_LOSS_PROD(j).BOILER_WGT = CDbl(Trim(getData(vs1, colvS1.BOILER_WGT, i)))
                If IsNumeric(getData(vs1, colvS1.BOILER_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).BOILER_AMT = CDbl(Trim(getData(vs1, colvS1.BOILER_AMT, i)))
                If IsNumeric(getData(vs1, colvS1.WASTEWATER_WGT, i)) = True Then A_PROFIT_LOSS_PROD(j).WASTEWATER_WGT = CDbl(Trim(getData(vs1, colvS1.WASTEWATER_WGT, i)))
                If IsNumeric(getData(vs1, colvS1.WASTEWATER_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).WASTEWATER_AMT = CDbl(Trim(getData(vs1, colvS1.WASTEWATER_AMT, i)))
                If IsNumeric(getData(vs1, colvS1.INDUSTRIALWATER_WGT, i)) = True Then A_PROFIT_LOSS_PROD(j).INDUSTRIALWATER_WGT = CDbl(Trim(getData(vs1, colvS1.INDUSTRIALWATER_WGT, i)))
                If IsNumeric(getData(vs1, colvS1.INDUSTRIALWATER_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).INDUSTRIALWATER_AMT = CDbl(Trim(getData(vs1, colvS1.INDUSTRIALWATER_AMT, i)))
                If IsNumeric(getData(vs1, colvS1.ELECTRIC_WGT, i)) = True Then A_PROFIT_LOSS_PROD(j).ELECTRIC_WGT = CDbl(Trim(getData(vs1, colvS1.ELECTRIC_WGT, i)))
                If IsNumeric(getData(vs1, colvS1.ELECTRIC_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).ELECTRIC_AMT = CDbl(Trim(getData(vs1, colvS1.ELECTRIC_AMT, i)))
                If IsNumeric(getData(vs1, colvS1.DYE_WGT, i)) = True Then A_PROFIT_LOSS_PROD(j).DYE_WGT = CDbl(Trim(getData(vs1, colvS1.DYE_WGT, i)))
                If IsNumeric(getData(vs1, colvS1.DYE_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).DYE_AMT = CDbl(Trim(getData(vs1, colvS1.DYE_AMT, i)))
                If IsNumeric(getData(vs1, colvS1.RECIPE_WGT, i)) = True Then A_PROFIT_LOSS_PROD(j).RECIPE_WGT = CDbl(Trim(getData(vs1, colvS1.RECIPE_WGT, i)))
                If IsNumeric(getData(vs1, colvS1.RECIPE_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).RECIPE_AMT = CDbl(Trim(getData(vs1, colvS1.RECIPE_AMT, i)))
                If IsNumeric(getData(vs1, colvS1.COMPONENT_WGT, i)) = True Then A_PROFIT_LOSS_PROD(j).COMPONENT_WGT = CDbl(Trim(getData(vs1, colvS1.COMPONENT_WGT, i)))
                If IsNumeric(getData(vs1, colvS1.COMPONENT_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).COMPONENT_AMT = CDbl(Trim(getData(vs1, colvS1.COMPONENT_AMT, i)))
                If IsNumeric(getData(vs1, colvS1.CONSUMABLES_WGT, i)) = True Then A_PROFIT_LOSS_PROD(j).CONSUMABLES_WGT = CDbl(Trim(getData(vs1, colvS1.CONSUMABLES_WGT, i)))
                If IsNumeric(getData(vs1, colvS1.CONSUMABLES_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).CONSUMABLES_AMT = CDbl(Trim(getData(vs1, colvS1.CONSUMABLES_AMT, i)))
                If IsNumeric(getData(vs1, colvS1.DOMESTIC_EMPLOYEE_WGT, i)) = True Then A_PROFIT_LOSS_PROD(j).DOMESTIC_EMPLOYEE_WGT = CDbl(Trim(getData(vs1, colvS1.DOMESTIC_EMPLOYEE_WGT, i)))
                If IsNumeric(getData(vs1, colvS1.DOMESTIC_EMPLOYEE_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).DOMESTIC_EMPLOYEE_AMT = CDbl(Trim(getData(vs1, colvS1.DOMESTIC_EMPLOYEE_AMT, i)))
                If IsNumeric(getData(vs1, colvS1.FOREIGN_EMPLOYEE_WGT, i)) = True Then A_PROFIT_LOSS_PROD(j).FOREIGN_EMPLOYEE_WGT = CDbl(Trim(getData(vs1, colvS1.FOREIGN_EMPLOYEE_WGT, i)))
                If IsNumeric(getData(vs1, colvS1.FOREIGN_EMPLOYEE_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).FOREIGN_EMPLOYEE_AMT = CDbl(Trim(getData(vs1, colvS1.FOREIGN_EMPLOYEE_AMT, i)))
                If IsNumeric(getData(vs1, colvS1.ETC_AMT, i)) = True Then A_PROFIT_LOSS_PROD(j).ETC_AMT = CDbl(Trim(getData(vs1, colvS1.ETC_AMT, i)))

                j = j + 1

            Next

            Return True

        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Performs an upsert: for each copied row it searches by JDATE, then updates a match or
    ''' inserts a new record.
    ''' </summary>
    Protected Overrides Function DATA_INSERT() As Boolean
        Dim i As Integer = 0

        Try
            ' A False from DATA_CHECK stops the save; the return value of DATA_MOVE is ignored.
            If DATA_CHECK() = False Then Return Nothing
            Call DATA_MOVE()
            If Not IsNothing(A_PROFIT_LOSS_PROD) Then
                For i = 0 To UBound(A_PROFIT_LOSS_PROD)
                    ' Rows with an empty JDATE are skipped here only, not in DATA_UPDATE.
                    If A_PROFIT_LOSS_PROD(i).JDATE <> "" Then
                        If T_PROFIT_LOSS_PROD.SEARCH_PROFIT_LOSS_PROD(A_PROFIT_LOSS_PROD(i).JDATE) = True Then
                            T_PROFIT_LOSS_PROD.UPDATE_PROFIT_LOSS_PROD(A_PROFIT_LOSS_PROD(i))
                        Else
                            T_PROFIT_LOSS_PROD.INSERT_PROFIT_LOSS_PROD(A_PROFIT_LOSS_PROD(i))
                        End If
                    End If
                Next
                ' The success message appears once after the loop, whatever each write did.
                Call M_CTR.MsgBoxEx("등록되었습니다.")
            Else
                ' Even this branch returns True, so btnBR1 still sets RetValue to "1".
                MsgBox("등록할 데이터가 없습니다")
            End If

            Return True

        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same search-then-insert-or-update logic as DATA_INSERT, but checks no empty JDATE
    ''' and shows no message.
    ''' </summary>
    Protected Overrides Function DATA_UPDATE() As Boolean

        Dim i As Integer = 0

        Try
            If DATA_CHECK() = False Then Return Nothing
            Call DATA_MOVE()
            If Not IsNothing(A_PROFIT_LOSS_PROD) Then
                Dim k As Integer = UBound(A_PROFIT_LOSS_PROD)
                For i = 0 To k
                    If T_PROFIT_LOSS_PROD.SEARCH_PROFIT_LOSS_PROD(A_PROFIT_LOSS_PROD(i).JDATE) = False Then
                        T_PROFIT_LOSS_PROD.INSERT_PROFIT_LOSS_PROD(A_PROFIT_LOSS_PROD(i))
                    Else
                        T_PROFIT_LOSS_PROD.UPDATE_PROFIT_LOSS_PROD(A_PROFIT_LOSS_PROD(i))
                    End If

                Next
            End If
            Return True

        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Calls DELETE_PROFIT_LOSS_PROD for every copied row, after the same deadline check that the
    ''' other saves use.
    ''' </summary>
    Protected Overrides Function DATA_DELETE() As Boolean

        Dim i As Long = 0
        Try
            If DATA_CHECK() = False Then Return Nothing
            Call DATA_MOVE()
            If Not IsNothing(A_PROFIT_LOSS_PROD) Then
                Dim k As Long = UBound(A_PROFIT_LOSS_PROD)
                For i = 0 To k
                    Call T_PROFIT_LOSS_PROD.DELETE_PROFIT_LOSS_PROD(A_PROFIT_LOSS_PROD(i))
                Next
            End If
            ' This message is shown even when the array was Nothing and nothing was deleted.
            Call M_CTR.MsgBoxEx("데이타가 삭제되었습니다.", , "DATA_DELETE", , errMain)
            Return True

        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
            Return Nothing
        End Try
    End Function

    Public Overrides Sub cmsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Row As Integer = vs1.ActiveSheet.ActiveRow.Index

        ' The clicked menu item goes to CMS_CHK.
        Call CMS_CHK(sender)

    End Sub

End Class
