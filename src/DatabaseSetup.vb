''' <summary>
''' Unpacks the program's gzip-packed database from the application folder into the user's data
''' folder on first use, and records its path in DatabasePath. EnsureDatabase picks both paths and
''' calls DecompressDatabase only when the unpacked copy is absent. CompressDatabase writes the gzip
''' form that DecompressDatabase reads. The two stream routines show only an ApplicationException in
''' a message box; other exceptions reach the caller once their streams are closed.
''' </summary>
Module DatabaseSetup

    ''' <summary>
    ''' Full path of the unpacked database, set by EnsureDatabase and read by TextbookViewer when it
    ''' builds its connection string.
    ''' </summary>
    Public DatabasePath As String

    '信息初始化
    ''' <summary>
    ''' 检查更新资料库
    ''' </summary>
    ''' <remarks></remarks>
    <CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1804")> _
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoOptimization)> _
    Public Sub EnsureDatabase()
        Dim sourcePath As String
        ' A root folder such as C:\ (length 3) already ends in a separator, so only longer paths
        ' get one: C:\App gives C:\App\ZijiCld.mdb.
        sourcePath = IIf(Len(My.Application.Info.DirectoryPath) > 3, My.Application.Info.DirectoryPath + "\", My.Application.Info.DirectoryPath) + "ZijiCld.mdb"
        ' Set before any check, so DatabasePath holds the path even when the copy already exists
        ' and nothing is unpacked.
        DatabasePath = System.IO.Path.Combine(AppSettings.DatabaseFolder, "zjC6ale1ndar1.mdb")
        ' An existing copy is never replaced, so a changed source file takes effect only once the
        ' copy is deleted.
        If System.IO.File.Exists(DatabasePath) = False Then
            If System.IO.File.Exists(sourcePath) = False Then
                MessageBox.Show("找不到数据库文件。")
            ElseIf sourcePath.Length <= 0 Or DatabasePath.Length <= 0 Then

            Else
                ' Any exception from unpacking ends in this message rather than reaching the
                ' caller.
                Try
                    Call DecompressDatabase(sourcePath, DatabasePath)
                Catch
                    MessageBox.Show("处理数据库文件出错。")
                End Try
            End If

        End If
    End Sub


    ''' <summary>
    ''' 压缩一个文件
    ''' </summary>
    ''' <param name="sourceFile">需要压缩的文件，包括路径</param>
    ''' <param name="targetFile">压缩后输出的文件名</param>
    ''' <remarks></remarks>
    Public Sub CompressDatabase(ByVal sourceFile As String, ByVal targetFile As String)
        If File.Exists(sourceFile) = False Then
            Throw New FileNotFoundException
        End If

        Dim fs As FileStream = Nothing
        Dim fr As FileStream = Nothing
        Dim sr As GZipStream = Nothing
        Dim bin() As Byte = Nothing
        Try
            fr = New FileStream(sourceFile, FileMode.Open, FileAccess.Read, FileShare.Read)
            ReDim bin(CInt(fr.Length) - 1)
            fr.Read(bin, 0, bin.Length)
            fs = New FileStream(targetFile, FileMode.Create, FileAccess.Write)
            ' leaveOpen is True, and the Finally block closes sr before fs: closing sr writes its
            ' last compressed bytes into fs, which must still be open then.
            sr = New GZipStream(fs, CompressionMode.Compress, True)
            sr.Write(bin, 0, bin.Length)

        Catch ex As ApplicationException
            MessageBox.Show(ex.Message, "An Error occured during compression", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If fr IsNot Nothing Then
                fr.Close()
            End If
            If sr IsNot Nothing Then
                sr.Close()
            End If
            If fs IsNot Nothing Then
                fs.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 解压一个压缩文件的函数
    ''' </summary>
    ''' <param name="gzFile">需要解压缩的文件名</param>
    ''' <param name="sFile">解压缩后输出的文件名称</param>
    ''' <remarks></remarks>
    Public Sub DecompressDatabase(ByVal gzFile As String, ByVal sFile As String)

        If File.Exists(gzFile) = False Then
            Throw New FileNotFoundException
        End If

        Dim source As FileStream = Nothing
        Dim gzip As GZipStream = Nothing
        Dim target As FileStream = Nothing
        Try
            source = New FileStream(gzFile, FileMode.Open, FileAccess.Read)
            gzip = New GZipStream(source, CompressionMode.Decompress, True)
            Dim lengthBytes As Byte() = New Byte(4) {}
            ' A gzip file ends with the uncompressed size in its last four bytes. For a 1000-byte
            ' file they are read from position 996, and the position then returns to 0 so the
            ' decompressor starts at the header.
            Dim position As Integer = CInt(source.Length) - 4
            source.Position = position
            source.Read(lengthBytes, 0, 4)
            source.Position = 0
            Dim length As Integer = BitConverter.ToInt32(lengthBytes, 0)
            ' The array has length + 101 elements, so a 100-byte read starting at offset length
            ' still fits.
            Dim buffer As Byte() = New Byte(length + 100) {}
            Dim offset As Integer = 0
            Dim totalcount As Integer = 0
            While (True)
                ' Reads at most 100 bytes per call, appended at offset; a return of 0 marks the
                ' end of the data.
                Dim bytesRead As Integer = gzip.Read(buffer, offset, 100)
                If bytesRead = 0 Then
                    Exit While
                End If
                offset += bytesRead
                totalcount += bytesRead
            End While
            target = New FileStream(sFile, FileMode.Create)
            target.Write(buffer, 0, totalcount)
            target.Flush()

        Catch ex As ApplicationException
            MessageBox.Show(ex.Message, "处理数据库文件出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If source IsNot Nothing Then
                source.Close()
            End If
            If gzip IsNot Nothing Then
                gzip.Close()
            End If
            If target IsNot Nothing Then
                target.Close()
            End If
        End Try
    End Sub
End Module
