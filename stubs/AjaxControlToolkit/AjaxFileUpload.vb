' Stand-in for AjaxControlToolkit.AjaxFileUpload (served by no registry): a standard FileUpload and button that post the file back.
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class AjaxFileUploadStartEventArgs
    Inherits EventArgs
End Class

Public Class AjaxFileUploadEventArgs
    Inherits EventArgs

    Private ReadOnly mFile As HttpPostedFile

    Public Sub New(ByVal file As HttpPostedFile)
        mFile = file
    End Sub

    Public ReadOnly Property FileName As String
        Get
            Return mFile.FileName
        End Get
    End Property

    Public ReadOnly Property FileSize As Integer
        Get
            Return mFile.ContentLength
        End Get
    End Property

    ''' <summary>The posted file lives in the request only; nothing stays behind to remove.</summary>
    Public Sub DeleteTemporaryData()
    End Sub

End Class

''' <summary>Upload control: the chosen file is checked against AllowedFileTypes and MaxFileSize, then
''' UploadStart and UploadComplete are raised; UploadComplete's handler saves it with SaveAs.</summary>
Public Class AjaxFileUpload
    Inherits CompositeControl

    Public Event UploadStart(ByVal sender As Object, ByVal e As AjaxFileUploadStartEventArgs)
    Public Event UploadComplete(ByVal sender As Object, ByVal e As AjaxFileUploadEventArgs)

    Private mFile As FileUpload
    Private mCurrent As HttpPostedFile

    ''' <summary>Comma separated extensions without the dot; empty allows every type.</summary>
    Public Property AllowedFileTypes As String
        Get
            Return CStr(ViewState("AllowedFileTypes"))
        End Get
        Set(ByVal value As String)
            ViewState("AllowedFileTypes") = value
        End Set
    End Property

    ''' <summary>Largest file in bytes; 0 means no limit.</summary>
    Public Property MaxFileSize As Integer
        Get
            Dim o As Object = ViewState("MaxFileSize")
            Return If(o Is Nothing, 0, CInt(o))
        End Get
        Set(ByVal value As Integer)
            ViewState("MaxFileSize") = value
        End Set
    End Property

    ''' <summary>Browser-side only: the queue's size, starting without the button, the script run when all are done.</summary>
    Public Property MaximumNumberOfFiles As Integer
    Public Property AutoStartUpload As Boolean
    Public Property OnClientUploadCompleteAll As String

    Protected Overrides Sub CreateChildControls()
        Controls.Clear()
        mFile = New FileUpload With {.ID = "file"}
        Dim upload As New Button With {.ID = "upload", .Text = "Upload"}
        AddHandler upload.Click, AddressOf Upload_Click
        Controls.Add(mFile)
        Controls.Add(upload)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        If Page IsNot Nothing Then Page.Form.Enctype = "multipart/form-data"
    End Sub

    Private Sub Upload_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not mFile.HasFile Then Exit Sub
        mCurrent = mFile.PostedFile
        If Not IsAllowed(mCurrent) Then Exit Sub
        RaiseEvent UploadStart(Me, New AjaxFileUploadStartEventArgs())
        RaiseEvent UploadComplete(Me, New AjaxFileUploadEventArgs(mCurrent))
    End Sub

    Private Function IsAllowed(ByVal file As HttpPostedFile) As Boolean
        If MaxFileSize > 0 AndAlso file.ContentLength > MaxFileSize Then Return False
        If String.IsNullOrEmpty(AllowedFileTypes) Then Return True
        Dim ext As String = Path.GetExtension(file.FileName).TrimStart("."c)
        For Each allowed As String In AllowedFileTypes.Split(","c)
            If String.Equals(allowed.Trim().TrimStart("."c), ext, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Saves the file of the upload in progress.</summary>
    Public Sub SaveAs(ByVal fileName As String)
        mCurrent.SaveAs(fileName)
    End Sub

End Class
