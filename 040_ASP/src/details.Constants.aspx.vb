' Names the details page reads and no file of it declares: the session key prefix, the login page,
' the group whose flows are listed per server, and the message images.
Partial Public Class Details

    Private Const SeS As String = ""
    Private Const Login As String = "Login.aspx"
    Private Const Groups As String = "@System Tracking"
    Private Const error1 As String = "images/StatusAnnotations_Critical_32_contrast-white.png"
    Private Const info As String = "images/StatusAnnotations_Complete_and_ok_32_contrast-white.png"

End Class
