' Gives the Admin page its constructor, which sets two members before any page event handler runs.
Imports ComponentArt.Web.UI
Imports System.Drawing
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Drawing.Imaging
Imports System.ServiceProcess

Partial Public Class Admin
    Inherits System.Web.UI.Page

    Public Sub New()
        ' ASP.NET builds a new page per request, so each request starts with its own eight-byte
        ' array.
        lbtVector = New Byte() {0, 0, 0, 0, 0, 0, 0, 0}
        ApplicationID = "YOUR_APPLICATION_ID"
    End Sub

End Class
