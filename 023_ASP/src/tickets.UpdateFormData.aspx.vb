Imports System.Configuration
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class Tickets
    Inherits System.Web.UI.Page

    Private Sub UpdateFormData()
        Dim objConn As SqlConnection = Nothing
        Dim objReader As SqlDataReader = Nothing
        Dim strValue As String = ""

        Try
            Dim tableContainer As New HtmlTable
            Dim rowContainer As New HtmlTableRow
            Dim cellContainer As New HtmlTableCell
            Dim lbl As New Label
            Dim lbl2 As New Label
            Dim txt As New TextBox
            Dim listBox As New ListBox
            Dim dropBox As New DropDownList
            Dim chck As New CheckBox
            Dim lstCheck As New CheckBoxList
            Dim btnSub As New Button
            Dim ltrContainer As New Literal
            Dim imgButtonContainer As New ImageButton
            Dim fileUpload As New FileUpload
            Dim pnlContainer As New Panel
            Dim pnl2Container As New Panel
            Dim txtArea As New HtmlTextArea
            Dim validatorCalendarExtender As New AjaxControlToolkit.CalendarExtender
            Dim validatorField As New RequiredFieldValidator
            Dim validatorCallout As New AjaxControlToolkit.ValidatorCalloutExtender
            Dim select_values As String = ""
            Dim cnt As Integer = 1

            phControls.Controls.Clear()
            panelForm.Controls.Clear()
            tableContainer = New HtmlTable
            tableContainer.Attributes.Add("width", "")
            tableContainer.Attributes.Add("cellspacing", "")
            tableContainer.Attributes.Add("cellpadding", "1")

            rowContainer = New HtmlTableRow

            cellContainer = New HtmlTableCell
            cellContainer.Attributes.Add("align", "center")

            lbl = New Label
            lbl.Text = Session("UserName")

            cellContainer.Controls.Add(lbl)
            rowContainer.Controls.Add(cellContainer)

            tableContainer.Controls.Add(rowContainer)
            panelForm.Controls.Add(tableContainer)


            tableContainer = New HtmlTable
            tableContainer.Attributes.Add("width", "865px")
            tableContainer.Attributes.Add("cellspacing", "true")
            tableContainer.Attributes.Add("cellpadding", "1")

            rowContainer = New HtmlTableRow

            cellContainer = New HtmlTableCell

            lbl = New Label

            For Each schemaRowItem In Split(UnZip(Session("schema")), "|", -1, CompareMethod.Text)

                If schemaRowItem = "" Then
                    Continue For
                End If

                Dim validatorRequiredEnabled As Boolean = False
                Dim validatorMessage As String = ""

                Dim controlType = Split(schemaRowItem, "#", -1, CompareMethod.Text)(0)

                'Set validator params
                If Split(schemaRowItem, "#", -1, CompareMethod.Text)(0).Contains(";RequiredValidator=") Then
                    controlType = Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(0), ";RequiredValidator=", -1, CompareMethod.Text)(0)
                    validatorRequiredEnabled = Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(0), ";RequiredValidator=", -1, CompareMethod.Text)(1)
                    validatorMessage = Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(0), ";RequiredValidator=", -1, CompareMethod.Text)(2)
                End If


                rowContainer = New HtmlTableRow
                lbl2 = Nothing

                cellContainer = New HtmlTableCell
                cellContainer.Attributes.Add("align", "center")

                If Not ConfigurationManager.AppSettings("FirstColumnWidth").ToUpper = "AUTO" Then
                    cellContainer.Width = ConfigurationManager.AppSettings("FirstColumnWidth")
                End If

                Select Case controlType
                    Case "Text", "DropDownList", "ListBox", "CheckBoxList", "FileUpload", "MultiLineText"
                        lbl = New Label

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") Then
                            lbl.Text = Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(0)
                        Else
                            lbl.Text = Split(schemaRowItem, "#", -1, CompareMethod.Text)(1)
                        End If

                        cellContainer.Controls.Add(lbl)
                End Select

                rowContainer.Controls.Add(cellContainer)

                cellContainer = New HtmlTableCell

                If ConfigurationManager.AppSettings("FirstColumnWidth").ToUpper = "AUTO" Then
                    cellContainer.Attributes.Add("style", "padding:0px 10px 0px 5px")
                Else
                    cellContainer.Attributes.Add("style", "padding:0px 10px 0px 5px;width:" & ConfigurationManager.AppSettings("FirstColumnWidth") & "px")
                End If


                Dim keyName As String = Split(schemaRowItem, "#", -1, CompareMethod.Text)(2)
                Dim txtCarry = ""

                If keyName.Contains(";RequiredValidator=") Then
                    txtCarry = Regex.Replace(keyName, ";RequiredValidator=\w+;?", "")
                    keyName = Regex.Replace(keyName, ";RequiredValidator=\w+;?", "")
                End If


                Select Case controlType
                    Case "Text"
                        txt = New TextBox
                        txt.ID = "txt" & cnt.ToString()
                        txt.Attributes.Add("QueryStringName", keyName)
                        txt.Attributes.Add("ControlType", controlType.ToLower)


                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") Then
                            txt.Attributes.Add("ToolTip", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1))
                        Else
                            txt.Attributes.Add("ToolTip", "")
                        End If


                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(5).Contains(";assign;") Then

                            If Regex.IsMatch(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1), "^SELECT") Then
                                objConn = New SqlConnection(ConfigurationManager.ConnectionStrings("ticketing").ConnectionString)
                                objConn.Open()

                                Dim objComm As New SqlCommand("DECLARE @uid varchar(50); DECLARE @sid bigint; " & Regex.Replace(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1), "Top \d+ ", ""), objConn)
                                objReader = objComm.ExecuteReader()

                                While objReader.Read()
                                    strValue = objReader(Regex.Replace(Replace(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1), "DISTINCT", "", 1, -1, CompareMethod.Binary), "[\t\r\n\s]+", "")).ToString().Trim()

                                    If Not (strValue = "") Then
                                        txt.Text = strValue
                                    End If
                                End While

                                objReader.Close()
                                objConn.Close()

                            ElseIf Regex.IsMatch(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1), "^JavaScript&") Then
                                objConn = New SqlConnection(ConfigurationManager.ConnectionStrings("ticketing").ConnectionString)
                                objConn.Open()

                                Dim queryString As String = Regex.Replace(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1), "^JavaScript&", "")

                                queryString = queryString.Replace("<userId>", Session("UserId"))

                                Dim objComm As New SqlCommand(queryString, objConn)
                                objReader = objComm.ExecuteReader()

                                While objReader.Read()
                                    strValue = objReader(0).ToString().Trim()

                                    If Not (strValue = "") Then
                                        txt.Text = strValue
                                    End If
                                End While

                                objReader.Close()
                                objConn.Close()
                            Else
                                txt.Text = Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1)
                            End If
                        End If


                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") AndAlso Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1) = "false" Then
                            txt.Attributes.Add("ValueData", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1))
                        Else
                            txt.Attributes.Add("ValueData", txt.Text)
                        End If


                        cnt += 1


                        If validatorRequiredEnabled Then
                            validatorField = New RequiredFieldValidator
                            validatorField.ID = "validatorField" & cnt.ToString()
                            validatorField.ControlToValidate = txt.ID
                            validatorField.ErrorMessage = validatorMessage

                            validatorField.Display = ValidatorDisplay.None
                            validatorField.ValidationGroup = "search"

                            cnt += 1

                            validatorCallout = New AjaxControlToolkit.ValidatorCalloutExtender
                            validatorCallout.ID = "validatorCallout" & cnt.ToString()
                            validatorCallout.TargetControlID = validatorField.ID

                            cnt += 1
                        End If

                        Dim dataFormat As String = ""

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(4).Length = 1 Then
                            dataFormat = Split(schemaRowItem, "#", -1, CompareMethod.Text)(4)
                        Else
                            dataFormat = Split(schemaRowItem, "#", -1, CompareMethod.Text)(4).Substring(0, 1)
                            If CBool(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4).Substring(1, 1)) Then
                                txt.TextMode = TextBoxMode.Password
                            End If
                        End If

                        If Not (Request.QueryString(keyName) Is Nothing) Then
                            txt.Text = Request.QueryString(keyName).ToString()
                        End If

                        If CBool(dataFormat) Then
                            txt.Attributes.Add("style", "width:150px;height:21px; padding-top:0px;padding-bottom:0px;padding-left:0px;padding-right:0px;" & txtCarry)
                            cellContainer.Controls.Add(txt)

                            ltrContainer = New Literal
                            ltrContainer.Text = "&nbsp;"
                            cellContainer.Controls.Add(ltrContainer)

                            imgButtonContainer = New ImageButton
                            imgButtonContainer.ID = "imgButtonCalendar" & cnt.ToString()
                            imgButtonContainer.CausesValidation = False
                            imgButtonContainer.ImageUrl = "dataPicker.jpg"
                            imgButtonContainer.ToolTip = "change date"

                            validatorCalendarExtender = New AjaxControlToolkit.CalendarExtender
                            validatorCalendarExtender.ID = "calendarExtender" & (cnt + 1).ToString()


                            validatorCalendarExtender.FirstDayOfWeek = FirstDayOfWeek.Monday

                            If Split(schemaRowItem, "#", -1, CompareMethod.Text)(5).Contains(";assign;") Then
                                validatorCalendarExtender.Format = Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(0)
                            Else
                                validatorCalendarExtender.Format = Split(schemaRowItem, "#", -1, CompareMethod.Text)(5)
                            End If

                            validatorCalendarExtender.PopupPosition = AjaxControlToolkit.CalendarPosition.TopRight
                            validatorCalendarExtender.PopupButtonID = imgButtonContainer.ID
                            validatorCalendarExtender.TargetControlID = txt.ID

                            cellContainer.Controls.Add(imgButtonContainer)

                            phControls.Controls.Add(validatorCalendarExtender)

                            cnt = cnt + 2
                        Else
                            txt.Attributes.Add("style", "width:150px;height:21px; padding-top:0px;padding-bottom:0px;padding-left:0px;padding-right:0px;" & txtCarry)

                            cellContainer.Attributes.Add("cellpadding", txtCarry)

                            cellContainer.Controls.Add(txt)
                        End If

                        If validatorRequiredEnabled Then
                            phControls.Controls.Add(validatorField)
                            phControls.Controls.Add(validatorCallout)
                        End If

                    Case "ListBox"
                        listBox = New ListBox
                        listBox.ID = "txt" & cnt.ToString()

                        listBox.Height = 150

                        listBox.Attributes.Add("style", "width:150px;height:21px; padding-top:0px;padding-bottom:0px;padding-left:0px;padding-right:0px;" & txtCarry)

                        cellContainer.Attributes.Add("cellpadding", txtCarry)

                        listBox.Attributes.Add("QueryStringName", keyName)
                        listBox.Attributes.Add("ControlType", controlType.ToLower)

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") Then
                            listBox.Attributes.Add("ToolTip", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1))
                        Else
                            listBox.Attributes.Add("ToolTip", "")
                        End If

                        cnt += 1

                        If validatorRequiredEnabled Then
                            listBox.Attributes.Add("multiSelectWithEmptyOption", "true")
                            listBox.Attributes.Add("emptyValidatorMessage", validatorMessage)
                        End If

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(5).Contains(";assign;") Then
                            lbl2 = New Label
                            lbl2.ForeColor = Color.LightGray

                            If Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1) = "true" Then
                                If Not Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(0) = "" Then
                                    lbl2.Text = "&nbsp;" & Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(0) & "&nbsp"
                                End If
                            End If

                            If lbl2.Text = "" Then
                                If validatorRequiredEnabled Then
                                    lbl2.Text = "&nbsp;"
                                End If
                            End If

                            listBox.Attributes.Add("permittedEmptyData", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(0))
                            listBox.Attributes.Add("lstValueData", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(0))

                            If Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1) = "true" Then
                                listBox.SelectionMode = ListSelectionMode.Multiple
                            Else
                                listBox.SelectionMode = ListSelectionMode.Single
                            End If
                        Else
                            listBox.Attributes.Add("permittedEmptyData", "")

                            If Split(schemaRowItem, "#", -1, CompareMethod.Text)(5) = "true" Then
                                listBox.SelectionMode = ListSelectionMode.Multiple
                            Else
                                listBox.SelectionMode = ListSelectionMode.Single
                            End If
                        End If

                        select_values = ""

                        If Regex.IsMatch(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "^SELECT") Then
                            objConn = New SqlConnection(ConfigurationManager.ConnectionStrings("ticketing").ConnectionString)
                            objConn.Open()

                            Dim objComm As New SqlCommand("DECLARE @uid varchar(50); DECLARE @sid bigint; " & Regex.Replace(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "Top \d+ ", ""), objConn)
                            objReader = objComm.ExecuteReader()

                            While objReader.Read()
                                strValue = objReader(Regex.Replace(Replace(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "DISTINCT", "", 1, -1, CompareMethod.Binary), "[\t\r\n\s]+", "")).ToString().Trim()

                                If Not (strValue = "") Then
                                    Dim cardDataItem As New ListItem

                                    cardDataItem.Text = Regex.Replace(strValue, "\|.+", "")
                                    cardDataItem.Attributes.Add("valueData", Regex.Replace(strValue, "\|.+", ""))

                                    Boolean.TryParse(Regex.Replace(strValue, "\|.+", ""), cardDataItem.Selected)
                                    If cardDataItem.Selected Then
                                        select_values += cardDataItem.Text & "|"
                                    End If
                                    listBox.Items.Add(cardDataItem)
                                End If
                            End While

                            objReader.Close()
                            objConn.Close()
                        ElseIf Regex.IsMatch(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "^JavaScript&") Then
                            objConn = New SqlConnection(ConfigurationManager.ConnectionStrings("ticketing").ConnectionString)
                            objConn.Open()

                            Dim queryString As String = Regex.Replace(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "^JavaScript&", "")

                            queryString = queryString.Replace("<userId>", Session("UserId"))

                            Dim objComm As New SqlCommand(queryString, objConn)
                            objReader = objComm.ExecuteReader()

                            While objReader.Read()
                                strValue = objReader(0).ToString().Trim()

                                If Not (strValue = "") Then
                                    Dim cardDataItem As New ListItem

                                    cardDataItem.Text = Regex.Replace(strValue, "\|.+", "")
                                    cardDataItem.Attributes.Add("valueData", Regex.Replace(strValue, "\|.+", ""))

                                    Boolean.TryParse(Regex.Replace(strValue, "\|.+", ""), cardDataItem.Selected)
                                    If cardDataItem.Selected Then
                                        select_values += cardDataItem.Text & "|"
                                    End If
                                    listBox.Items.Add(cardDataItem)
                                End If
                            End While

                            objReader.Close()
                            objConn.Close()
                        Else
                            For Each selectItem In Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "DISTINCT", -1, CompareMethod.Text)
                                If Not (selectItem = "") Then
                                    Dim cardDataItem As New ListItem

                                    cardDataItem.Text = Regex.Replace(selectItem, "\|.+", "")
                                    cardDataItem.Attributes.Add("valueData", Regex.Replace(selectItem, "\|.+", ""))

                                    Boolean.TryParse(Regex.Replace(selectItem, "\|.+", ""), cardDataItem.Selected)
                                    If cardDataItem.Selected Then
                                        select_values += cardDataItem.Text & "|"
                                    End If
                                    listBox.Items.Add(cardDataItem)
                                End If
                            Next
                        End If


                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") AndAlso Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1) = "false" Then
                            listBox.Attributes.Add("ValueData", Split(schemaRowItem, "#", -1, CompareMethod.Text)(4))
                        Else
                            listBox.Attributes.Add("ValueData", select_values)
                        End If


                        If Not (Request.QueryString(keyName) Is Nothing) Then
                            listBox.ClearSelection()

                            For Each listBoxItem As ListItem In listBox.Items
                                If listBoxItem.Text = Request.QueryString(keyName) Then
                                    listBoxItem.Selected = True
                                End If
                            Next
                        End If

                        cellContainer.Controls.Add(listBox)

                        If Not lbl2 Is Nothing Then
                            cellContainer.Controls.Add(lbl2)
                        End If

                    Case "DropDownList"
                        dropBox = New DropDownList
                        dropBox.ID = "txt" & cnt.ToString()

                        dropBox.Attributes.Add("style", "width:150px;height:21px; padding-top:0px;padding-bottom:0px;padding-left:0px;padding-right:0px;" & txtCarry)
                        dropBox.Attributes.Add("QueryStringName", keyName)
                        dropBox.Attributes.Add("ControlType", controlType.ToLower)
                        cellContainer.Attributes.Add("cellpadding", txtCarry)

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") Then
                            dropBox.Attributes.Add("ToolTip", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1))
                        Else
                            dropBox.Attributes.Add("ToolTip", "")
                        End If

                        cnt += 1

                        select_values = ""

                        If Regex.IsMatch(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "^SELECT") Then
                            objConn = New SqlConnection(ConfigurationManager.ConnectionStrings("ticketing").ConnectionString)
                            objConn.Open()

                            Dim objComm As New SqlCommand("DECLARE @uid varchar(50); DECLARE @sid bigint; " & Regex.Replace(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "Top \d+ ", ""), objConn)
                            objReader = objComm.ExecuteReader()

                            While objReader.Read()
                                strValue = objReader(Regex.Replace(Replace(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "DISTINCT", "", 1, -1, CompareMethod.Binary), "[\t\r\n\s]+", "")).ToString().Trim()

                                If Not (strValue = "") Then
                                    Dim cardDataItem As New ListItem

                                    cardDataItem.Text = Regex.Replace(strValue, "\|.+", "")
                                    cardDataItem.Attributes.Add("valueData", Regex.Replace(strValue, "\|.+", ""))

                                    Boolean.TryParse(Regex.Replace(strValue, "\|.+", ""), cardDataItem.Selected)
                                    If cardDataItem.Selected Then
                                        select_values += cardDataItem.Text & "|"
                                    End If
                                    dropBox.Items.Add(cardDataItem)
                                End If
                            End While

                            objReader.Close()
                            objConn.Close()
                        ElseIf Regex.IsMatch(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "^JavaScript&") Then
                            objConn = New SqlConnection(ConfigurationManager.ConnectionStrings("ticketing").ConnectionString)
                            objConn.Open()

                            Dim queryString As String = Regex.Replace(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "^JavaScript&", "")

                            queryString = queryString.Replace("<userId>", Session("UserId"))

                            Dim objComm As New SqlCommand(queryString, objConn)
                            objReader = objComm.ExecuteReader()

                            While objReader.Read()
                                strValue = objReader(0).ToString().Trim()

                                If Not (strValue = "") Then
                                    Dim cardDataItem As New ListItem

                                    cardDataItem.Text = Regex.Replace(strValue, "\|.+", "")
                                    cardDataItem.Attributes.Add("valueData", Regex.Replace(strValue, "\|.+", ""))

                                    Boolean.TryParse(Regex.Replace(strValue, "\|.+", ""), cardDataItem.Selected)
                                    If cardDataItem.Selected Then
                                        select_values += cardDataItem.Text & "|"
                                    End If
                                    dropBox.Items.Add(cardDataItem)
                                End If
                            End While

                            objReader.Close()
                            objConn.Close()
                        Else
                            For Each selectItem In Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "DISTINCT", -1, CompareMethod.Text)
                                If Not (selectItem = "") Then
                                    Dim cardDataItem As New ListItem

                                    cardDataItem.Text = Regex.Replace(selectItem, "\|.+", "")
                                    cardDataItem.Attributes.Add("valueData", Regex.Replace(selectItem, "\|.+", ""))

                                    Boolean.TryParse(Regex.Replace(selectItem, "\|.+", ""), cardDataItem.Selected)
                                    If cardDataItem.Selected Then
                                        select_values += cardDataItem.Text & "|"
                                    End If
                                    dropBox.Items.Add(cardDataItem)
                                End If
                            Next
                        End If

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") AndAlso Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1) = "false" Then
                            dropBox.Attributes.Add("ValueData", Split(schemaRowItem, "#", -1, CompareMethod.Text)(4))
                        Else
                            dropBox.Attributes.Add("ValueData", select_values)
                        End If

                        If Not (Request.QueryString(keyName) Is Nothing) Then
                            dropBox.ClearSelection()
                            dropBox.Text = Request.QueryString(keyName)
                        End If

                        cellContainer.Controls.Add(dropBox)

                    Case "CheckBox"
                        chck = New CheckBox
                        chck.ID = "txt" & cnt.ToString()

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") Then
                            chck.Text = Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(0)
                        Else
                            chck.Text = Split(schemaRowItem, "#", -1, CompareMethod.Text)(1)
                        End If

                        chck.Attributes.Add("style", "width:150px;height:21px; padding-top:0px;padding-bottom:0px;padding-left:0px;padding-right:0px;" & txtCarry)
                        cellContainer.Attributes.Add("cellpadding", txtCarry)
                        chck.Attributes.Add("QueryStringName", keyName)
                        chck.Attributes.Add("ControlType", controlType.ToLower)

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") Then
                            chck.Attributes.Add("ToolTip", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1))
                        Else
                            chck.Attributes.Add("ToolTip", "")
                        End If

                        cnt += 1

                        cellContainer.Controls.Add(chck)

                    Case "CheckBoxList"
                        Dim finalChkSelection As Boolean = False
                        lstCheck = New CheckBoxList
                        lstCheck.ID = "txt" & cnt.ToString()
                        lstCheck.EnableViewState = True
                        lstCheck.AutoPostBack = False

                        lstCheck.Attributes.Add("style", "width:150px;height:21px; padding-top:0px;padding-bottom:0px;padding-left:0px;padding-right:0px;" & txtCarry)
                        cellContainer.Attributes.Add("cellpadding", txtCarry)
                        lstCheck.Attributes.Add("QueryStringName", keyName)
                        lstCheck.Attributes.Add("ControlType", controlType.ToLower)

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") Then
                            lstCheck.Attributes.Add("ToolTip", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1))
                        Else
                            lstCheck.Attributes.Add("ToolTip", "")
                        End If

                        If validatorRequiredEnabled Then
                            lstCheck.Attributes.Add("multiSelectWithEmptyOption", "true")
                            lstCheck.Attributes.Add("emptyValidatorMessage", validatorMessage)
                        End If

                        lbl2 = New Label

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(5).Contains(";assign;") Then
                            lbl2.ForeColor = Color.Gray

                            If Not Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1) = "" Then
                                lbl2.Text = "&nbsp;" & Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1) & "&nbsp"
                            ElseIf validatorRequiredEnabled Then
                                lbl2.Text = "&nbsp;"
                            Else
                                lbl2.Text = ""
                            End If

                            lstCheck.Attributes.Add("permittedEmptyData", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1))
                            lstCheck.Attributes.Add("lstValueData", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(0))

                            lstCheck.RepeatColumns = Integer.Parse(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(0))

                            Try
                                finalChkSelection = Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(2)
                            Catch ex As Exception
                            End Try
                        Else
                            lstCheck.Attributes.Add("permittedEmptyData", "")
                            lstCheck.RepeatColumns = Integer.Parse(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5))
                        End If

                        select_values = ""

                        If Regex.IsMatch(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "^SELECT") Then
                            objConn = New SqlConnection(ConfigurationManager.ConnectionStrings("ticketing").ConnectionString)
                            objConn.Open()

                            Dim objComm As New SqlCommand("DECLARE @uid varchar(50); DECLARE @sid bigint; " & Regex.Replace(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "Top \d+ ", ""), objConn)
                            objReader = objComm.ExecuteReader()

                            While objReader.Read()
                                strValue = objReader(Regex.Replace(Replace(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "DISTINCT", "", 1, -1, CompareMethod.Binary), "[\t\r\n\s]+", "")).ToString().Trim()

                                If Not (strValue = "") Then
                                    Dim cardDataItem As New ListItem

                                    cardDataItem.Text = Regex.Replace(strValue, "\|.+", "")
                                    cardDataItem.Attributes.Add("valueData", Regex.Replace(strValue, "\|.+", ""))

                                    Boolean.TryParse(Regex.Replace(strValue, "\|.+", ""), cardDataItem.Selected)
                                    If cardDataItem.Selected Then
                                        select_values += cardDataItem.Text & "|"
                                    End If
                                    lstCheck.Items.Add(cardDataItem)
                                End If
                            End While

                            objReader.Close()
                            objConn.Close()
                        ElseIf Regex.IsMatch(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "^JavaScript&") Then
                            objConn = New SqlConnection(ConfigurationManager.ConnectionStrings("ticketing").ConnectionString)
                            objConn.Open()

                            Dim queryString As String = Regex.Replace(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "^JavaScript&", "")

                            queryString = queryString.Replace("<userId>", Session("UserId"))

                            Dim objComm As New SqlCommand(queryString, objConn)
                            objReader = objComm.ExecuteReader()

                            While objReader.Read()
                                strValue = objReader(0).ToString().Trim()

                                If Not (strValue = "") Then
                                    Dim cardDataItem As New ListItem

                                    cardDataItem.Text = Regex.Replace(strValue, "\|.+", "")
                                    cardDataItem.Attributes.Add("valueData", Regex.Replace(strValue, "\|.+", ""))

                                    Boolean.TryParse(Regex.Replace(strValue, "\|.+", ""), cardDataItem.Selected)
                                    If cardDataItem.Selected Then
                                        select_values += cardDataItem.Text & "|"
                                    End If
                                    lstCheck.Items.Add(cardDataItem)
                                End If
                            End While

                            objReader.Close()
                            objConn.Close()
                        Else
                            For Each selectItem In Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4), "DISTINCT", -1, CompareMethod.Text)
                                If Not (selectItem = "") Then
                                    Dim cardDataItem As New ListItem

                                    cardDataItem.Text = Regex.Replace(selectItem, "\|.+", "")
                                    cardDataItem.Attributes.Add("valueData", Regex.Replace(selectItem, "\|.+", ""))

                                    Boolean.TryParse(Regex.Replace(selectItem, "\|.+", ""), cardDataItem.Selected)
                                    If cardDataItem.Selected Then
                                        select_values += cardDataItem.Text & "|"
                                    End If
                                    lstCheck.Items.Add(cardDataItem)
                                End If
                            Next

                        End If

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") AndAlso Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1) = "false" Then
                            lstCheck.Attributes.Add("ValueData", Split(schemaRowItem, "#", -1, CompareMethod.Text)(4))
                        Else
                            lstCheck.Attributes.Add("ValueData", select_values)
                        End If

                        cellContainer.Controls.Add(lstCheck)

                        If Not (lbl2.Text = "") Then
                            ltrContainer = New Literal
                            ltrContainer.Text = "&nbsp;"

                            cellContainer.Controls.Add(lbl2)

                            cellContainer.Controls.Add(ltrContainer)
                        End If

                        If finalChkSelection = False Then
                            ltrContainer = New Literal
                            ltrContainer.Text = "&nbsp;"
                            cellContainer.Controls.Add(ltrContainer)

                            btnSub = New Button

                            If Not ConfigurationManager.AppSettings("CheckAllTxt") = "" Then
                                btnSub.Text = ConfigurationManager.AppSettings("CheckAllTxt")
                            Else
                                btnSub.Text = "Check All"
                            End If


                            btnSub.Width = CInt("60")
                            btnSub.OnClientClick = "return fmSelectCheckBox('" & lstCheck.ID & "', true);"


                            cellContainer.Controls.Add(btnSub)

                            btnSub = New Button

                            If Not ConfigurationManager.AppSettings("UnCheckAllTxt") = "" Then
                                btnSub.Text = ConfigurationManager.AppSettings("UnCheckAllTxt")
                            Else
                                btnSub.Text = "Uncheck All"
                            End If

                            btnSub.Width = CInt("60")
                            btnSub.OnClientClick = "return fmSelectCheckBox('" & lstCheck.ID & "', false);"
                            cellContainer.Controls.Add(btnSub)
                        End If

                        cnt += 1

                    Case "FileUpload"
                        fileUpload = New FileUpload
                        fileUpload.ID = "txt" & cnt.ToString()
                        fileUpload.EnableViewState = True

                        fileUpload.Attributes.Add("style", "width:150px;height:21px; padding-top:0px;padding-bottom:0px;padding-left:0px;padding-right:0px;" & txtCarry)
                        cellContainer.Attributes.Add("cellpadding", txtCarry)
                        fileUpload.Attributes.Add("QueryStringName", keyName)
                        fileUpload.Attributes.Add("ControlType", controlType.ToLower)

                        If Not Split(schemaRowItem, "#", -1, CompareMethod.Text)(4) = "" Then
                            fileUpload.AllowMultiple = Split(schemaRowItem, "#", -1, CompareMethod.Text)(4).Substring(0, 1)
                            fileUpload.Attributes.Add("multipleFileBrowser", Split(schemaRowItem, "#", -1, CompareMethod.Text)(4).Substring(1, 1))
                        Else
                            fileUpload.Attributes.Add("multipleFileBrowser", "")
                        End If

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") Then
                            fileUpload.Attributes.Add("ToolTip", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1))
                        Else
                            fileUpload.Attributes.Add("ToolTip", "")
                        End If

                        cnt += 1


                        If validatorRequiredEnabled Then
                            validatorField = New RequiredFieldValidator
                            validatorField.ID = "validatorField" & cnt.ToString()
                            validatorField.ControlToValidate = fileUpload.ID
                            validatorField.ErrorMessage = validatorMessage

                            validatorField.Display = ValidatorDisplay.None
                            validatorField.ValidationGroup = "search"

                            cnt += 1

                            validatorCallout = New AjaxControlToolkit.ValidatorCalloutExtender
                            validatorCallout.ID = "validatorCallout" & cnt.ToString()
                            validatorCallout.TargetControlID = validatorField.ID

                            cnt += 1
                        End If


                        cellContainer.Controls.Add(fileUpload)

                        If validatorRequiredEnabled Then
                            phControls.Controls.Add(validatorField)
                            phControls.Controls.Add(validatorCallout)
                        End If


                        pnlContainer = New Panel()
                        pnlContainer.ID = "pnlSelectedFiles" & cnt.ToString()
                        pnlContainer.CssClass = "pnlSelectedFiles"
                        pnlContainer.EnableViewState = True
                        cellContainer.Controls.Add(pnlContainer)
                        cnt += 1

                        pnl2Container = New Panel()
                        pnl2Container.ID = "pnlUpdateSelectedFiles" & cnt.ToString()
                        pnl2Container.CssClass = "pnlUpdateSelectedFiles"
                        pnl2Container.EnableViewState = True
                        cellContainer.Controls.Add(pnl2Container)
                        cnt += 1

                    Case "MultiLineText"
                        txtArea = New HtmlTextArea()
                        txtArea.ID = "txt" & cnt.ToString()
                        txtArea.Attributes.Add("QueryStringName", keyName)
                        txtArea.Attributes.Add("ControlType", controlType.ToLower)

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") Then
                            txtArea.Attributes.Add("ToolTip", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1))
                        Else
                            txtArea.Attributes.Add("ToolTip", "")
                        End If

                        cnt += 1

                        If validatorRequiredEnabled Then
                            txtArea.Attributes.Add("multiSelectWithEmptyOption", "true")
                            txtArea.Attributes.Add("emptyValidatorMessage", validatorMessage)
                        End If

                        txtArea.Cols = Integer.Parse(Split(schemaRowItem, "#", -1, CompareMethod.Text)(4))
                        txtArea.InnerText = ""

                        select_values = ""

                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(5).Contains(";assign;") Then

                            txtArea.Rows = Integer.Parse(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(0))

                            If Regex.IsMatch(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1), "^SELECT") Then
                                objConn = New SqlConnection(ConfigurationManager.ConnectionStrings("ticketing").ConnectionString)
                                objConn.Open()

                                Dim objComm As New SqlCommand("DECLARE @uid varchar(50); DECLARE @sid bigint; " & Regex.Replace(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1), "Top \d+ ", ""), objConn)
                                objReader = objComm.ExecuteReader()

                                While objReader.Read()
                                    strValue = objReader(Regex.Replace(Replace(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1), "DISTINCT", "", 1, -1, CompareMethod.Binary), "[\t\r\n\s]+", "")).ToString().Trim()

                                    If Not (strValue = "") Then
                                        txtArea.InnerText += strValue & vbCrLf
                                    End If
                                End While

                                If txtArea.InnerText.Length > 2 Then
                                    txtArea.InnerText = txtArea.InnerText.Substring(0, txtArea.InnerText.Length - 2)
                                End If

                                objReader.Close()
                                objConn.Close()

                            ElseIf Regex.IsMatch(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1), "^JavaScript&") Then
                                objConn = New SqlConnection(ConfigurationManager.ConnectionStrings("ticketing").ConnectionString)
                                objConn.Open()

                                Dim queryString As String = Regex.Replace(Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1), "^JavaScript&", "")

                                queryString = queryString.Replace("<userId>", Session("UserId"))

                                Dim objComm As New SqlCommand(queryString, objConn)
                                objReader = objComm.ExecuteReader()

                                While objReader.Read()
                                    strValue = objReader(0).ToString().Trim()

                                    If Not (strValue = "") Then
                                        txtArea.InnerText += strValue & vbCrLf
                                    End If
                                End While

                                If txtArea.InnerText.Length > 2 Then
                                    txtArea.InnerText = txtArea.InnerText.Substring(0, txtArea.InnerText.Length - 2)
                                End If

                                objReader.Close()
                                objConn.Close()
                            End If

                        Else
                            txtArea.Rows = Integer.Parse(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5))
                        End If


                        If Split(schemaRowItem, "#", -1, CompareMethod.Text)(1).Contains(";RequiredValidator=") AndAlso Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(1), ";RequiredValidator=", -1, CompareMethod.Text)(1) = "false" Then
                            txtArea.Attributes.Add("ValueData", Split(Split(schemaRowItem, "#", -1, CompareMethod.Text)(5), ";assign;", -1, CompareMethod.Text)(1))
                        Else
                            txtArea.Attributes.Add("ValueData", txtArea.InnerText)
                        End If

                        cellContainer.Controls.Add(txtArea)


                End Select

                rowContainer.Controls.Add(cellContainer)


                'Design property of each control's label
                cellContainer = New HtmlTableCell
                cellContainer.Attributes.Add("style", "vertical-align:middle;background-color:transparent")

                lbl = New Label
                lbl.Text = Split(schemaRowItem, "#", -1, CompareMethod.Text)(3)

                lbl.Attributes.Add("style", "vertical-align:5px;")

                cellContainer.Controls.Add(lbl)

                rowContainer.Controls.Add(cellContainer)
                tableContainer.Controls.Add(rowContainer)
            Next

            panelForm.Controls.Add(tableContainer)

            If Session("ReadOnly") = "true" Then
                panelForm.Enabled = False
                cmdSubmit.Enabled = False
                cmdClear.Enabled = False
            Else
                cmdSubmit.Enabled = True
                cmdClear.Enabled = True
            End If

            cmdSubmit.Attributes.Add("htmlControlsNum", (cnt - 1).ToString())
        Catch ex As Exception
            ShowMessage(ex.Message, "User Data Update", True)
        Finally
            If Not objReader Is Nothing Then
                objReader.Close()
            End If

            If Not (objConn Is Nothing) Then
                objConn.Close()
                objConn.Dispose()
            End If
        End Try
    End Sub

End Class
