Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.IO
Imports System.Text.RegularExpressions
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Net.Mail
Imports ComponentArt.Web.UI
Imports System.Web.UI.HtmlControls

Partial Public Class Tickets
    Inherits System.Web.UI.Page

    Private Sub UpdateAfterSubmit()
        Dim myConnection As System.Data.SqlClient.SqlConnection = Nothing
        Dim mySqlDataReader As System.Data.SqlClient.SqlDataReader = Nothing
        Try
            'Fields
            Dim oFormElement As Object = cmdSubmit

            Dim i As Integer

            'Update after submit
            For i = 1 To CInt(cmdSubmit.Attributes("NumOfFields"))
                If isTextbox(oFormElement, i.ToString()) Then
                    'assign value

                    Dim tText As TextBox = CType(oFormElement.Parent.FindControl("fld_" + i.ToString), TextBox)
                    If Not tText Is Nothing Then

                        If Regex.IsMatch(tText.Attributes("ivalue"), ".+\{.+!.+}") Then

                            tText.Text = ""
                            myConnection = New System.Data.SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("instruction").ConnectionString)
                            myConnection.Open()
                            Dim myCommand As New SqlCommand("SELECT " + Regex.Replace(tText.Attributes("ivalue"), "\{.+!", "*"), myConnection)
                            mySqlDataReader = myCommand.ExecuteReader()
                            Dim fld_val As String
                            While mySqlDataReader.Read()
                                fld_val = mySqlDataReader(Regex.Replace(Replace(tText.Attributes("ivalue"), ".+}", ""), "\{.+", "")).ToString().Trim()
                                If Not (fld_val = "") Then
                                    tText.Text = fld_val
                                End If
                            End While
                            mySqlDataReader.Close()
                            myConnection.Close()

                        ElseIf Regex.IsMatch(tText.Attributes("ivalue"), ".+\[.+]") Then

                            tText.Text = ""
                            myConnection = New System.Data.SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("instruction").ConnectionString)
                            myConnection.Open()

                            Dim sql As String = Regex.Replace(tText.Attributes("ivalue"), ".+\[", "")

                            sql = sql.Replace("]", Replace(CStr(Session("session_username")), "'", "''"))
                            Dim myCommand As New SqlCommand(sql, myConnection)
                            mySqlDataReader = myCommand.ExecuteReader()
                            Dim fld_val As String
                            While mySqlDataReader.Read()
                                fld_val = mySqlDataReader(0).ToString().Trim()
                                If Not (fld_val = "") Then
                                    tText.Text = fld_val
                                End If
                            End While
                            mySqlDataReader.Close()
                            myConnection.Close()

                        End If
                    End If

                ElseIf isListbox(oFormElement, i.ToString()) Then
                    Dim tList As ListBox = CType(oFormElement.Parent.FindControl("fld_" + i.ToString), ListBox)
                    If Not tList Is Nothing Then

                        If Regex.IsMatch(tList.Attributes("ivalue"), ".+\{.+!.+}") Then
                            tList.Items().Clear()
                            myConnection = New System.Data.SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("instruction").ConnectionString)
                            myConnection.Open()
                            Dim myCommand As New SqlCommand("SELECT " + Regex.Replace(tList.Attributes("ivalue"), "\{.+!", "*"), myConnection)
                            mySqlDataReader = myCommand.ExecuteReader()
                            Dim fld_val As String
                            While mySqlDataReader.Read()
                                fld_val = mySqlDataReader(Regex.Replace(Replace(tList.Attributes("ivalue"), ".+}", ""), "\{.+", "")).ToString().Trim()
                                If Not (fld_val = "") Then

                                    Dim newli As New ListItem()
                                    newli.Text = Regex.Replace(fld_val, ".+\{", "")
                                    newli.Attributes.Add("ivalue", Regex.Replace(fld_val, ".+\{", ""))
                                    Boolean.TryParse(Regex.Replace(fld_val, ".+\{", ""), newli.Selected)
                                    tList.Items().Add(newli)
                                End If
                            End While
                            mySqlDataReader.Close()
                            myConnection.Close()
                        ElseIf Regex.IsMatch(tList.Attributes("ivalue"), ".+\[.+]") Then
                            tList.Items().Clear()
                            myConnection = New System.Data.SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("instruction").ConnectionString)
                            myConnection.Open()

                            Dim sql As String = Regex.Replace(tList.Attributes("ivalue"), ".+\[", "")

                            sql = sql.Replace("]", Replace(CStr(Session("session_username")), "'", "''"))
                            Dim myCommand As New SqlCommand(sql, myConnection)
                            mySqlDataReader = myCommand.ExecuteReader()
                            Dim fld_val As String
                            While mySqlDataReader.Read()
                                fld_val = mySqlDataReader(0).ToString().Trim()
                                If Not (fld_val = "") Then
                                    Dim newli As New ListItem()
                                    newli.Text = Regex.Replace(fld_val, ".+\{", "")
                                    newli.Attributes.Add("ivalue", Regex.Replace(fld_val, ".+\{", ""))
                                    Boolean.TryParse(Regex.Replace(fld_val, ".+\{", ""), newli.Selected)
                                    tList.Items().Add(newli)
                                End If
                            End While
                            mySqlDataReader.Close()
                            myConnection.Close()
                        End If

                    End If
                ElseIf isDropdownlist(oFormElement, i.ToString()) Then
                    Dim tList As DropDownList = CType(oFormElement.Parent.FindControl("fld_" + i.ToString), DropDownList)
                    If Not tList Is Nothing Then

                        If Regex.IsMatch(tList.Attributes("ivalue"), ".+\{.+!.+}") Then
                            tList.Items().Clear()
                            myConnection = New System.Data.SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("instruction").ConnectionString)
                            myConnection.Open()
                            Dim myCommand As New SqlCommand("SELECT " + Regex.Replace(tList.Attributes("ivalue"), "\{.+!", "*"), myConnection)
                            mySqlDataReader = myCommand.ExecuteReader()
                            Dim fld_val As String
                            While mySqlDataReader.Read()
                                fld_val = mySqlDataReader(Regex.Replace(Replace(tList.Attributes("ivalue"), ".+}", ""), "\{.+", "")).ToString().Trim()
                                If Not (fld_val = "") Then

                                    Dim newli As New ListItem()
                                    newli.Text = Regex.Replace(fld_val, ".+\{", "")
                                    newli.Attributes.Add("ivalue", Regex.Replace(fld_val, ".+\{", ""))
                                    Boolean.TryParse(Regex.Replace(fld_val, ".+\{", ""), newli.Selected)
                                    tList.Items().Add(newli)
                                End If
                            End While
                            mySqlDataReader.Close()
                            myConnection.Close()
                        ElseIf Regex.IsMatch(tList.Attributes("ivalue"), ".+\[.+]") Then
                            tList.Items().Clear()
                            myConnection = New System.Data.SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("instruction").ConnectionString)
                            myConnection.Open()

                            Dim sql As String = Regex.Replace(tList.Attributes("ivalue"), ".+\[", "")

                            sql = sql.Replace("]", Replace(CStr(Session("session_username")), "'", "''"))
                            Dim myCommand As New SqlCommand(sql, myConnection)
                            mySqlDataReader = myCommand.ExecuteReader()
                            Dim fld_val As String
                            While mySqlDataReader.Read()
                                fld_val = mySqlDataReader(0).ToString().Trim()
                                If Not (fld_val = "") Then

                                    Dim newli As New ListItem()
                                    newli.Text = Regex.Replace(fld_val, ".+\{", "")
                                    newli.Attributes.Add("ivalue", Regex.Replace(fld_val, ".+\{", ""))
                                    Boolean.TryParse(Regex.Replace(fld_val, ".+\{", ""), newli.Selected)
                                    tList.Items().Add(newli)
                                End If
                            End While
                            mySqlDataReader.Close()
                            myConnection.Close()
                        End If
                    End If
                ElseIf isCheckboxlist(oFormElement, i.ToString()) Then
                    Dim tList As CheckBoxList = CType(oFormElement.Parent.FindControl("fld_" + i.ToString), CheckBoxList)

                    If Not tList Is Nothing Then
                        If Regex.IsMatch(tList.Attributes("ivalue"), ".+\{.+!.+}") Then
                            tList.Items().Clear()
                            myConnection = New System.Data.SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("instruction").ConnectionString)
                            myConnection.Open()
                            Dim myCommand As New SqlCommand("SELECT " + Regex.Replace(tList.Attributes("ivalue"), "\{.+!", "*"), myConnection)
                            mySqlDataReader = myCommand.ExecuteReader()
                            Dim fld_val As String
                            While mySqlDataReader.Read()
                                fld_val = mySqlDataReader(Regex.Replace(Replace(tList.Attributes("ivalue"), ".+}", ""), "\{.+", "")).ToString().Trim()
                                If Not (fld_val = "") Then

                                    Dim newli As New ListItem()
                                    newli.Text = Regex.Replace(fld_val, ".+\{", "")
                                    newli.Attributes.Add("ivalue", Regex.Replace(fld_val, ".+\{", ""))
                                    Boolean.TryParse(Regex.Replace(fld_val, ".+\{", ""), newli.Selected)
                                    tList.Items().Add(newli)
                                End If
                            End While
                            mySqlDataReader.Close()
                            myConnection.Close()
                        ElseIf Regex.IsMatch(tList.Attributes("ivalue"), ".+\[.+]") Then
                            tList.Items().Clear()
                            myConnection = New System.Data.SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("instruction").ConnectionString)
                            myConnection.Open()

                            Dim sql As String = Regex.Replace(tList.Attributes("ivalue"), ".+\[", "")

                            sql = sql.Replace("]", Replace(CStr(Session("session_username")), "'", "''"))
                            Dim myCommand As New SqlCommand(sql, myConnection)
                            mySqlDataReader = myCommand.ExecuteReader()
                            Dim fld_val As String
                            While mySqlDataReader.Read()
                                fld_val = mySqlDataReader(0).ToString().Trim()
                                If Not (fld_val = "") Then

                                    Dim newli As New ListItem()
                                    newli.Text = Regex.Replace(fld_val, ".+\{", "")
                                    newli.Attributes.Add("ivalue", Regex.Replace(fld_val, ".+\{", ""))
                                    Boolean.TryParse(Regex.Replace(fld_val, ".+\{", ""), newli.Selected)
                                    tList.Items().Add(newli)
                                End If
                            End While
                            mySqlDataReader.Close()
                            myConnection.Close()
                        End If
                    End If

                ElseIf isTextarea(oFormElement, i.ToString()) Then
                    Dim tTEXT As HtmlTextArea = CType(oFormElement.Parent.FindControl("fld_" + i.ToString), HtmlTextArea)
                    If Not tTEXT Is Nothing Then


                        If Regex.IsMatch(tTEXT.Attributes("ivalue"), ".+\{.+!.+}") Then
                            tTEXT.InnerText = ""
                            myConnection = New System.Data.SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("instruction").ConnectionString)
                            myConnection.Open()
                            Dim myCommand As New SqlCommand("SELECT " + Regex.Replace(tTEXT.Attributes("ivalue"), "\{.+!", "*"), myConnection)
                            mySqlDataReader = myCommand.ExecuteReader()
                            Dim fld_val As String
                            While mySqlDataReader.Read()
                                fld_val = mySqlDataReader(Regex.Replace(Replace(tTEXT.Attributes("ivalue"), ".+}", ""), "\{.+", "")).ToString().Trim()
                                If Not (fld_val = "") Then
                                    tTEXT.InnerText += fld_val + ", "
                                End If
                            End While

                            If tTEXT.InnerText.Length > 2 Then
                                tTEXT.InnerText = tTEXT.InnerText.Substring(0, tTEXT.InnerText.Length() - 2)
                            End If
                            mySqlDataReader.Close()
                            myConnection.Close()
                        ElseIf Regex.IsMatch(tTEXT.Attributes("ivalue"), ".+\[.+]") Then
                            tTEXT.InnerText = ""
                            myConnection = New System.Data.SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("instruction").ConnectionString)
                            myConnection.Open()

                            Dim sql As String = Regex.Replace(tTEXT.Attributes("ivalue"), ".+\[", "")

                            sql = sql.Replace("]", Replace(CStr(Session("session_username")), "'", "''"))
                            Dim myCommand As New SqlCommand(sql, myConnection)
                            mySqlDataReader = myCommand.ExecuteReader()
                            Dim fld_val As String
                            While mySqlDataReader.Read()
                                fld_val = mySqlDataReader(0).ToString().Trim()
                                If Not (fld_val = "") Then
                                    tTEXT.InnerText += fld_val + ", "
                                End If
                            End While
                            If tTEXT.InnerText.Length > 2 Then
                                tTEXT.InnerText = tTEXT.InnerText.Substring(0, tTEXT.InnerText.Length() - 2)
                            End If
                            mySqlDataReader.Close()
                            myConnection.Close()
                        End If
                    End If
                End If
            Next
        Catch er As Exception
            ShowMessage(er.Message, "Red", True)


        Finally
            If Not (mySqlDataReader Is Nothing) Then
                mySqlDataReader.Close()
            End If
            If Not myConnection Is Nothing Then
                myConnection.Close()
                myConnection.Dispose()

            End If
        End Try
    End Sub

    Private Function isTextbox(ByRef sender As Object, ByVal iIndex As String) As Boolean
        Try
            Dim tText As TextBox = CType(sender.Parent.FindControl("fld_" + iIndex), TextBox)
            Return tText.Attributes("itype") = "text"
        Catch e As Exception

        End Try
        Return False
    End Function

    Private Function isListbox(ByRef sender As Object, ByVal iIndex As String) As Boolean
        Try
            Dim tText As ListBox = CType(sender.Parent.FindControl("fld_" + iIndex), ListBox)
            Return tText.Attributes("itype") = "select_multi"
        Catch e As Exception

        End Try
        Return False
    End Function

    Private Function isTextarea(ByRef sender As Object, ByVal iIndex As String) As Boolean
        Try
            Dim tTEXT As HtmlTextArea = CType(sender.Parent.FindControl("fld_" + iIndex), HtmlTextArea)
            Return tTEXT.Attributes("itype") = "textarea"
        Catch e As Exception

        End Try
        Return False
    End Function

    Private Function isDropdownlist(ByRef sender As Object, ByVal iIndex As String) As Boolean
        Try
            Dim tText As DropDownList = CType(sender.Parent.FindControl("fld_" + iIndex), DropDownList)
            If tText.Attributes("itype") = "select" Then
                Return True

            End If
        Catch e As Exception

        End Try
        Return False
    End Function
    Private Function isCheckbox(ByRef sender As Object, ByVal iIndex As String) As Boolean
        Try
            Dim tText As CheckBox = CType(sender.Parent.FindControl("fld_" + iIndex), CheckBox)
            Return tText.Attributes("itype") = "checkbox"
        Catch e As Exception

        End Try
        Return False
    End Function

    Private Function isCheckboxlist(ByRef sender As Object, ByVal iIndex As String) As Boolean
        Try
            Dim tText As CheckBoxList = CType(sender.Parent.FindControl("fld_" + iIndex), CheckBoxList)
            Return tText.Attributes("itype") = "select_multi_checkbox"
        Catch e As Exception

        End Try
        Return False
    End Function

    Private Function isFileUpload(ByRef sender As Object, ByVal iIndex As String) As Boolean
        Try
            Dim tText As FileUpload = CType(sender.Parent.FindControl("fld_" + iIndex), FileUpload)

            Return tText.Attributes("itype") = "file"
        Catch e As Exception

        End Try
        Return False
    End Function

End Class
