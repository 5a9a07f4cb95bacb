''' <summary>
''' Holds one file's name, folder, full path, size text and a delete flag.
''' </summary>
Friend Class clsFileInfo
    Public FileName As String
    Public FilePath As String
    Public FileFullPath As String
    Public FileSize As String
    Public bDelete As Boolean = False
End Class
