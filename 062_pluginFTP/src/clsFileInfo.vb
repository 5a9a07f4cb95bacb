''' <summary>
''' Holds one file or directory entry as public fields (names, size, times and flags), with no
''' behaviour of its own.
''' </summary>
Friend Class clsFileInfo
    Public FileName As String
    Public Directory As String
    ''' <summary>
    ''' Stays -1 until a size is assigned.
    ''' </summary>
    Public FileSize As Long = -1
    ''' <summary>
    ''' Until assigned, this holds Date's default minimum value, not a sentinel like FileSize's -1.
    ''' </summary>
    Public LastWrite As Date
    Public ModificationTime As String
    Public Timestamp As String
    Public isDirectory As Boolean
    Public isLink As Boolean
    Public isFolderLink As Boolean
    Public isRead As Boolean

    Public isDeleted As Boolean = False
End Class
