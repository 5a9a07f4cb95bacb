' Stand-in for the Windows Script Host shell object (WScript.Shell) and its shortcut: CreateShortcut and IWshShortcut.Save write a .lnk file.
Imports System.IO
Imports System.Text

<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WshShell

    ''' <summary>
    ''' Like the COM object, returns the shortcut for PathLink; the file is written by Save.
    ''' </summary>
    Public Function CreateShortcut(ByVal PathLink As String) As Object
        Return New WshShortcut(PathLink)
    End Function

End Class

Public Interface IWshShortcut
    ReadOnly Property FullName As String
    Property TargetPath As String
    Property Arguments As String
    Property WorkingDirectory As String
    Property Description As String
    Property IconLocation As String
    Sub Save()
End Interface

''' <summary>
''' Save writes a Shell Link (.lnk) file: the header, then the description, target (as relative
''' path), working directory, arguments and icon path as counted UTF-16 strings. IconLocation is
''' "path, index" as for the COM object.
''' </summary>
Public Class WshShortcut
    Implements IWshShortcut

    Private Shared ReadOnly LinkCLSID As New Guid("00021401-0000-0000-C000-000000000046")
    Private Const HasName As Integer = &H4, HasRelativePath As Integer = &H8, HasWorkingDir As Integer = &H10
    Private Const HasArguments As Integer = &H20, HasIconLocation As Integer = &H40, IsUnicode As Integer = &H80

    Public ReadOnly Property FullName As String Implements IWshShortcut.FullName
    Public Property TargetPath As String = "" Implements IWshShortcut.TargetPath
    Public Property Arguments As String = "" Implements IWshShortcut.Arguments
    Public Property WorkingDirectory As String = "" Implements IWshShortcut.WorkingDirectory
    Public Property Description As String = "" Implements IWshShortcut.Description
    Public Property IconLocation As String = "" Implements IWshShortcut.IconLocation

    Friend Sub New(ByVal PathLink As String)
        FullName = PathLink
    End Sub

    Public Sub Save() Implements IWshShortcut.Save
        Dim strIconPath As String = IconLocation
        Dim iIconIndex As Integer = 0
        Dim iComma As Integer = IconLocation.LastIndexOf(","c)
        If iComma >= 0 AndAlso Integer.TryParse(IconLocation.Substring(iComma + 1).Trim, iIconIndex) Then
            strIconPath = IconLocation.Substring(0, iComma).Trim
        End If

        Dim strings As New List(Of KeyValuePair(Of Integer, String)) From {
            New KeyValuePair(Of Integer, String)(HasName, Description),
            New KeyValuePair(Of Integer, String)(HasRelativePath, TargetPath),
            New KeyValuePair(Of Integer, String)(HasWorkingDir, WorkingDirectory),
            New KeyValuePair(Of Integer, String)(HasArguments, Arguments),
            New KeyValuePair(Of Integer, String)(HasIconLocation, strIconPath)}

        Dim flags As Integer = IsUnicode
        For Each s In strings
            If s.Value <> "" Then flags = flags Or s.Key
        Next

        Using writer As New BinaryWriter(File.Create(FullName), Encoding.Unicode)
            writer.Write(&H4C)
            writer.Write(LinkCLSID.ToByteArray)
            writer.Write(flags)
            writer.Write(0)                             ' file attributes
            Dim now As Long = DateTime.Now.ToFileTime
            writer.Write(now) : writer.Write(now) : writer.Write(now)
            writer.Write(0)                             ' target size
            writer.Write(iIconIndex)
            writer.Write(1)                             ' SW_SHOWNORMAL
            writer.Write(CShort(0)) : writer.Write(CShort(0)) : writer.Write(0) : writer.Write(0)
            For Each s In strings
                If s.Value <> "" Then
                    writer.Write(CShort(s.Value.Length))
                    writer.Write(Encoding.Unicode.GetBytes(s.Value))
                End If
            Next
            writer.Write(0)                             ' terminal block
        End Using
    End Sub

End Class
