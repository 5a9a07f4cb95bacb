' Pairs a source file and its size with a destination directory and file name.
Imports System.Runtime.InteropServices
<ComVisible(False)>
Class clsFileList
    Public SourceFile As String = ""
    Public FileSize As Long
    Public DestinationDirectory As String = ""
    Public DestinationFilename As String = ""
End Class
