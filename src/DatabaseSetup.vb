' Provides the application's working database file by expanding a gzip-compressed copy stored
' beside the executable into the user data folder. InitializeDatabase chooses both paths, stores
' the destination in DatabasePath and calls DecompressFile only when the destination file is
' missing. CompressFile produces the gzip format that DecompressFile reads back.
Imports System.IO

Module DatabaseSetup
    Public DatabasePath As String

    Public Sub InitializeDatabase()
        ' A backslash is added only when the directory is longer than three characters, since a
        ' drive root such as "C:\" already ends with one.
        Dim calvedorCaledadr1 As String = CStr(IIf(Len(My.Application.Info.DirectoryPath) > 3, My.Application.Info.DirectoryPath + "\", My.Application.Info.DirectoryPath) + "CalvedorCld.mdb")
        DatabasePath = Path.Combine(CalendarOptions.UserDataFolder, "pbz1Cale1ndar1.mdb")

        ' An existing copy is never overwritten, so user changes survive restarts.
        If File.Exists(DatabasePath) Then
            Exit Sub
        End If

        If Not File.Exists(calvedorCaledadr1) Then
            MessageBox.Show("找不到数据库文件。")
            Exit Sub
        End If

        If calvedorCaledadr1.Length > 0 And DatabasePath.Length > 0 Then
            Try
                DecompressFile(calvedorCaledadr1, DatabasePath)
            Catch
                MessageBox.Show("处理数据库文件出错。")
            End Try
        End If
    End Sub

    Sub CompressFile(ByVal sourcePath As String, ByVal targetPath As String)
        If Not File.Exists(sourcePath) Then
            Throw New System.IO.FileNotFoundException
        End If

        Dim reader As FileStream
        Dim IngestBytes() As Byte = Nothing
        reader = Nothing

        Dim WriteStream As System.IO.FileStream = Nothing
        Dim zipstream As System.IO.Compression.GZipStream = Nothing
        Try

            reader = New System.IO.FileStream(sourcePath, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
            ReDim IngestBytes(CInt(reader.Length) - 1)
            reader.Read(IngestBytes, 0, IngestBytes.Length)

            WriteStream = New System.IO.FileStream(targetPath, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            ' The leaveOpen argument is True, so the underlying stream is closed separately below.
            zipstream = New System.IO.Compression.GZipStream(WriteStream, System.IO.Compression.CompressionMode.Compress, True)
            zipstream.Write(IngestBytes, 0, IngestBytes.Length)

        Catch ex As ApplicationException
            MessageBox.Show(ex.Message, "An Error occured during compression", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If reader IsNot Nothing Then reader.Close()
            ' zipstream is closed before WriteStream so its buffered compressed data is written
            ' into the file first.
            If zipstream IsNot Nothing Then zipstream.Close()
            If WriteStream IsNot Nothing Then WriteStream.Close()
        End Try
    End Sub

    Sub DecompressFile(ByVal sourcePath As String, ByVal targetPath As String)

        If Not File.Exists(sourcePath) Then
            Throw New System.IO.FileNotFoundException
        End If

        Dim fsInput As System.IO.FileStream = Nothing
        Dim gzipStream As System.IO.Compression.GZipStream = Nothing
        Dim tmpBuffer() As Byte = Nothing
        Dim LastProcessedByteLocation As Integer

        Dim FilledArrayCellCount As Integer
        FilledArrayCellCount = 0
        Dim extractBuffer() As Byte
        Dim bytesRead As Integer
        Dim Writer As System.IO.FileStream = Nothing
        Try
            fsInput = New System.IO.FileStream(sourcePath, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
            gzipStream = New System.IO.Compression.GZipStream(fsInput, System.IO.Compression.CompressionMode.Decompress, True)
            ReDim tmpBuffer(4)
            ' The last four bytes of a gzip file hold the uncompressed length modulo 2^32,
            ' little-endian.
            LastProcessedByteLocation = CInt(fsInput.Length) - 4
            fsInput.Position = LastProcessedByteLocation
            fsInput.Read(tmpBuffer, 0, 4)
            ' The position is rewound because gzipStream reads from fsInput's current position.
            fsInput.Position = 0
            Dim inputFileOriginalSize As Integer = BitConverter.ToInt32(tmpBuffer, 0)
            ' For example, a stored size of 250 gives 351 elements; the reads then fill 100, 100
            ' and 50 bytes, return 0 and stop, and 250 bytes are written.
            ReDim extractBuffer(inputFileOriginalSize + 100)
            Do
                bytesRead = gzipStream.Read(extractBuffer, FilledArrayCellCount, 100)
                FilledArrayCellCount += bytesRead
            Loop While bytesRead <> 0
            Writer = New System.IO.FileStream(targetPath, System.IO.FileMode.Create)
            Writer.Write(extractBuffer, 0, FilledArrayCellCount)
            Writer.Flush()

        Catch ex As ApplicationException
            MessageBox.Show(ex.Message, "处理数据库文件出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If fsInput IsNot Nothing Then fsInput.Close()
            If gzipStream IsNot Nothing Then gzipStream.Close()
            If Writer IsNot Nothing Then Writer.Close()
        End Try

    End Sub

End Module
