''' <summary>
''' Login dialog that checks a username and password, either locally against an admin password hash
''' stored in the registry or through frmMain.server, and reports the outcome through DialogResult.
''' ClickOK is reached from the OK button or from Enter in either text box. It validates the input,
''' runs the check and colours the status header. On success it starts tmrFade, whose ticks raise
''' _fadeOpacity and repaint picLocked so that the unlocked image blends over the locked one before
''' the dialog closes with OK. The load handler builds both bitmaps that the paint handler draws,
''' and it reads bRemoteControl and strRemoteServer, so those take effect only if set before the
''' form loads.
''' </summary>
Public Class frmLogin
    ''' <summary>
    ''' When True, load shows the remote title and image, and ClickOK sends the credentials to the
    ''' server even for "admin", unless the server is LOCALHOST.
    ''' </summary>
    Friend bRemoteControl As Boolean = False
    Friend strRemoteServer As String = ""
    Friend Username As String = ""
    Friend Password As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bRemoteControl Then
            Me.Text = gInfo.ProductName & " - Remote Login - " & strRemoteServer
            lblLogin.Text = "Remote Login"
            Me.KryptonPanel.StateCommon.Image = picRemote.Image
            Me.KryptonPanel.Refresh()
        Else
            Me.Text = gInfo.ProductName & " - Login"
        End If

        Me.headerStatus.StateCommon.Back.Color1 = Color.Silver
        Me.headerStatus.StateCommon.Back.Color2 = Color.Silver
        Me.headerStatus.StateCommon.Content.ShortText.Color1 = Color.DimGray

        ' Both bitmaps are scaled to picLocked's size so the paint handler can draw them unscaled
        ' at the origin and have them overlap exactly.
        oldImage = New Bitmap(picLibLocked.Image, picLocked.Size)
        newImage = New Bitmap(picLibUnlocked.Image, picLocked.Size)

        If frmMain.LastLoginUsername <> "" Then
            txtUsername.Text = frmMain.LastLoginUsername
        End If

        txtPassword.Text = ""

        picLocked.Refresh()
    End Sub

    Private Sub frmLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.txtUsername.Focus()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Returns a new 32bpp ARGB copy whose alpha is multiplied by the opacity. A new ColorMatrix
    ''' starts as identity, and Matrix33 is its alpha-to-alpha entry, so colours are kept; for
    ''' example, 0.5 turns alpha 255 into about 128. The caller owns the returned bitmap and must
    ''' dispose it.
    ''' </summary>
    Private Function FadeBitmap(ByVal bmp As Bitmap, ByVal myOpacity As Single) As Bitmap
        Dim result As New Bitmap(bmp.Width, bmp.Height,
            System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        'make sure opacity is between 0 and 1.
        myOpacity = Math.Max(0, Math.Min(myOpacity, 1))
        Using attributes As New System.Drawing.Imaging.ImageAttributes()
            attributes.SetColorMatrix(New System.Drawing.Imaging.ColorMatrix() With {.Matrix33 = myOpacity})
            ' The three points are the upper-left, upper-right and lower-left corners of the
            ' destination, here the bitmap's own size, so nothing is scaled.
            Dim destRect As PointF() = {New Point(0, 0), New Point(bmp.Width, 0), _
                New Point(0, bmp.Height)}
            Using g As Graphics = Graphics.FromImage(result)
                g.DrawImage(bmp, destRect, New RectangleF(Point.Empty, bmp.Size), _
                    GraphicsUnit.Pixel, attributes)
            End Using
        End Using
        Return result
    End Function

#Region "Controls"

    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click
        ' Cancel closes the dialog without storing the credentials.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Call ClickOK()
    End Sub

    ''' <summary>
    ''' Empty fields stop here with a message before any check runs. Otherwise the outcome ends up
    ''' in loginStatus, and the shared block at DoingTasks displays it.
    ''' </summary>
    Private Sub ClickOK()
        Try
            Dim serverMessage As String = ""
            Dim loginStatus As String = ""

            If Me.txtUsername.Text = "" Then
                MessageBox.Show("Username can't be empty!", "Username Empty", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If Me.txtPassword.Text = "" Then
                MessageBox.Show("Password can't be empty!", "Password Empty", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Username = Me.txtUsername.Text
            Password = Me.txtPassword.Text
            ' A LOCALHOST server with the admin user forces the local registry check below instead
            ' of a server call.
            If strRemoteServer.ToUpper = "LOCALHOST" And Username.ToUpper = "ADMIN" Then bRemoteControl = False

            MainCursorBusy()
            Me.Refresh()

            If bRemoteControl = False AndAlso Username.ToUpper = "ADMIN" Then
                ' Check for local Admin password
                gActiveAccount = New clsUserRights
                gActiveAccount.Username = "admin"

                Dim r As Object = Nothing
                Try
                    ' A missing key, a missing value or denied access is caught here and
                    ' leaves r as Nothing, so the login fails.
                    r = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", False).GetValue("AdminPassword")
                Catch ex As Exception

                End Try
                Dim adminPasswordHash As String = ""
                If r IsNot Nothing Then adminPasswordHash = r.ToString
                If adminPasswordHash <> "" Then
                    Dim testPasswordHash As String
                    ' The typed password is encrypted with a key built from "AdminPassword" and
                    ' the machine ID, and the result must equal the stored string exactly. An
                    ' empty or unreadable stored value always fails.
                    testPasswordHash = modEncryption.EncryptString128Bit(Password, "AdminPassword" & GetMachineID)
                    If testPasswordHash = adminPasswordHash Then
                        loginStatus = "ok"
                    Else
                        loginStatus = "failed"
                    End If
                Else
                    loginStatus = "failed"
                End If
            Else
                Dim ret As String

' Execution returns here after the user agrees to unlock an account that is already logged on, so
' the request is sent again.
Again:
                If chkValidateLogon.Checked Then
                    ' Both requests pass the upper-cased computer name, username and password;
                    ' only the requestlogon path stores a session ID below.
                    ret = frmMain.server.Task("", "validateuser", System.Windows.Forms.SystemInformation.ComputerName.ToUpper, Username, Password)
                Else
                    ret = frmMain.server.Task("", "requestlogon", System.Windows.Forms.SystemInformation.ComputerName.ToUpper, Username, Password)
                End If

                ' This test runs before the generic OK parsing. Answering No skips the parsing and
                ' fails the login without a server message.
                If ret.StartsWith("OK:MULTI") Then
                    If MessageBox.Show("User [" & Username & "] is already logged on!" & vbNewLine & vbNewLine & "Login anyway?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Unlock the user
                        frmMain.server.Task("~IsService~", "unlockuser", Username, "", System.Windows.Forms.SystemInformation.ComputerName.ToUpper)

                        GoTo Again
                    End If
                    loginStatus = "failed"
                    GoTo DoingTasks
                End If
                If ret.StartsWith("ERROR") Then
                    ' Only a reply with text after "ERROR:" is shown to the user; a bare "ERROR"
                    ' only turns the header red.
                    If System.Text.RegularExpressions.Regex.IsMatch(ret, "^ERROR\:.+") Then
                        serverMessage = ret

                    End If
                    loginStatus = "failed"
                Else
                    ' The first group is greedy, so it runs up to the last colon. "OK:abc:hello"
                    ' gives session "abc" and message "hello", and "OK:a:b:c" gives session "a:b"
                    ' and message "c".
                    If System.Text.RegularExpressions.Regex.IsMatch(ret, "^OK\:(.+)\:(.+)") Then
                        serverMessage = System.Text.RegularExpressions.Regex.Replace(ret, "^OK\:(.+)\:(.+)", "$2")
                        If chkValidateLogon.Checked = False Then frmMain.serverSessionID = System.Text.RegularExpressions.Regex.Replace(ret, "^OK\:(.+)\:(.+)", "$1")

                    Else
                        ' A reply such as "OK:abc" carries no message, and "abc" becomes the
                        ' session ID.
                        If chkValidateLogon.Checked = False Then frmMain.serverSessionID = System.Text.RegularExpressions.Regex.Replace(ret, "^OK\:(.+)", "$1")

                    End If
                    loginStatus = "ok"
                End If
            End If

DoingTasks:
            ' The inputs and buttons stay disabled while the result is displayed. The failure
            ' branch later re-enables them.
            Me.cmdNetworkConnect.Enabled = False
            Me.cmdNetworkConnect.Refresh()
            Me.cmdOk.Enabled = False
            Me.cmdOk.Refresh()
            Me.KryptonButton1.Enabled = False
            Me.KryptonButton1.Refresh()
            Me.txtUsername.Enabled = False
            Me.txtUsername.Refresh()
            Me.txtPassword.Enabled = False
            Me.txtPassword.Refresh()

            If loginStatus = "ok" Then
                If serverMessage <> "" Then
                    MessageBox.Show(Me, serverMessage, "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                Me.headerStatus.StateCommon.Back.Color1 = Color.Green
                Me.headerStatus.StateCommon.Back.Color2 = Color.Green
                Me.headerStatus.StateCommon.Content.ShortText.Color1 = Color.Honeydew
                Me.headerStatus.Text = "Login OK!"
                Me.headerStatus.Refresh()
                ' A Windows Forms timer ticks only when messages are processed, so this loop
                ' depends on MainDoEvents to let tmrFade_Tick run and stop the timer. At 0.02 per
                ' tick that takes about 50 ticks.
                Me.tmrFade.Start()
                While Me.tmrFade.Enabled
                    MainDoEvents()
                End While
            ElseIf loginStatus = "failed" Then
                If serverMessage <> "" Then
                    MessageBox.Show(Me, serverMessage, "Login Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                Me.headerStatus.StateCommon.Back.Color1 = Color.Red
                Me.headerStatus.StateCommon.Back.Color2 = Color.Red
                Me.headerStatus.StateCommon.Content.ShortText.Color1 = Color.MistyRose
                Me.headerStatus.Text = "Login failed!"
                Me.headerStatus.Refresh()
                Beep()
            ElseIf loginStatus = "multi" Then
                Me.headerStatus.StateCommon.Back.Color1 = Color.Red
                Me.headerStatus.StateCommon.Back.Color2 = Color.Red
                Me.headerStatus.StateCommon.Content.ShortText.Color1 = Color.MistyRose
                Me.headerStatus.Text = "User already logged on!"
                Me.headerStatus.Refresh()
                Beep()
                MessageBox.Show("User already logged on!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' The short pause keeps the coloured header visible before the dialog closes or
            ' resets.
            System.Threading.Thread.Sleep(350)

            If loginStatus = "ok" Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            ElseIf loginStatus = "failed" OrElse loginStatus = "multi" Then
                System.Threading.Thread.Sleep(1000)
                Me.headerStatus.StateCommon.Back.Color1 = Color.Silver
                Me.headerStatus.StateCommon.Back.Color2 = Color.Silver
                Me.headerStatus.StateCommon.Content.ShortText.Color1 = Color.DimGray
                Me.headerStatus.Text = "Enter username and password..."
                Me.headerStatus.Refresh()

                Me.cmdNetworkConnect.Enabled = True
                Me.cmdOk.Enabled = True
                Me.KryptonButton1.Enabled = True
                Me.txtPassword.Enabled = True
                Me.txtPassword.Text = ""

                ' With chkAdminLogon checked, the username box stays disabled and only the
                ' password is asked again; otherwise the username is re-enabled and selected for
                ' retyping.
                If chkAdminLogon.Checked Then
                    Me.txtPassword.Focus()
                Else
                    Me.txtUsername.SelectAll()
                    Me.txtUsername.Focus()
                    Me.txtUsername.Enabled = True
                End If

                ' The cursor is restored only on failure; on success it stays busy while the
                ' dialog closes.
                MainCursorDefault()
            End If

        Catch ex As Exception
            ' An exception restores the cursor and is shown; the dialog stays open.
            MainCursorDefault()
            MessageBox.Show(Me, ex.Message, "Login Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region "Image Fade"

#Region "Fade Locked Image"

    ''' <summary>
    ''' Runs from 0 to about 1 in 0.02 steps. Float rounding can overshoot slightly, which
    ''' FadeBitmap clamps.
    ''' </summary>
    Private _fadeOpacity As Single = 0.0F

    Private oldImage, newImage As Bitmap

    Private Sub picLocked_Paint(sender As Object, e As PaintEventArgs) Handles picLocked.Paint
        If _fadeOpacity < 100.0! Then
            If Not oldImage Is Nothing Then
                e.Graphics.DrawImageUnscaled(oldImage, Point.Empty)
            End If
        End If

        ' The unlocked image is drawn over the locked one at the current opacity, so at 0 only the
        ' locked image shows. A faded copy is built and disposed on every paint.
        If _fadeOpacity > 0.0! Then

            If Not newImage Is Nothing Then
                Using faded As Bitmap = FadeBitmap(newImage, _fadeOpacity)
                    e.Graphics.DrawImageUnscaled(faded, Point.Empty)
                End Using
            End If
        End If
    End Sub

    Private Sub tmrFade_Tick(sender As Object, e As EventArgs) Handles tmrFade.Tick
        ' Once opacity reaches 1, stopping the timer sets Enabled to False, which ends the wait
        ' loop in ClickOK.
        If _fadeOpacity >= 1.0! Then
            Me.tmrFade.Stop()
        Else
            _fadeOpacity += 0.02

            picLocked.Invalidate()
        End If
    End Sub

#End Region

#End Region

    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress
        ' Enter submits the form; Handled keeps the carriage return out of the text box.
        If e.KeyChar = vbCr Then
            e.Handled = True
            Call ClickOK()
        End If
    End Sub

    Private Sub cmdNetworkConnect_Click(sender As Object, e As EventArgs) Handles cmdNetworkConnect.Click
        ' Ignore gives the caller a third result, distinct from OK and Cancel, for the
        ' network-connect choice.
        Me.DialogResult = Windows.Forms.DialogResult.Ignore
    End Sub

    Private Sub txtUsername_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUsername.KeyPress
        ' Enter in the username box also submits, so a prefilled username with an empty password
        ' gets the "Password can't be empty" message.
        If e.KeyChar = vbCr Then
            e.Handled = True
            Call ClickOK()
        End If
    End Sub
End Class
