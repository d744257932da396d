''' <summary>
''' 보고서를 위한 DataTable 및 DataRow 생성 클래스 및 함수 
''' </summary>
Public NotInheritable Class CrystalAddImages

    ''' <summary>
    ''' Seven shared path slots, one per image column, where an empty string means the column gets
    ''' no image; because the slots are shared, setting paths and calling ImageTable form one
    ''' sequence on global state.
    ''' </summary>
    Private Shared _class_1 As String = ""
    Private Shared _class_2 As String = ""
    Private Shared _class_3 As String = ""
    Private Shared _class_4 As String = ""
    Private Shared _class_5 As String = ""
    Private Shared _class_6 As String = ""
    Private Shared _class_7 As String = ""
    ''' <summary>
    ''' 화상 이미지 파일 경로
    ''' </summary>
    Public Shared Property Class_1_Path() As String
        Get
            Return _class_1
        End Get
        Set(ByVal value As String)
            _class_1 = value
        End Set
    End Property
    ''' <summary>
    ''' Like Class_1_Path, this slot is cleared by ImageTable after its file is read, so paths must
    ''' be set again before each call.
    ''' </summary>
    Public Shared Property Class_2_Path() As String
        Get
            Return _class_2
        End Get
        Set(ByVal value As String)
            _class_2 = value
        End Set
    End Property
    Public Shared Property Class_3_Path() As String
        Get
            Return _class_3
        End Get
        Set(ByVal value As String)
            _class_3 = value
        End Set
    End Property
    Public Shared Property Class_4_Path() As String
        Get
            Return _class_4
        End Get
        Set(ByVal value As String)
            _class_4 = value
        End Set
    End Property
    Public Shared Property Class_5_Path() As String
        Get
            Return _class_5
        End Get
        Set(ByVal value As String)
            _class_5 = value
        End Set
    End Property
    Public Shared Property Class_6_Path() As String
        Get
            Return _class_6
        End Get
        Set(ByVal value As String)
            _class_6 = value
        End Set
    End Property
    Public Shared Property Class_7_Path() As String
        Get
            Return _class_7
        End Get
        Set(ByVal value As String)
            _class_7 = value
        End Set
    End Property
    ''' <summary>
    ''' RETURN :  DATATABLE 반환값
    ''' </summary>
    Public Shared Function ImageTable() As DataTable
        Dim dtb_ImageInfo As DataTable = Nothing
        ' Static keeps the variable across calls, but it is reassigned on each call and cleared in
        ' Finally, so no row carries over.
        Static dtr_ImageInfo As DataRow = Nothing
        Try
            dtb_ImageInfo = New DataTable()
            dtb_ImageInfo.TableName = "Images"

            ' Each column holds a file's raw bytes, and the column order matches the indexes 0 to
            ' 6 used below.
            dtb_ImageInfo.Columns.Add("Class_1", Type.GetType("System.Byte[]"))
            dtb_ImageInfo.Columns.Add("Class_2", Type.GetType("System.Byte[]"))
            dtb_ImageInfo.Columns.Add("Class_3", Type.GetType("System.Byte[]"))
            dtb_ImageInfo.Columns.Add("Class_4", Type.GetType("System.Byte[]"))
            dtb_ImageInfo.Columns.Add("Class_5", Type.GetType("System.Byte[]"))
            dtb_ImageInfo.Columns.Add("Class_6", Type.GetType("System.Byte[]"))
            dtb_ImageInfo.Columns.Add("Class_7", Type.GetType("System.Byte[]"))

            ' One row carries all seven images.
            dtr_ImageInfo = dtb_ImageInfo.NewRow()

            ' Columns whose path is empty stay DBNull. Clearing the path afterward keeps the next
            ' call from reusing it; if a read throws, the earlier paths are already cleared and
            ' the later ones keep their values.
            If Not _class_1.Equals("") Then
                dtr_ImageInfo(0) = GetFileStream(_class_1)
                _class_1 = ""
            End If
            If Not _class_2.Equals("") Then
                dtr_ImageInfo(1) = GetFileStream(_class_2)
                _class_2 = ""
            End If
            If Not _class_3.Equals("") Then
                dtr_ImageInfo(2) = GetFileStream(_class_3)
                _class_3 = ""
            End If
            If Not _class_4.Equals("") Then
                dtr_ImageInfo(3) = GetFileStream(_class_4)
                _class_4 = ""
            End If
            If Not _class_5.Equals("") Then
                dtr_ImageInfo(4) = GetFileStream(_class_5)
                _class_5 = ""
            End If
            If Not _class_6.Equals("") Then
                dtr_ImageInfo(5) = GetFileStream(_class_6)
                _class_6 = ""
            End If
            If Not _class_7.Equals("") Then
                dtr_ImageInfo(6) = GetFileStream(_class_7)
                _class_7 = ""
            End If

            ' The result is a table named Images with exactly one row.
            dtb_ImageInfo.Rows.Add(dtr_ImageInfo)

            Return dtb_ImageInfo


        Catch ex As Exception
            ' The wrapping exception keeps the message and holds the original exception as its
            ' inner exception.
            Throw New Exception(ex.Message, ex)
        Finally
            If dtr_ImageInfo IsNot Nothing Then
                dtr_ImageInfo = Nothing
            End If
            If dtb_ImageInfo IsNot Nothing Then
                dtb_ImageInfo.Dispose()
                dtb_ImageInfo = Nothing
            End If
        End Try
    End Function
    Private Shared Function GetFileStream(ByVal fileName As String) As Byte()
        ' The file is opened read-only and other readers may share it; a missing file throws here,
        ' before the Try, so the Finally below never runs for it.
        Dim fs As New IO.BinaryReader(IO.File.Open(fileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read))
        Try
            ' Reads the whole file in one call; CInt throws an overflow for lengths above
            ' Int32.MaxValue.
            Return fs.ReadBytes(CInt(fs.BaseStream.Length))
        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        Finally
            ' Closing the reader also closes the underlying file stream.
            fs.Close()
            fs = Nothing
        End Try
    End Function


End Class
