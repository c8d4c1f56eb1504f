''' <summary>
''' Looks up the text stored under textName in the database's textbook table and shows it, titled
''' title, in a new non-modal TextViewerForm.
''' </summary>
Module TextbookViewer

    Public Sub ShowTextbook(ByRef title As String, ByRef textName As String)
        Dim content As String = "" '获取到的内容
        Dim viewer As New TextViewerForm
        Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseSetup.DatabasePath & ";Jet OLEDB:Database Password=<database-password>;"
        Dim query As String = "SELECT Ttext from textbook WHERE TName = ? " '查询语句
        Using connection As New OleDbConnection(connectionString)
            Dim command As New OleDbCommand(query, connection)
            command.Parameters.AddWithValue("", textName)
            Try
                connection.Open()
                Dim reader As OleDbDataReader
                reader = command.ExecuteReader '执行查询,取得内容
                ' Where several rows match, the last one's text wins. With no match, or after a
                ' database error shown by MsgBox, the window still opens.
                While reader.Read = True '一次读取一行
                    content = reader.Item(0)
                End While
                reader.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
        viewer.Text = title
        viewer.ContentBox.Text = content & vbCrLf
        viewer.Show()

    End Sub


End Module
