Imports System.Data.OleDb
Imports ComponentArt.Web.UI
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Mail
Imports System.IO
Imports ICSharpCode.SharpZipLib.Checksums
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Data.SqlTypes
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Web.Script.Services
Imports System.Web.Script.Serialization
Imports System.Web.HttpContext
Imports System.Text.RegularExpressions
Imports System.Web.Mail.MailMessage

Partial Class Tickets
    Inherits System.Web.UI.Page

    Protected Sub cmdSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click


        Dim cn As SqlClient.SqlConnection = Nothing
        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
            Dim allFieldsString As String
            Dim txtBox As Web.UI.WebControls.TextBox
            Dim listBox As Web.UI.WebControls.ListBox
            Dim listItem As Web.UI.WebControls.ListItem
            Dim comboBox As Web.UI.WebControls.DropDownList
            Dim checkBox As Web.UI.WebControls.CheckBox
            Dim checkBoxList As Web.UI.WebControls.CheckBoxList
            Dim fileUploadButton As Web.UI.WebControls.FileUpload
            Dim htmlTextArea As Web.UI.HtmlControls.HtmlTextArea


            allFieldsString = ""        ''''this is the fields simulating table id=team,value=red,id=name,value=blue
            Dim UniqueKey As String = GetUniqueKey()    '''this will prevent people from resuming the screen,it generates over ride

            For i As Integer = 1 To CInt(cmdSubmit.Attributes("totalControls"))
                If isTextbox(sender, i.ToString) Then
                    txtBox = sender.Parent.FindControl("ctrl" & i.ToString)
                    If Not txtBox Is Nothing Then
                        allFieldsString = allFieldsString & txtBox.Attributes("fieldName") & "," & txtBox.Text & ","
                        If txtBox.Attributes("cleardefault") = "true" Then txtBox.Text = "" '''fill it with blank if clear default was on
                    End If
                ElseIf isListbox(sender, i.ToString) Then
                    listBox = sender.Parent.FindControl("ctrl" & i.ToString)
                    If Not listBox Is Nothing Then
                        Dim intSelected As Integer
                        intSelected = 0
                        For Each listItem In listBox.Items
                            If listItem.Selected Then
                                intSelected = intSelected + 1
                            End If
                        Next

                        ''''check if required field
                        If listBox.Attributes("isrequired") = "true" Then
                            If intSelected = 0 Then
                                ShowMessage(listBox.Attributes("requiredErrorMessage"), "Error", True)
                                Exit Sub
                            End If
                        End If

                        ''''check if selection count is exceeding preset selection
                        If Not listBox.Attributes("SelectionMaxThreshold") = "" Then
                            If intSelected > Int32.Parse(listBox.Attributes("SelectionMaxThreshold")) Then
                                ShowMessage(listBox.Attributes("name") & " is exceeding max selection of " & listBox.Attributes("SelectionMaxThreshold") & " selection<br />", "Error", True)
                                Exit Sub
                            End If
                        End If
                        Dim listBoxString As String = listBox.Attributes("fieldName") & ","
                        For Each listItem In listBox.Items
                            If listItem.Selected Then
                                listBoxString = listBoxString & listItem.Attributes("value") & "|"
                            End If
                        Next

                        If listBoxString.Substring(listBoxString.Length - 1, 1) = "|" Then
                            listBoxString = listBoxString.Substring(0, listBoxString.Length - 1)
                        End If
                        allFieldsString = allFieldsString & listBoxString & ","

                        If listBox.Attributes("cleardefault") = "true" Then
                            listBox.ClearSelection()
                        ElseIf listBox.Attributes("defaulttype") = "static" Then
                            listBox.ClearSelection()

                            Dim items As String() = Split(listBox.Attributes("defaultvalue"), ",", -1, CompareMethod.Text)
                            For Each item As String In items
                                If item = "" Then Continue For
                                For Each listItem In listBox.Items
                                    If listItem.Text = item Then listItem.Selected = True
                                Next
                            Next

                        ElseIf listBox.Attributes("defaulttype") = "dynamic" And listBox.Attributes("defaultvalue").Contains("Select") Then
                            listBox.ClearSelection()

                            cn = New SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
                            cn.Open()
                            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("select top 1 * from " & Regex.Replace((listBox.Attributes("defaultvalue")), "from.*" & Chr(34), ""), cn)
                            dr = cmd.ExecuteReader()

                            While dr.Read()  ''''need to replace that  "from  something in  'select a as xx ,counter as b from tablename'"
                                Dim value As String
                                value = dr(Regex.Replace(Replace(listBox.Attributes("defaultvalue"), "select.*?as ", ""), " as.*?from", "")).ToString.Trim()
                                If value <> "" Then
                                    listItem = New ListItem
                                    listItem.Text = Regex.Replace(value, "" & Chr(34), "")
                                    listItem.Attributes.Add("value", Regex.Replace(value, "" & Chr(34), ""))
                                    listItem.Selected = Regex.Replace(value, "" & Chr(34), "")
                                    listBox.Items.Add(listItem)
                                End If
                            End While
                            dr.Close()
                            cn.Close()
                        ElseIf listBox.Attributes("defaulttype") = "dynamic" And listBox.Attributes("defaultvalue").Contains("execute") Then
                            listBox.ClearSelection()
                            cn = New SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
                            cn.Open()
                            Dim sql As String
                            sql = Regex.Replace(listBox.Attributes("defaultvalue"), "execute[ ]*", "")
                            sql = sql.Replace("page_name", Session("page_name"))
                            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
                            dr = cmd.ExecuteReader()

                            While dr.Read()  ''''stored proc always compress output in the 1st column,therefor we only read column 0
                                Dim value As String
                                value = dr(0).ToString.Trim()
                                If value <> "" Then
                                    listItem = New ListItem
                                    listItem.Text = Regex.Replace(value, "" & Chr(34), "")
                                    listItem.Attributes.Add("value", Regex.Replace(value, "" & Chr(34), ""))
                                    listItem.Selected = Regex.Replace(value, "" & Chr(34), "")
                                    listBox.Items.Add(listItem)
                                End If
                            End While
                            dr.Close()
                            cn.Close()
                        End If
                    End If
                ElseIf isDropdownlist(sender, i.ToString) Then
                    comboBox = sender.Parent.FindControl("ctrl" & i.ToString)
                    If Not comboBox Is Nothing Then
                        allFieldsString = allFieldsString & comboBox.Attributes("fieldName") & "," & comboBox.SelectedItem.Attributes("value") & ","


                        If comboBox.Attributes("cleardefault") = "true" Then
                            comboBox.ClearSelection()
                        ElseIf comboBox.Attributes("defaulttype") = "static" Then
                            comboBox.ClearSelection()
                            Dim items As String() = Split(comboBox.Attributes("defaultvalue"), ",", -1, CompareMethod.Text)
                            For Each item As String In items
                                If item = "" Then Continue For
                                For Each listItem In comboBox.Items
                                    If listItem.Text = item Then listItem.Selected = True
                                Next
                            Next
                        ElseIf comboBox.Attributes("defaulttype") = "dynamic" And comboBox.Attributes("defaultvalue").Contains("Select") Then
                            comboBox.ClearSelection()
                            cn = New SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
                            cn.Open()
                            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("select top 1 * from " & Regex.Replace((comboBox.Attributes("defaultvalue")), "from.*" & Chr(34), ""), cn)
                            dr = cmd.ExecuteReader()

                            While dr.Read()  ''''need to replace that  "from  something in  'select a as xx ,counter as b from tablename'"
                                Dim value As String
                                value = dr(Regex.Replace(Replace(comboBox.Attributes("defaultvalue"), "select.*?as ", ""), " as.*?from", "")).ToString.Trim()
                                If value <> "" Then
                                    listItem = New ListItem
                                    listItem.Text = Regex.Replace(value, "" & Chr(34), "")
                                    listItem.Attributes.Add("value", Regex.Replace(value, "" & Chr(34), ""))
                                    listItem.Selected = Regex.Replace(value, "" & Chr(34), "")
                                    comboBox.Items.Add(listItem)
                                End If
                            End While
                            dr.Close()
                            cn.Close()

                            Dim sql As String
                            sql = Regex.Replace(comboBox.Attributes("defaultvalue"), "execute[ ]*", "")
                            sql = sql.Replace("page_name", Session("page_name"))

                        ElseIf comboBox.Attributes("defaulttype") = "dynamic" And comboBox.Attributes("defaultvalue").Contains("execute") Then
                            comboBox.ClearSelection()
                            cn = New SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
                            cn.Open()
                            Dim sql As String
                            sql = Regex.Replace(comboBox.Attributes("defaultvalue"), "execute[ ]*", "")
                            sql = sql.Replace("page_name", Session("page_name"))
                            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
                            dr = cmd.ExecuteReader()

                            While dr.Read()  ''''stored proc always compress output in the 1st column,therefor we only read column 0
                                Dim value As String
                                value = dr(0).ToString.Trim()
                                If value <> "" Then
                                    listItem = New ListItem
                                    listItem.Text = Regex.Replace(value, "" & Chr(34), "")
                                    listItem.Attributes.Add("value", Regex.Replace(value, "" & Chr(34), ""))
                                    listItem.Selected = Regex.Replace(value, "" & Chr(34), "")
                                    comboBox.Items.Add(listItem)
                                End If
                            End While
                            dr.Close()
                            cn.Close()
                        End If
                    End If
                ElseIf isCheckbox(sender, i.ToString) Then
                    checkBox = sender.Parent.FindControl("ctrl" & i.ToString)
                    If Not checkBox Is Nothing Then
                        If checkBox.Checked Then
                            allFieldsString = allFieldsString & checkBox.Attributes("fieldName") & "," & "1" & ","
                        Else
                            allFieldsString = allFieldsString & checkBox.Attributes("fieldName") & "," & "0" & ","
                        End If
                        If checkBox.Attributes("cleardefault") = "true" Then
                            checkBox.Checked = False
                        End If
                    End If

                ElseIf isCheckboxlist(sender, i.ToString) Then
                    checkBoxList = sender.Parent.FindControl("ctrl" & i.ToString)
                    If Not checkBoxList Is Nothing Then
                        Dim intSelected As Integer
                        intSelected = 0
                        For Each listItem In checkBoxList.Items
                            If listItem.Selected Then
                                intSelected = intSelected + 1
                            End If
                        Next
                        '''check if required field
                        If checkBoxList.Attributes("isrequired") = "true" Then
                            If intSelected = 0 Then
                                ShowMessage(checkBoxList.Attributes("requiredErrorMessage"), "Error", True)
                                Exit Sub
                            End If
                        End If

                        ''''check if selection count is exceeding preset selection
                        If Not checkBoxList.Attributes("SelectionMaxThreshold") = "" Then
                            If intSelected > Int32.Parse(checkBoxList.Attributes("SelectionMaxThreshold")) Then
                                ShowMessage(checkBoxList.Attributes("name") & " is exceeding max selection of " & checkBoxList.Attributes("SelectionMaxThreshold") & " selection<br />", "Error", True)
                                Exit Sub
                            End If
                        End If

                        Dim checkBoxListString As String = checkBoxList.Attributes("fieldName") & ","
                        For Each listItem In checkBoxList.Items
                            If listItem.Selected Then
                                checkBoxListString = checkBoxListString & listItem.Attributes("value") & "|"
                            End If
                        Next
                        If checkBoxListString.Substring(checkBoxListString.Length - 1, 1) = "|" Then
                            checkBoxListString = checkBoxListString.Substring(0, checkBoxListString.Length - 1)
                        End If
                        allFieldsString = allFieldsString & checkBoxListString & ","

                        If checkBoxList.Attributes("cleardefault") = "true" Then
                            checkBoxList.ClearSelection()
                        ElseIf checkBoxList.Attributes("defaulttype") = "static" Then
                            checkBoxList.ClearSelection()

                            Dim items As String() = Split(checkBoxList.Attributes("defaultvalue"), ",", -1, CompareMethod.Text)
                            For Each item As String In items
                                If item = "" Then Continue For
                                For Each listItem In checkBoxList.Items
                                    If listItem.Text = item Then listItem.Selected = True
                                Next
                            Next

                        ElseIf checkBoxList.Attributes("defaulttype") = "dynamic" And checkBoxList.Attributes("defaultvalue").Contains("Select") Then
                            checkBoxList.ClearSelection()

                            cn = New SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
                            cn.Open()
                            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("select top 1 * from " & Regex.Replace((checkBoxList.Attributes("defaultvalue")), "from.*" & Chr(34), ""), cn)
                            dr = cmd.ExecuteReader()

                            While dr.Read()  ''''need to replace that  "from  something in  'select a as xx ,counter as b from tablename'"
                                Dim value As String
                                value = dr(Regex.Replace(Replace(checkBoxList.Attributes("defaultvalue"), "select.*?as ", ""), " as.*?from", "")).ToString.Trim()
                                If value <> "" Then
                                    listItem = New ListItem
                                    listItem.Text = Regex.Replace(value, "" & Chr(34), "")
                                    listItem.Attributes.Add("value", Regex.Replace(value, "" & Chr(34), ""))
                                    listItem.Selected = Regex.Replace(value, "" & Chr(34), "")
                                    checkBoxList.Items.Add(listItem)
                                End If
                            End While
                            dr.Close()
                            cn.Close()
                        ElseIf checkBoxList.Attributes("defaulttype") = "dynamic" And checkBoxList.Attributes("defaultvalue").Contains("execute") Then
                            checkBoxList.ClearSelection()

                            cn = New SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
                            cn.Open()
                            Dim sql As String
                            sql = Regex.Replace(checkBoxList.Attributes("defaultvalue"), "execute[ ]*", "")
                            sql = sql.Replace("page_name", Session("page_name"))
                            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
                            dr = cmd.ExecuteReader()

                            While dr.Read()  ''''stored proc always compress output in the 1st column,therefor we only read column 0
                                Dim value As String
                                value = dr(0).ToString.Trim()
                                If value <> "" Then
                                    listItem = New ListItem
                                    listItem.Text = Regex.Replace(value, "" & Chr(34), "")
                                    listItem.Attributes.Add("value", Regex.Replace(value, "" & Chr(34), ""))
                                    listItem.Selected = Regex.Replace(value, "" & Chr(34), "")
                                    checkBoxList.Items.Add(listItem)
                                End If
                            End While
                            dr.Close()
                            cn.Close()
                        End If
                    End If
                ElseIf isFileUpload(sender, i.ToString) Then
                    fileUploadButton = sender.Parent.FindControl("ctrl" & i.ToString)
                    Dim allFileString As String = ""
                    If fileUploadButton.HasFiles Then
                        If (Not System.IO.Directory.Exists(Server.MapPath("files") & "\" & UniqueKey)) Then
                            System.IO.Directory.CreateDirectory(Server.MapPath("files") & "\" & UniqueKey)
                        End If
                        If fileUploadButton.Attributes("zipped") = "true" Then '''we enconuntered a file upload event
                            Dim file As HttpPostedFile
                            Dim myNewZip As ZipFile = ZipFile.Create(Server.MapPath("files") & "\" & UniqueKey & "\" & UniqueKey & ".zip")
                            Dim filesToDeleteAfterZip As New Collection

                            myNewZip.BeginUpdate()

                            Dim filename As String
                            For Each file In fileUploadButton.PostedFiles
                                file.SaveAs(Server.MapPath("files") & "\" & UniqueKey & "\" & Path.GetFileName(file.FileName))
                                myNewZip.Add(Server.MapPath("files") & "\" & UniqueKey & "\" & Path.GetFileName(file.FileName), Path.GetFileName(file.FileName))
                                filesToDeleteAfterZip.Add(Server.MapPath("files") & "\" & UniqueKey & "\" & Path.GetFileName(file.FileName))
                            Next
                            myNewZip.CommitUpdate()
                            myNewZip.Close()
                            myNewZip = Nothing

                            For Each filename In filesToDeleteAfterZip
                                System.IO.File.Delete(filename)
                            Next
                            allFileString = Server.MapPath("files") & "\" & UniqueKey & "\" & UniqueKey & ".zip|"

                        Else
                            Dim file As HttpPostedFile
                            For Each file In fileUploadButton.PostedFiles
                                file.SaveAs(Server.MapPath("files") & "\" & UniqueKey & "\" & Path.GetFileName(file.FileName))
                                allFileString = allFileString & Server.MapPath("files") & "\" & UniqueKey & "\" & Path.GetFileName(file.FileName) & "|"
                            Next
                        End If
                        If allFileString <> "" Then allFileString = allFileString.Substring(0, allFileString.Length - 1) '''removing the last | sign
                        allFieldsString = allFieldsString & fileUploadButton.Attributes("fieldName") & "," & allFileString & ","
                    End If
                ElseIf isTextarea(sender, i.ToString) Then
                    htmlTextArea = sender.Parent.FindControl("ctrl" & i.ToString)
                    If Not htmlTextArea Is Nothing Then
                        If htmlTextArea.Attributes("isrequired") = "true" Then
                            If htmlTextArea.InnerText = "" Then
                                ShowMessage(htmlTextArea.Attributes("requiredErrorMessage"), "Error", True)
                                Exit Sub
                            End If
                        End If
                        allFieldsString = allFieldsString & htmlTextArea.Attributes("fieldName") & "," & htmlTextArea.InnerText & ","
                        If htmlTextArea.Attributes("cleardefault") = "true" Then
                            htmlTextArea.InnerText = ""
                        ElseIf htmlTextArea.Attributes("defaulttype") = "static" Then
                            htmlTextArea.InnerText = (htmlTextArea.Attributes("defaultvalue"))
                        ElseIf htmlTextArea.Attributes("defaulttype") = "dynamic" And htmlTextArea.Attributes("defaultvalue").Contains("Select") Then
                            htmlTextArea.InnerText = ""

                            cn = New SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
                            cn.Open()
                            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("select top 1 * from " & Regex.Replace((htmlTextArea.Attributes("defaultvalue")), "from.*" & Chr(34), ""), cn)
                            dr = cmd.ExecuteReader()

                            While dr.Read()  ''''need to replace that  "from  something in  'select a as xx ,counter as b from tablename'"
                                Dim value As String
                                value = dr(Regex.Replace(Replace(htmlTextArea.Attributes("defaultvalue"), "select.*?as ", ""), " as.*?from", "")).ToString.Trim()
                                If value <> "" Then htmlTextArea.InnerText &= value & ", "
                            End While
                            If htmlTextArea.InnerText.Length > 2 Then
                                htmlTextArea.InnerText = htmlTextArea.InnerText.Substring(0, htmlTextArea.InnerText.Length - 2)
                            End If

                            dr.Close()
                            cn.Close()
                        ElseIf htmlTextArea.Attributes("defaulttype") = "dynamic" And htmlTextArea.Attributes("defaultvalue").Contains("execute") Then
                            htmlTextArea.InnerText = ""

                            cn = New SqlClient.SqlConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
                            cn.Open()

                            Dim sql As String
                            sql = Regex.Replace(htmlTextArea.Attributes("defaultvalue"), "execute[ ]*", "")
                            sql = sql.Replace("page_name", Session("page_name"))
                            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
                            dr = cmd.ExecuteReader()


                            While dr.Read()  ''''stored proc always compress output in the 1st column,therefor we only read column 0
                                Dim value As String
                                value = dr(0).ToString.Trim()
                                If value <> "" Then htmlTextArea.InnerText &= value & ", "
                            End While
                            If htmlTextArea.InnerText.Length > 2 Then
                                htmlTextArea.InnerText = htmlTextArea.InnerText.Substring(0, htmlTextArea.InnerText.Length - 2)
                            End If

                            dr.Close()
                            cn.Close()
                        End If
                    End If
                End If
            Next
            SubmitTicket(cmdSubmit.Attributes("workflowID"), allFieldsString, cmdSubmit.Attributes("request_type_id"), True, UniqueKey)
        Catch ex As Exception
            ShowMessage(ex.Message, "Error", True)
        Finally

            If dr IsNot Nothing Then
                dr.Close()
            End If

            If cn IsNot Nothing Then
                cn.Close()
                cn.Dispose()
            End If

            popupMessageBusy.Hide()
        End Try
    End Sub


End Class
