Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.IO
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.HttpResponse
Imports System.Configuration
Imports System.Collections.Generic
Imports System.ServiceProcess
Imports System.Math
Imports System.Text.RegularExpressions
Imports AjaxControlToolkit
Imports ComponentArt.Web.UI
Imports System.Web.UI.MasterPage
Imports System.Security.Cryptography
Imports System.Drawing

Partial Public Class Admin
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState


#Region "accounts"


    Protected Sub cmdAccountNewOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccountNewOk.Click
        Dim cmd As New SqlCommand
        Dim cn As SqlConnection = Nothing
        Dim status As Integer
        Try
            If ConfigurationManager.AppSettings("security_method") = "asp" Then
                Dim newuser As MembershipUser
                If Not Membership.GetUser(txtLoginName.Text) Is Nothing Then Membership.DeleteUser(txtLoginName.Text)
                newuser = Membership.CreateUser(txtLoginName.Text, If(ConfigurationManager.AppSettings("new_account_password"), "password"))
                If Roles.IsUserInRole(txtLoginName.Text, "users") = False Then Roles.AddUserToRole(txtLoginName.Text, "users")
            End If

            cn = New SqlConnection(ConfigurationManager.ConnectionStrings("sqldb").ConnectionString)
            cn.Open()

            cmd = New SqlCommand("DELETE FROM z_accounts WHERE username=@username", cn)
            cmd.Parameters.AddWithValue("@username", txtLoginName.Text)
            status = cmd.ExecuteNonQuery

            cmd = New SqlCommand("INSERT INTO z_accounts(username,security_settings,defaultpage)VALUES(@username,';0;0;0;0;0;0;0;0;',0)", cn)
            cmd.Parameters.AddWithValue("@username", txtLoginName.Text)
            status = cmd.ExecuteNonQuery

            LoadAdminTables()
            listUsers.Text = txtLoginName.Text
            LoadUser(txtLoginName.Text)
            If ConfigurationManager.AppSettings("security_method") = "asp" Then
                ShowMessage("Account created.<br/>Choose a new password and provide it to the user.", "Account successfully created", False)
            Else
                ShowMessage("Account created.", "Account successfully created", False)
            End If


        Catch ex As Exception
            ShowMessage(ex.Message, "Create new account", True)
        Finally
            If Not cn Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try
    End Sub
    Protected Sub cmdAccountUnlock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccountUnlock.Click
        Dim user As MembershipUser = Membership.GetUser(listUsers.SelectedItem.Text)
        Dim status As Boolean
        If Not user Is Nothing Then
            If user.IsLockedOut Then
                status = user.UnlockUser()
                cmdAccountUnlock.Visible = False
            End If
        End If
    End Sub
    Protected Sub cmdRemoveAccountOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveAccountOK.Click
        Dim cn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing
        Dim cmd As SqlCommand = New SqlCommand
        Dim li As ListItem
        Dim status As Integer
        Dim strFlowGroupMembers As String
        Try
            If Roles.IsUserInRole(listUsers.SelectedItem.Text, "administrators") Then Roles.RemoveUserFromRole(listUsers.SelectedItem.Text, "administrators")
            If Roles.IsUserInRole(listUsers.SelectedItem.Text, "users") Then Roles.RemoveUserFromRole(listUsers.SelectedItem.Text, "users")
            If ConfigurationManager.AppSettings("security_method") = "asp" Then
                Dim success As Boolean = Membership.DeleteUser(listUsers.SelectedItem.Text)
            End If

            cn = New SqlConnection(ConfigurationManager.ConnectionStrings("sqldb").ConnectionString)
            cn.Open()

            cmd = New SqlCommand("DELETE FROM z_accounts WHERE username=@username", cn)
            cmd.Parameters.AddWithValue("@username", listUsers.SelectedItem.Text)
            status = cmd.ExecuteNonQuery

            If listFlowGroups.Items.Count > 0 Then
                For Each li In listFlowGroups.Items
                    strFlowGroupMembers = ""
                    cmd = New SqlCommand("SELECT * FROM z_flowgroups WHERE groupname=@groupname", cn)
                    cmd.Parameters.AddWithValue("@groupname", li.Text)
                    dr = cmd.ExecuteReader
                    If dr.Read() Then
                        strFlowGroupMembers = Regex.Replace(dr("members") & "", ";" & Regex.Escape(listUsers.SelectedItem.Text) & ";", ";")
                        dr.Close()
                        cmd = New SqlCommand("UPDATE z_flowgroups SET members=@members WHERE groupname=@groupname", cn)
                        cmd.Parameters.AddWithValue("@members", strFlowGroupMembers)
                        cmd.Parameters.AddWithValue("@groupname", li.Text)
                        status = cmd.ExecuteNonQuery
                    End If
                    dr.Close()
                Next
            End If

            ShowMessage("Account removed.", "The account is removed.", False)

        Catch ex As Exception
            ShowMessage(ex.Message, "The account is removed.", True)
        Finally
            If Not dr Is Nothing Then
                dr.Close()
            End If
            If Not cn Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
            listSecGroups.ClearSelection()
            listFlowGroups.ClearSelection()
            listDaemons.ClearSelection()
            listTickets.ClearSelection()
            listProcesMonitorServers.ClearSelection()
            SetEnable(False)
            LoadAdminTables()

        End Try
    End Sub
    Protected Sub cmdAccountSaveOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccountSaveOK.Click
        Dim cmd As New SqlCommand
        Dim cn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing

        Dim status As Integer
        Try
            If listSecGroups.SelectedItem Is Nothing Then
                ShowMessage("Please select a security group first.", "No security group chosen", True)
                Exit Sub
            End If

            If Not (listUsers.SelectedItem Is Nothing) And Not (listSecGroups.SelectedItem Is Nothing) Then

                Dim newuser As MembershipUser = Nothing
                If ConfigurationManager.AppSettings("security_method") = "asp" Then
                    newuser = Membership.GetUser(listUsers.SelectedItem.Text)
                    If Roles.IsUserInRole(listUsers.SelectedItem.Text, "supervisors") Then Roles.RemoveUserFromRole(listUsers.SelectedItem.Text, "supervisors")
                    If Roles.IsUserInRole(listUsers.SelectedItem.Text, "administrators") Then Roles.RemoveUserFromRole(listUsers.SelectedItem.Text, "administrators")
                    If Roles.IsUserInRole(listUsers.SelectedItem.Text, "users") Then Roles.RemoveUserFromRole(listUsers.SelectedItem.Text, "users")
                    If Not Roles.IsUserInRole(listUsers.SelectedItem.Text, listSecGroups.SelectedItem.Text) Then Roles.AddUserToRole(listUsers.SelectedItem.Text, listSecGroups.SelectedItem.Text)
                End If

                Dim strSecSettings As String = ""

                Dim ListObjMonitorServers As List(Of clsServer)

                cn = New SqlConnection(ConfigurationManager.ConnectionStrings("sqldb").ConnectionString)
                cn.Open()

                '***********************  ACCOUNTS ******************************

                Dim tr As SqlTransaction = cn.BeginTransaction()
                cmd = New SqlCommand("DELETE FROM z_accounts WHERE username=@username", cn, tr)
                cmd.Parameters.AddWithValue("@username", listUsers.SelectedItem.Text)
                status = cmd.ExecuteNonQuery

                strSecSettings = ";"
                If chkEnable.Checked Then
                    strSecSettings = strSecSettings & "1;"
                    If Not newuser Is Nothing Then newuser.IsApproved = True
                Else
                    strSecSettings = strSecSettings & "0;"
                    If Not newuser Is Nothing Then newuser.IsApproved = False
                End If
                If Not newuser Is Nothing Then Membership.UpdateUser(newuser)

                strSecSettings = strSecSettings & listUsers.SelectedItem.Text & ";" & listSecGroups.SelectedItem.Text & ";"

                'security 
                If chkAllowSearch.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkAllowControlServices.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkAllowServices.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkJobTickets.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkAllowTracking.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkMonitor.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkRealtimeLogging.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If

                If chkAllowCompost.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkAllowPaymentAnalyze.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If

                ListObjMonitorServers = LoadServers()
                Dim strMonitorServers As String = ""
                Dim ObjMonitorServer As clsServer = ListObjMonitorServers.Find(Function(x) x.Server = System.Environment.MachineName)
                If Not ObjMonitorServer Is Nothing Then
                    strMonitorServers = ObjMonitorServer.Daemons
                Else
                    For indx As Integer = 0 To listDaemons.Items.Count - 1
                        If listDaemons.Items(indx).Selected Then
                            strMonitorServers = strMonitorServers & (indx + 1).ToString & ";"
                        End If
                    Next
                    If Not strMonitorServers = "" Then strMonitorServers = strMonitorServers.Substring(0, strMonitorServers.Length - 1)
                End If
                strSecSettings = strSecSettings & strMonitorServers & ";"
                strSecSettings = strSecSettings & Session("authentication") & ";"
                strSecSettings = strSecSettings & Replace(Replace(txtMonitorServers.Text, vbCrLf, "@@"), ";", "@@") & ";"

                Dim strPaymentAnalyzeCompanies As String = ""
                For Each OBJflowgroup As ListItem In listPaymentAnalyze.Items
                    If OBJflowgroup.Selected Then strPaymentAnalyzeCompanies = strPaymentAnalyzeCompanies & OBJflowgroup.Text & ";"
                Next
                If Not strPaymentAnalyzeCompanies = "" Then strPaymentAnalyzeCompanies = strPaymentAnalyzeCompanies.Substring(0, strPaymentAnalyzeCompanies.Length - 1)
                strSecSettings = strSecSettings & strPaymentAnalyzeCompanies & ";"
                strSecSettings = strSecSettings & Replace(Replace(txtPaymentAnalyzeCompanies.Text, vbCrLf, "@@"), ";", "@@") & ";"

                If chkMonitorShowServer.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkMonitorShowDescription.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkMonitorShowWorkflow.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkMonitorShowWorkflowID.Checked Then
                    strSecSettings = strSecSettings & "1@@"
                Else
                    strSecSettings = strSecSettings & "0@@"
                End If


                For Each OBJFlowGroup As ListItem In listTickets.Items
                    If OBJFlowGroup.Selected Then strSecSettings = strSecSettings & OBJFlowGroup.Text & "@@"
                Next
                If chkAllowProcesMonitor.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkAllowFileManager.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkAllowLinks.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                strSecSettings = strSecSettings & txtFMhomedirectory.Text & ";"
                strSecSettings = strSecSettings & txtFMusername.Text & ";"
                strSecSettings = strSecSettings & txtFMpassword.Text & ";"
                strSecSettings = strSecSettings & txtFMuploaddirectory.Text & ";"
                strSecSettings = strSecSettings & cmbFMmaxsize.Text & ";"
                strSecSettings = strSecSettings & txtFMallowedFiletypes.Text & ";"
                If chkFMallowUpload.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkFMallowDownload.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkAllowVault.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                If chkAllowChangePassword.Checked Then
                    strSecSettings = strSecSettings & "1@@"
                Else
                    strSecSettings = strSecSettings & "0@@"
                End If
                For Each OBJFlowGroup As ListItem In listProcesMonitorServers.Items
                    If OBJFlowGroup.Selected Then strSecSettings = strSecSettings & OBJFlowGroup.Text & "@@"
                Next
                strSecSettings = strSecSettings & ";"
                If chkUserUseGlobalLayout.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                strSecSettings = strSecSettings & cmbUserIconSize.Text & ";"
                strSecSettings = strSecSettings & txtUserNumIcons.Text & ";"
                If chkUserGroupByCategory.Checked Then
                    strSecSettings = strSecSettings & "1;"
                Else
                    strSecSettings = strSecSettings & "0;"
                End If
                For Each OBJFlowGroup As ListItem In listAccountLoggingServers.Items
                    If OBJFlowGroup.Selected Then strSecSettings = strSecSettings & OBJFlowGroup.Text & "@@"
                Next
                strSecSettings = strSecSettings & ";"

                strSecSettings = strSecSettings & Replace(Replace(txtLinks.Text, vbCrLf, "@@"), ";", "@@")

                strSecSettings = strSecSettings & ";"

                cmd = New SqlCommand("INSERT INTO z_accounts(username,security_settings,defaultpage)VALUES(@username,@security_settings,0)", cn, tr)
                cmd.Parameters.AddWithValue("@username", listUsers.SelectedItem.Text)
                cmd.Parameters.AddWithValue("@security_settings", strSecSettings)
                status = cmd.ExecuteNonQuery
                tr.Commit()

                '***********************  FLOW GROUPS ******************************
                Dim strGroupMembers As String
                Try
                    For Each OBJFlowGroup As ListItem In listFlowGroups.Items

                        strGroupMembers = ";"
                        cmd = New SqlCommand("SELECT * FROM z_flowgroups WHERE groupname=@groupname", cn)
                        cmd.Parameters.AddWithValue("@groupname", OBJFlowGroup.Text)
                        dr = cmd.ExecuteReader
                        If dr.Read() Then
                            If OBJFlowGroup.Selected Then
                                If Not (dr("members") & "").ToString.Contains(";" & listUsers.SelectedItem.Text & ";") Then
                                    strGroupMembers = strGroupMembers & dr("members") & listUsers.SelectedItem.Text & ";"
                                    dr.Close()
                                    cmd = New SqlCommand("UPDATE z_flowgroups SET members=@members WHERE groupname=@groupname", cn)
                                    cmd.Parameters.AddWithValue("@members", strGroupMembers)
                                    cmd.Parameters.AddWithValue("@groupname", OBJFlowGroup.Text)
                                    status = cmd.ExecuteNonQuery
                                End If
                            Else
                                strGroupMembers = Regex.Replace(dr("members") & "", ";" & Regex.Escape(listUsers.SelectedItem.Text) & ";", ";")
                                dr.Close()
                                cmd = New SqlCommand("UPDATE z_flowgroups SET members=@members WHERE groupname=@groupname", cn)
                                cmd.Parameters.AddWithValue("@members", strGroupMembers)
                                cmd.Parameters.AddWithValue("@groupname", OBJFlowGroup.Text)
                                status = cmd.ExecuteNonQuery
                            End If
                        End If
                        dr.Close()


                    Next
                    If ConfigurationManager.AppSettings("security_method") = "active_directory" Then
                        ShowMessage("Account saved.", "The account is saved.", False)
                    Else
                        ShowMessage("Account saved.", "The account is saved.", False)
                    End If
                Catch ex As Exception
                    File.AppendAllText("C:\Logs\admin.log", Now.ToString & " Error: " & ex.Message & vbCrLf)
                    ShowMessage(ex.Message, "The account is saved.", True)
                End Try

            End If

        Catch ex As Exception
            File.AppendAllText("C:\Logs\admin.log", Now.ToString & " Error: " & ex.Message & vbCrLf)
            ShowMessage(ex.Message, "The account is saved.", True)
        Finally
            If Not dr Is Nothing Then dr.Close()
            If Not cn Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try
    End Sub
    Protected Sub cmdNewPasswordOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNewPasswordOk.Click
        Try

            Dim user As MembershipUser = Membership.GetUser(listUsers.SelectedItem.Text)
            Dim ret As Boolean = user.ChangePassword(user.ResetPassword, txtNewPassword1.Text)
            ShowMessage("Password changed." + Me.ConvertStringToHex(Me.EncryptString128Bit("NEWPASSWORD<>" & txtNewPassword1.Text, "YOUR_ENCRYPTION_KEY"), True), "Change password", False)
        Catch ex As Exception
            ShowMessage(ex.Message, "Change password", True)
        Finally
            txtNewPassword1.Text = ""
            txtNewPassword2.Text = ""
        End Try
    End Sub
