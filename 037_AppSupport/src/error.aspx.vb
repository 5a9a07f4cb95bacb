Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Web
Imports System.Web.Security

Public Class DatabaseError : Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' These are the DES key and IV that myDecrypt passes to the decryptor; DES needs eight bytes
    ''' for each.
    ''' </summary>
    Dim TheKey() As Byte = {1, 2, 3, 4, 5, 6, 7, 8}
    Dim Vector() As Byte = {8, 7, 6, 5, 4, 3, 2, 1}

    ''' <summary>
    ''' Reads a cookie whose name is an application value plus a pool suffix. It redirects according
    ''' to which cookie entries are non-empty, and otherwise shows the modal popup.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            lblTitle.Text = System.Configuration.ConfigurationManager.AppSettings(StringPool.GetString(1))
            ' With CallType.Get, CallByName reads the member named by pool entry 12 on the cookie
            ' collection, passing the computed cookie name.
            Dim ck As HttpCookie = CType(CallByName(Request.Cookies, StringPool.GetString(12), CallType.Get, Application.Item(StringPool.GetString(19)) & StringPool.GetString(36)), HttpCookie)
            If ck IsNot Nothing Then
                ' VB's And evaluates both sides. A missing entry is Nothing, and Nothing <> "" is
                ' False, so absent entries count as blank.
                If ck.Item(StringPool.GetString(51)) <> "" And ck.Item(StringPool.GetString(78)) <> "" Then
                    Dim _password As String = myDecrypt(ck.Item(StringPool.GetString(78)))
                    If ck.Item(StringPool.GetString(105)) <> "" Then
                        ' The entry at index 105 takes priority over the one at 211, and the plain
                        ' redirect is used only when both are blank.
                        Response.Redirect(StringPool.GetString(128) & ck.Item(StringPool.GetString(51)) & StringPool.GetString(173) & _password & StringPool.GetString(194) & ck.Item(StringPool.GetString(105)))
                    ElseIf ck.Item(StringPool.GetString(211)) <> "" Then
                        Response.Redirect(StringPool.GetString(128) & ck.Item(StringPool.GetString(51)) & StringPool.GetString(173) & _password & StringPool.GetString(236) & ck.Item(StringPool.GetString(211)))
                    Else
                        Response.Redirect(StringPool.GetString(128) & ck.Item(StringPool.GetString(51)) & StringPool.GetString(173) & _password)
                    End If
                Else
                    ' When neither entry is set, no redirect happens and execution falls through
                    ' to Show.
                    If ck.Item(StringPool.GetString(105)) <> "" Then
                        Response.Redirect(StringPool.GetString(255) & ck.Item(StringPool.GetString(105)))
                    ElseIf ck.Item(StringPool.GetString(211)) <> "" Then
                        Response.Redirect(StringPool.GetString(272) & ck.Item(StringPool.GetString(211)))
                    End If
                End If
            End If
            ' Response.Redirect ends the response by throwing, so Show is reached only when no
            ' redirect was issued.
            modalPopupMessage.Show()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Signs out, abandons the session, then picks one of two pool URLs by comparing an app setting
    ''' with a pool value.
    ''' </summary>
    Protected Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        FormsAuthentication.SignOut()
        Session.Abandon()
        If System.Configuration.ConfigurationManager.AppSettings(StringPool.GetString(291)) = StringPool.GetString(328) Then
            Response.Redirect(StringPool.GetString(335))
        Else
            Response.Redirect(StringPool.GetString(356))
        End If

    End Sub

    Private Function myDecrypt(ByVal strData As String) As String

        Try
            Dim objDESProvider As DESCryptoServiceProvider = New DESCryptoServiceProvider
            Dim objIn As MemoryStream = New MemoryStream
            Dim arrbyData() As Byte = Nothing
            Dim arrbyOut() As Byte = Nothing

            Try

                ' Input that is not valid Base64 returns "" immediately.
                arrbyData = Convert.FromBase64String(strData)

            Catch ex As FormatException

                Return ""

            End Try

            Try

                ' In Write mode the ciphertext is pushed through the decryptor, and the plaintext
                ' collects in objIn.
                Dim csDecrypted As CryptoStream = New CryptoStream(objIn, _
                    objDESProvider.CreateDecryptor(TheKey, Vector), _
                        CryptoStreamMode.Write)
                csDecrypted.Write(arrbyData, 0, arrbyData.Length)
                ' Bad padding or a wrong length throws here; the empty catch then leaves arrbyOut
                ' as Nothing.
                csDecrypted.FlushFinalBlock()
                arrbyOut = objIn.ToArray()
                objIn.Close()
                csDecrypted.Close()

            Catch ex As Exception

            End Try

            ' When arrbyOut is Nothing, GetString throws ArgumentNullException and the outer Catch
            ' returns "". Any bytes above 127 decode as '?'.
            Return System.Text.Encoding.ASCII.GetString(arrbyOut)

        Catch ex As Exception

            Return ""

        End Try

    End Function

End Class
