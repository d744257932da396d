' Helpers that clear files from a folder under the application's startup directory, stream a local
' file to an FTP URL, and create a directory at an FTP URL. Each reports success as a Boolean. The
' FTP routines close whatever response or stream they opened in Finally.
Imports System.IO
Imports System.Net

Module M_FTP

    ''' <summary>
    ''' Removes only the files Dir lists with the Normal attribute directly in the folder, and
    ''' leaves subfolders. Any exception returns False, and files deleted before it stay deleted.
    ''' </summary>
    Public Function FolderFile_Delete(ByVal Folder As String) As Boolean
        Try
            Dim folderPath As String = Application.StartupPath & "\" & Folder & "\"
            ' Dir with a path starts a listing, and the parameterless Dir() call continues it
            ' until it returns an empty string.
            Dim fileName As String = Dir(folderPath, FileAttribute.Normal)

            Do While fileName <> ""
                Kill(folderPath & fileName)
                fileName = Dir()
            Loop

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function Upload(ByVal fileName As String, ByVal uploadUrl As String, ByVal ID As String, ByVal PW As String) As Boolean
        Dim ftpRequest As FtpWebRequest = Nothing
        Dim ftpStream As Stream = Nothing
        Dim fs As FileStream = Nothing
        Dim ftpResponse As FtpWebResponse = Nothing

        Try
            ' A non-FTP URL fails this cast. Only the three caught exception types return False,
            ' so any other exception reaches the caller.
            ftpRequest = CType(WebRequest.Create(uploadUrl), FtpWebRequest)
            ftpRequest.Credentials = New NetworkCredential(ID, PW)
            ftpRequest.Method = WebRequestMethods.Ftp.UploadFile
            ftpRequest.Proxy = Nothing
            ftpStream = ftpRequest.GetRequestStream()
            ' The local file is opened after the FTP data stream, so a missing file raises an
            ' IOException that is logged.
            fs = File.Open(fileName, FileMode.Open)
            ' An upper bound of 1024 gives a 1025-byte buffer. Each pass writes only bytesRead, so
            ' a final short read of 300 bytes sends exactly 300.
            Dim buffer As Byte() = New Byte(1024) {}
            Dim bytesRead As Integer

            While True
                bytesRead = fs.Read(buffer, 0, buffer.Length)
                If bytesRead = 0 Then
                    Exit While
                End If
                ftpStream.Write(buffer, 0, bytesRead)
            End While

            ' The request stream is closed before GetResponse so the server sees the end of the
            ' upload and replies.
            ftpStream.Close()
            ftpResponse = CType(ftpRequest.GetResponse(), FtpWebResponse)

            Return True


        Catch ue As UriFormatException


            MsgLogBox(ue)
            Return False
        Catch e As IOException
            MsgLogBox(e)
            Return False
        Catch wex As WebException

            MsgLogBox(wex)
            Return False
        Finally
            If ftpResponse IsNot Nothing Then
                ftpResponse.Close()
            End If


            If fs IsNot Nothing Then
                fs.Close()
            End If

            If ftpStream IsNot Nothing Then
                ftpStream.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Success means GetResponse returned. A server refusal arrives as a WebException and yields
    ''' False without logging, unlike Upload.
    ''' </summary>
    Public Function CREATE_FORDER(ByVal uploadUrl As String, ByVal ID As String, ByVal PW As String) As Boolean
        Dim ftpRequest As FtpWebRequest = Nothing
        Dim ftpStream As Stream = Nothing
        Dim fs As FileStream = Nothing
        Dim ftpResponse As FtpWebResponse = Nothing

        Try
            ftpRequest = CType(WebRequest.Create(uploadUrl), FtpWebRequest)
            ftpRequest.Credentials = New NetworkCredential(ID, PW)
            ftpRequest.Method = WebRequestMethods.Ftp.MakeDirectory
            ftpResponse = CType(ftpRequest.GetResponse(), FtpWebResponse)

            Return True
        Catch ue As UriFormatException
            Return False
        Catch e As IOException

            Return False
        Catch wex As WebException

            Return False
        Finally
            If ftpResponse IsNot Nothing Then
                ftpResponse.Close()
            End If


            If fs IsNot Nothing Then
                fs.Close()
            End If

            If ftpStream IsNot Nothing Then
                ftpStream.Close()
            End If
        End Try
    End Function



End Module