#End Region

#Region "Tickets"
    Protected Sub cmdAddTicketOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddTicketOK.Click
        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing
        Dim status As Integer
        Try

            cmd = New SqlCommand
            cn = New SqlConnection(ConfigurationManager.ConnectionStrings("sqldb").ConnectionString)
            cn.Open()


            If txtNewTicketName.Enabled Then
                cmd = New SqlCommand("SELECT * FROM z_tickets WHERE name=@name", cn)
                cmd.Parameters.AddWithValue("@name", txtNewTicketName.Text)
                dr = cmd.ExecuteReader
                If dr.HasRows Then

                    ShowMessage("Failed to add ticket. The name chosen already exists", "Failed to add ticket", True)

                Else
                    dr.Close()

                    cmd = New SqlCommand("INSERT INTO z_tickets(name,xml)VALUES(@name,'<job description=""' + @description + '""></job>')", cn)
                    cmd.Parameters.AddWithValue("@name", txtNewTicketName.Text)
                    cmd.Parameters.AddWithValue("@description", Replace(HttpUtility.HtmlEncode(txtNewTicketDescription.Text), "'", "€€€"))
                    status = cmd.ExecuteNonQuery

                    'update tickets list
                    LoadTickets()
                    lbTickets.Text = txtNewTicketName.Text
                    'load ticket data
                    LoadTicketData(txtNewTicketName.Text)
                    txtNewTicketName.Text = ""
                    txtNewTicketDescription.Text = ""
                    ShowMessage("The new ticket is succesfully added", "New Ticket added", False)

                End If

            Else
                cmd = New SqlCommand("UPDATE z_tickets SET xml='<job description=""' + @description + '""></job>' WHERE name=@name", cn)
                cmd.Parameters.AddWithValue("@description", Replace(HttpUtility.HtmlEncode(txtNewTicketDescription.Text), "'", "€€€"))
                cmd.Parameters.AddWithValue("@name", txtNewTicketName.Text)
                cmd.ExecuteNonQuery()
                txtNewTicketName.Text = ""
                txtNewTicketDescription.Text = ""
                txtNewTicketName.Enabled = True
                ShowMessage("Current ticket was succesfully renamed", "Rename", False)
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "New Ticket added", True)
        Finally
            If Not dr Is Nothing Then dr.Close()
            If Not cn Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try
    End Sub
    Private Sub LoadTicketData(ByVal strTicket As String)
        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing
        Dim strItem As String
        Try

            cmd = New SqlCommand
            cn = New SqlConnection(ConfigurationManager.ConnectionStrings("sqldb").ConnectionString)
            cn.Open()
            cmd = New SqlCommand("SELECT * FROM z_tickets WHERE name=@name", cn)
            cmd.Parameters.AddWithValue("@name", strTicket)
            dr = cmd.ExecuteReader
            If dr.Read Then

                chkTicketEnabled.Checked = dr("enabled")
                chkTicketInteractive.Checked = dr("interactive")

                lbVariables.Items.Clear()
                For Each strItem In Split(dr("params") & "", "@@", -1, CompareMethod.Text)
                    If Not strItem = "" Then
                        If Split(strItem, ";;", -1, CompareMethod.Text)(2).Contains("<<MEMORY") Then
                            lbVariables.Items.Add(Regex.Replace(Split(strItem, ";;", -1, CompareMethod.Text)(2), "<<MEMORY(.*?)>>", "**"))
                        Else
                            lbVariables.Items.Add(Split(strItem, ";;", -1, CompareMethod.Text)(2))
                        End If

                    End If
                Next
                cmdTicketRemove.Enabled = True
                cmdTicketEdit.Enabled = True
                cmdTicketRename.Enabled = True
                cmdTicketCopy.Enabled = True

                cmdVariableAdd.Enabled = True
                cmdVariableSort.Enabled = True
                cmdVariableRemove.Enabled = False
                cmdVariableEdit.Enabled = False

                cmdVariablesMoveUP.Enabled = False
                cmdVariablesMoveDOWN.Enabled = False

            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Load ticket data", True)
        Finally
            If Not dr Is Nothing Then dr.Close()
            If Not cn Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region "process monitor servers"

    Private Sub LoadPMserverData(ByVal strServer As String)
        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing
        Try
            cmd = New SqlCommand
            cn = New SqlConnection(ConfigurationManager.ConnectionStrings("sqldb").ConnectionString)
            cn.Open()
            cmd = New SqlCommand("SELECT * FROM z_processmonitorservers WHERE username=@username", cn)
            cmd.Parameters.AddWithValue("@username", strServer)
            dr = cmd.ExecuteReader


            If dr.Read Then

                chkPMserverEnabled.Checked = dr("enabled")

                cmdPMserverRemove.Enabled = True
                cmdPMserverEdit.Enabled = True
                cmdPMserverRename.Enabled = True
                chkPMserverEnabled.Enabled = True


            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Load process monitor server item data", True)
        Finally
            If Not dr Is Nothing Then dr.Close()
            If Not cn Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try
    End Sub
#End Region
#Region "language services"


    Private Sub LoadLSserverData(ByVal strServer As String)
        Dim cmd As SqlCommand
        Dim cn As SqlConnection = Nothing
        Dim dr As SqlDataReader = Nothing
        Try
            cmd = New SqlCommand
            cn = New SqlConnection(ConfigurationManager.ConnectionStrings("sqldb").ConnectionString)
            cn.Open()
            cmd = New SqlCommand("SELECT * FROM z_language_services WHERE server=@server", cn)
            cmd.Parameters.AddWithValue("@server", strServer)
            dr = cmd.ExecuteReader


            If dr.Read Then

                cmdLSaddItem.Enabled = True
                cmdLSeditItem.Enabled = True
                cmdLSremoveItem.Enabled = True

            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Load language service item data", True)
        Finally
            If Not dr Is Nothing Then
                dr.Close()
            End If
            If Not cn Is Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try
    End Sub
#End Region


End Class
