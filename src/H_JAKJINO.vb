' Lookup dialog that lists records from the SP_HLPJAKJINO_SEARCH_1 stored procedure in grid vS1
' and hands the chosen row back to the caller through the shared C_Pipe. The constructor stores
' the filter arguments and the pipe; Load either waits for the user or, for the RECIPE_CODE type,
' searches at once. Searches go through DATA_SEARCH01, which takes a start and end word from the
' index grid vS2 via vS2_Check and rebuilds vS1 in one of two column layouts. A double-click or
' Enter on vS1 reaches btnBR1_Click, which writes RetValue and RetKey and closes the form.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Public Class H_JAKJINO : Inherits B_HELP2
    ''' <summary>
    ''' Row count of the last search result, used to size vS1 and to decide whether a progress bar
    ''' is shown.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Filter values from the constructor, passed unchanged to the stored procedure; wJAKJINO and
    ''' wSTNO also choose the grid layout and the returned key, and wTYPE changes Load and the
    ''' returned value.
    ''' </summary>
    Dim wBSEL, wDGUBN, wJAKJINO, wSTNO, wTYPE As String
    Sub New(ByRef Value As C_Pipe, ByVal BSEL As String, ByVal DGUBN As String, Optional ByVal JAKJINO As String = "", Optional ByVal STNO As String = "", Optional ByVal TYPE As String = "")
        InitializeComponent()
        Me.ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")
        wBSEL = BSEL
        wDGUBN = DGUBN
        wJAKJINO = JAKJINO
        wSTNO = STNO
        wTYPE = TYPE
        ' The caller's pipe is kept so btnBR1_Click can write the result into it before the form
        ' closes.
        Pipe = Value
        Pipe.Response = Me
    End Sub

    Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        M_SPREAD.SPR_SET(vS1, 0, 0, 1, OperationMode.RowMode, True, True, False, False)
        M_SPREAD.SPR_SET(vS2, 0, 0, 41, OperationMode.SingleSelect, True, True, False, False)
        Me.Text = My.rs.Name.rsH_JAKJINO & "[H_JAKJINO]"
        Me.MenuEnabled = False
        Me.MultiSelect = False
        ' Default search header; header double-clicks in multi-select mode and row double-clicks
        ' in single mode change it.
        W1_Head = 2
        ' For RECIPE_CODE the search box is locked to wSTNO and the list loads immediately without
        ' user input.
        If wTYPE = "RECIPE_CODE" Then
            objSearch.Enabled = False
            objSearch.Data = wSTNO
            DATA_SEARCH01(W1_Head)
        End If
    End Sub

    Public Overridable Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Dim rt_Row = vS1.ActiveSheet.ActiveRowIndex
        Dim rbRow, row As Integer
        If Me.MultiSelect Then
            Dim wCODES, wNAMES As String
            wCODES = ""
            wNAMES = ""
            ' Each row with non-empty column 0 data adds its code and name, each ending in ';', so
            ' picking codes A and B returns "A;B;".
            For row = 0 To vS1.ActiveSheet.RowCount - 1
                If M_SPREAD.getData(vS1, 0, row) <> "" Then
                    wCODES = wCODES & M_SPREAD.getData(vS1, 0, row) & ";"
                    If wSTNO <> "" Then
                        If Trim(M_SPREAD.getCell(vS1, 2, row)) = "" Then
                            wNAMES = wNAMES & "[FILENO]" & M_SPREAD.getCell(vS1, 1, row) & ";"
                        Else
                            wNAMES = wNAMES & M_SPREAD.getCell(vS1, 2, row) & ";"
                        End If
                    Else
                        wNAMES = wNAMES & M_SPREAD.getCell(vS1, 0, row) & ";"
                    End If
                    rbRow = rbRow + 1
                End If
            Next
            Pipe.RetValue = wCODES
            Pipe.RetKey = wNAMES
            Me.Close()
        Else
            ' If the active row has no column 0 data nothing is returned and the form stays open.
            If M_SPREAD.getData(vS1, 0, rt_Row) <> "" Then
                ' Column 2 holds JAKJINO in the STNO layout, so a RECIPE_CODE lookup returns the
                ' JAKJINO of the chosen style row.
                If wTYPE = "RECIPE_CODE" Then                 'RECIPE_CODE 구분
                    Pipe.RetValue = Trim(M_SPREAD.getData(vS1, 2, rt_Row)) '지시단위
                Else
                    Pipe.RetValue = Trim(M_SPREAD.getData(vS1, 0, rt_Row))
                End If
                ' In a style search the key is the JAKJINO cell, or "[FILENO]" plus FILENO when
                ' that row has no JAKJINO, e.g. blank JAKJINO and FILENO F1 gives "[FILENO]F1".
                If wSTNO <> "" Then
                    If Trim(M_SPREAD.getCell(vS1, 2, rt_Row)) = "" Then
                        Pipe.RetKey = "[FILENO]" & Trim(M_SPREAD.getCell(vS1, 1, rt_Row)) '스타일이면
                    Else
                        Pipe.RetKey = Trim(M_SPREAD.getCell(vS1, 2, rt_Row))
                    End If
                Else
                    Pipe.RetKey = Trim(M_SPREAD.getCell(vS1, 0, rt_Row))
                End If
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnBL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBL1.Click

    End Sub

  Private Sub vS_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles vS1.CellDoubleClick

    If MultiSelect Then
      If sender.Equals(vS1) Then
        ' Row -1 is the column header: headers 1 and 2 set W1_Head, and any header click reloads
        ' the list.
        If e.Row = -1 Then
          If e.Column = 1 Then
            W1_Head = 1
          End If
          If e.Column = 2 Then
            W1_Head = 2
          End If
          DATA_SEARCH01(W1_Head)
                    vS1.Focus()
          Return
        End If
        ' A data-row double-click flips the row's column 0 flag between 1 and 0.
        If M_SPREAD.getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
          M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0)
        Else
          M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1)
        End If
      End If
    Else
      If sender.Equals(vS1) Then
        ' Only data rows confirm; a header double-click just updates W1_Head for later searches.
        If e.Row <> -1 Then btnBR1.PerformClick()
        If e.Column = 2 Then
          W1_Head = 1
        Else
          W1_Head = 2
        End If
                vS1.Focus()
            End If
    End If
  End Sub

    Private Sub vS_MouseUp(sender As Object, e As MouseEventArgs) Handles vS2.MouseUp
        If sender.Equals(vS2) Then
            ' Clicking a letter in vS2 reloads the list for the range vS2_Check derives from the
            ' active row.
            DATA_SEARCH01(W1_Head)
        End If
    End Sub

    Private Sub vS_KeyDown(sender As Object, e As KeyEventArgs) Handles vS1.KeyDown
        Select Case e.KeyCode
            ' Enter on the list acts as the OK button.
            Case Keys.Enter
                btnBR1.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Returns True once rows are loaded; returns False on an exception or when neither wJAKJINO
    ''' nor wSTNO is set, and falls out with the default False when no rows come back.
    ''' </summary>
    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Dim objRow As DataRow
        Dim wStr, wEndStr, wNM, wNO As String
        Dim rt_Head, rt_Row, row As Integer
        Try
            wStr = "" : wEndStr = "" : wNM = "" : wNO = ""
            rt_Head = vS1.ActiveSheet.ActiveRowIndex
            rt_Row = vS2.ActiveSheet.ActiveRowIndex
            row = 0
            M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            ' The OK button stays disabled on an empty result or error and is re-enabled only
            ' after rows are loaded.
            btnBR1.Enabled = False

            ' wStr and wEndStr stay empty when ALL, .. or NUM is selected in vS2.
            vS2_Check(wStr, wEndStr)

            vS1.SuspendLayout()
            DS01 = M_G_DB.PrcDS("SP_HLPJAKJINO_SEARCH_1", cn, wBSEL, wDGUBN, wJAKJINO, wSTNO, wTYPE, "", "", objSearch.Data, wStr, wEndStr)
            If DS01.Tables(0).Rows.Count = 0 Then
                vS1.ResumeLayout(True)
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Exit Function
            Else
                Dsu01 = DS01.Tables(0).Rows.Count
                ' The progress bar is set up only above 10000 rows.
                If Dsu01 > 10000 Then
                    M_L_CTRL.PRG_SET(prg, Me, Dsu01)
                End If
                M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)

                row = 0
                For Each objRow In DS01.Tables(0).Rows
                    M_L_CTRL.PRG_VALUE(prg, row + 1)

                    ' The layout depends only on the stored filters, with wJAKJINO taking
                    ' precedence over wSTNO; this layout hides columns 1, 2 and 5.
                    If wJAKJINO <> "" Then
                        vS1.ActiveSheet.Columns(0).Label = "작지번호"
                        M_SPREAD.setData(vS1, 0, row, objRow("JAKJINO"))
                        M_SPREAD.setCell(vS1, 0, row, objRow("JAKJINO"))
                        M_SPREAD.setData(vS1, 3, row, objRow("FNAME"))
                        M_SPREAD.setData(vS1, 4, row, objRow("CNAME"))
                        vS1.ActiveSheet.SetColumnWidth(1, 0)
                        vS1.ActiveSheet.SetColumnWidth(2, 0)
                        vS1.ActiveSheet.SetColumnWidth(5, 0)
                    ElseIf wSTNO <> "" Then
                        vS1.ActiveSheet.Columns(0).Label = "스타일 번호"
                        vS1.ActiveSheet.Columns(1).Label = "FILENO"
                        vS1.ActiveSheet.Columns(2).Label = "작지번호"
                        M_SPREAD.setData(vS1, 0, row, objRow("STNO"))
                        M_SPREAD.setCell(vS1, 0, row, objRow("STNO"))
                        M_SPREAD.setData(vS1, 1, row, objRow("FILENO"))
                        M_SPREAD.setCell(vS1, 1, row, objRow("FILENO"))
                        M_SPREAD.setData(vS1, 2, row, objRow("JAKJINO"))
                        M_SPREAD.setCell(vS1, 2, row, objRow("JAKJINO"))
                        M_SPREAD.setData(vS1, 3, row, objRow("FNAME"))
                        M_SPREAD.setData(vS1, 4, row, objRow("CNAME"))
                        M_SPREAD.setData(vS1, 5, row, objRow("FLOT"))
                        vS1.ActiveSheet.SetColumnWidth(0, 200)
                        vS1.ActiveSheet.SetColumnWidth(1, 100)
                    Else
                        ' Reached only when at least one row came back but neither filter is set.
                        MsgBox("[SEARCH] 오류")
                        Me.Close()
                        vS1.ResumeLayout(True)
                        Return False
                    End If
                    row = row + 1
                Next objRow
                M_SPREAD.SPR_END(vS1)
                btnBR1.Enabled = True
                vS1.ResumeLayout(True)
                Return True
            End If
        Catch ex As Exception
            ' Errors are logged and btnBR1 stays disabled because the method leaves before
            ' re-enabling it.
            M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets SWORD to the active vS2 letter and EWORD to the letter in the row below, giving the
    ''' start and end of a range for the stored procedure.
    ''' </summary>
    Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim rt_Row As Integer
        Dim tp_Get As String
        rt_Row = vS2.ActiveSheet.ActiveRowIndex
        tp_Get = Trim(M_SPREAD.getData(vS2, 0, rt_Row))
        ' ALL, .. and NUM leave both arguments as the caller passed them.
        If tp_Get <> "ALL" AndAlso tp_Get <> ".." AndAlso tp_Get <> "NUM" Then
            SWORD = Trim(M_SPREAD.getData(vS2, 0, rt_Row))
            ' Two rows are offset before the index is tested: active row 14 gives EWORD "A",
            ' active row 40 gives an empty EWORD, and active row 5 takes the text of row 6.
            Select Case rt_Row - 2
                Case 12 : EWORD = "A"
                Case 38 : EWORD = ""
                Case Else
                    EWORD = Trim(M_SPREAD.getData(vS2, 0, rt_Row + 1))
            End Select
        End If
    End Function
End Class
