''' <summary>
''' Application-level routines: one fills PUB.DAT and PUB.TIM from SQLServer_Date and
''' SQLServer_Time, and the other exits the application, optionally after a confirmation dialog.
''' </summary>
Module M_L_APP

    Public Function JDATE_SET() As Boolean
        Try

            PUB.DAT = SQLServer_Date()
            PUB.TIM = SQLServer_Time()

            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try

    End Function

    Public Sub APP_EXIT(Optional ByVal QuickExit As Boolean = False)

        If QuickExit Then

            Application.Exit()

        Else
            Dim MsgResult As _MSG_RESULT
            MsgResult = MsgBoxEx("프로그램을 종료하시겠습니까?", _MSG_STYLE.OKCancel, "프로그램 종료", Nothing, Nothing, "", "", "")

            ' Only an OK result exits, and any other result leaves the application running.
            If MsgResult = _MSG_RESULT.OK Then
                Application.Exit()
            End If
        End If

    End Sub
End Module
