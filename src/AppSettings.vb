''' <summary>
''' The program's settings. 大事不宜 is the unregistered limit: while it is False, 确定 evaluates only
''' today's date. DatabaseFolder is the folder, writable by the user, that holds the unpacked
''' database.
''' </summary>
Module AppSettings
    Public 大事不宜 As Boolean
    Public DatabaseFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Zeji")
End Module
