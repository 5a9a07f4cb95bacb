' Maps short payment type codes to configured invoice-number values and back, and drives the BGC
' part of the payment analysis page as its drop-down selections change. Both mapping functions
' read the same BGC_NORDEA_*_Fakturanummer app settings, so GetTypeSynonymReversed turns a value
' from GetTypeSynonym back into its code. Choosing a company routes on the bank stored in
' Session("s_CompanyBank"). Nordea goes straight to loading files, while BGC either loads FNS data
' or shows the payment date selector. Picking a payment date reloads the file list, and picking a
' file loads its HTML report, so the selections are meant to be made in that order.
' ClearViewstates resets the search boxes and the grid entries the page keeps in ViewState.
Imports System.Configuration

Partial Public Class PaymentAnalyze
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns the configured setting for a known type code, or the code itself when the code is
    ''' not listed or its setting is blank. A missing key also falls through, because VB compares a
    ''' Nothing string as equal to "". Example: with BGC_NORDEA_MAX_Fakturanummer set to 123, "MAX"
    ''' gives "123"; with that key absent or empty, "MAX" gives "MAX".
    ''' </summary>
    Private Function GetTypeSynonym(ByVal strType As String) As String
        Select Case strType
            Case "TOTALIN"
                If ConfigurationManager.AppSettings("BGC_NORDEA_TOTALIN_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_TOTALIN_Fakturanummer")
                End If
            Case "MAX"
                If ConfigurationManager.AppSettings("BGC_NORDEA_MAX_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_MAX_Fakturanummer")
                End If
            Case "SUS"
                If ConfigurationManager.AppSettings("BGC_NORDEA_SUS_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_SUS_Fakturanummer")
                End If
            Case "HUG22"
                If ConfigurationManager.AppSettings("BGC_NORDEA_HUG22_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_HUG22_Fakturanummer")
                End If
            Case "LOKAL"
                If ConfigurationManager.AppSettings("BGC_NORDEA_LOKAL_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_LOKAL_Fakturanummer")
                End If
            Case "TROGST"
                If ConfigurationManager.AppSettings("BGC_NORDEA_TROGST_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_TROGST_Fakturanummer")
                End If
            Case "VISTAB"
                If ConfigurationManager.AppSettings("BGC_NORDEA_VISTAB_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_VISTAB_Fakturanummer")
                End If
            Case "LABSTOL"
                If ConfigurationManager.AppSettings("BGC_NORDEA_LABSTOL_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_LABSTOL_Fakturanummer")
                End If
            Case "BOD"
                If ConfigurationManager.AppSettings("BGC_NORDEA_BOD_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_BOD_Fakturanummer")
                End If
            Case "ADE"
                If ConfigurationManager.AppSettings("BGC_NORDEA_ADE_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_ADE_Fakturanummer")
                End If
            Case "NACKA"
                If ConfigurationManager.AppSettings("BGC_NORDEA_NACKA_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_NACKA_Fakturanummer")
                End If
            Case "LIDING"
                If ConfigurationManager.AppSettings("BGC_NORDEA_LIDING_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_LIDING_Fakturanummer")
                End If
            Case "SKOP"
                If ConfigurationManager.AppSettings("BGC_NORDEA_SKOP_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_SKOP_Fakturanummer")
                End If
            Case "SPAR"
                If ConfigurationManager.AppSettings("BGC_NORDEA_SPAR_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_SPAR_Fakturanummer")
                End If
            Case "TMX"
                If ConfigurationManager.AppSettings("BGC_NORDEA_TMX_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_TMX_Fakturanummer")
                End If
            Case "MRK"
                If ConfigurationManager.AppSettings("BGC_NORDEA_MRK_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_MRK_Fakturanummer")
                End If
            Case "ESL"
                If ConfigurationManager.AppSettings("BGC_NORDEA_ESL_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_ESL_Fakturanummer")
                End If
            Case "MARIEFRED"
                If ConfigurationManager.AppSettings("BGC_NORDEA_MARIEFRED_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_MARIEFRED_Fakturanummer")
                End If
            Case "LUNDAKOLL"
                If ConfigurationManager.AppSettings("BGC_NORDEA_LUNDAKOLL_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_LUNDAKOLL_Fakturanummer")
                End If
            ' ALF takes its value from the TORAN setting rather than from a key named after
            ' itself, and GetTypeSynonymReversed mirrors this pairing.
            Case "ALF"
                If ConfigurationManager.AppSettings("BGC_NORDEA_TORAN_Fakturanummer") <> "" Then
                    Return ConfigurationManager.AppSettings("BGC_NORDEA_TORAN_Fakturanummer")
                End If
            Case ""
                If ConfigurationManager.AppSettings("") <> "" Then
                    Return ConfigurationManager.AppSettings("")
                End If
            Case ""
                If ConfigurationManager.AppSettings("") <> "" Then
                    Return ConfigurationManager.AppSettings("")
                End If
            Case ""
                If ConfigurationManager.AppSettings("") <> "" Then
                    Return ConfigurationManager.AppSettings("")
                End If
            Case ""
                If ConfigurationManager.AppSettings("") <> "" Then
                    Return ConfigurationManager.AppSettings("")
                End If
        End Select


        ' Reached for codes not listed above and for listed codes whose setting is empty, so the
        ' caller gets its input back unchanged.
        Return strType
    End Function
    ''' <summary>
    ''' Inverse lookup. These Case values are read from configuration at run time and tested from
    ''' top to bottom, so if two settings hold the same value, the earlier code in this list wins.
    ''' Example: with the MAX setting at 123, "123" returns "MAX", while a value that matches no
    ''' setting is returned as is.
    ''' </summary>
    Private Function GetTypeSynonymReversed(ByVal strType As String) As String
        Select Case strType
            Case ConfigurationManager.AppSettings("BGC_NORDEA_TOTALIN_Fakturanummer")
                Return "TOTALIN"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_MAX_Fakturanummer")
                Return "MAX"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_SUS_Fakturanummer")
                Return "SUS"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_HUG22_Fakturanummer")
                Return "HUG22"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_LOKAL_Fakturanummer")
                Return "LOKAL"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_TROGST_Fakturanummer")
                Return "TROGST"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_VISTAB_Fakturanummer")
                Return "VISTAB"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_LABSTOL_Fakturanummer")
                Return "LABSTOL"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_BOD_Fakturanummer")
                Return "BOD"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_ADE_Fakturanummer")
                Return "ADE"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_NACKA_Fakturanummer")
                Return "NACKA"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_LIDING_Fakturanummer")
                Return "LIDING"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_SKOP_Fakturanummer")
                Return "SKOP"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_SPAR_Fakturanummer")
                Return "SPAR"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_TMX_Fakturanummer")
                Return "TMX"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_MRK_Fakturanummer")
                Return "MRK"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_ESL_Fakturanummer")
                Return "ESL"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_MARIEFRED_Fakturanummer")
                Return "MARIEFRED"
            Case ConfigurationManager.AppSettings("BGC_NORDEA_LUNDAKOLL_Fakturanummer")
                Return "LUNDAKOLL"
            ' Matches the TORAN setting but returns ALF, so this function stays the inverse of
            ' GetTypeSynonym for that code.
            Case ConfigurationManager.AppSettings("BGC_NORDEA_TORAN_Fakturanummer")
                Return "ALF"
            Case ConfigurationManager.AppSettings("")
                Return ""
            Case ConfigurationManager.AppSettings("")
                Return ""
            Case ConfigurationManager.AppSettings("")
                Return ""
            Case ConfigurationManager.AppSettings("")
                Return ""
            Case Else
                Return strType
        End Select
    End Function
    ''' <summary>
    ''' Empties the five master-find text boxes and sets the BGC, NORDEA, BGMAX, SUS and TOTALIN
    ''' grid entries in ViewState to Nothing. Code that reads these keys later finds no stored grid
    ''' and must rebuild it.
    ''' </summary>
    Private Sub ClearViewstates()
        txtMasterFindBGC.Text = ""
        txtMasterFindNORDEA.Text = ""
        txtMasterFindSUS.Text = ""
        txtMasterFindBGMAX.Text = ""
        txtMasterFindTOTALIN.Text = ""

        'clear viewstate to fix gridview error when toggling between show/hide grid
        Me.ViewState("g_BGC") = Nothing
        Me.ViewState("g_NORDEA") = Nothing
        Me.ViewState("g_BGMAX") = Nothing
        Me.ViewState("g_SUS") = Nothing
        Me.ViewState("g_TOTALIN") = Nothing

    End Sub

    ''' <summary>
    ''' Returns the characters of strText in reverse order, so "abc" becomes "cba". The input must
    ''' not be Nothing, because ToCharArray is called on it directly.
    ''' </summary>
    Private Function StringReverse(ByVal strText As String) As String
        'Converts string to character array
        Dim arrCharacters() As Char = strText.ToCharArray

        'Reverse character array
        Array.Reverse(arrCharacters)

        'Return the converted array to string
        Return (New String(arrCharacters))

    End Function

#Region "Selected index changed"

    ''' <summary>
    ''' Event entry point only. The work lives in CompanyBGC_SelectedIndexChanged so the same steps
    ''' can be run without sender or event arguments.
    ''' </summary>
    Protected Sub cmbCompanyBGC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCompanyBGC.SelectedIndexChanged
        CompanyBGC_SelectedIndexChanged()
    End Sub
    ''' <summary>
    ''' Hides the FNS grid and the remove button first, so nothing from the previous company stays
    ''' visible. It then branches on the bank kept in Session("s_CompanyBank"). Bank values other
    ''' than Nordea and BGC get no further handling beyond hiding those two controls.
    ''' </summary>
    Private Sub CompanyBGC_SelectedIndexChanged()
        gridFNS.Visible = False
        cmdRemoveBGC.Visible = False

        'Must deside behaviour according to type of banks
        Select Case Session("s_CompanyBank")

            ' Nordea skips the company-name check and goes straight to the file list.
            Case "Nordea"
                BGC_LoadFiles()
            Case "BGC"
                'Check if Bankgirocentralen is selected
                Select Case cmbCompanyBGC.SelectedItem.Text
                    ' The Bankgirocentralen entry offers no payment dates or files to choose from.
                    ' The date, quick-select and file controls are hidden and download is disabled
                    ' before the FNS data is loaded.
                    Case "Bankgirocentralen"
                        cmdDownloadReport.Enabled = False
                        lblBGCpaymentDate.Visible = False
                        cmbPaymentDate.Visible = False
                        lblQuickSelectBGC.Visible = False
                        cmbQuickSelectBGC.Visible = False
                        lblBGCfile.Visible = False
                        cmbFilesBGC.Visible = False

                        LoadFNSbgc()
                    Case Else

                        ' A BGC company whose customer bank is Nordea loads files at once and
                        ' returns early. The date and file controls keep whatever visibility they
                        ' already had.
                        If Session("s_CustomerBGC") = "Nordea" Then
                            BGC_LoadFiles()
                            Exit Sub
                        End If

                        ' The date and file selectors are shown before LoadPaymentDates fills
                        ' them. The file list is loaded later, when a date is picked in
                        ' cmbPaymentDate.
                        lblBGCpaymentDate.Visible = True
                        cmbPaymentDate.Visible = True
                        lblBGCfile.Visible = True
                        cmbFilesBGC.Visible = True
                        'Load paymentdates
                        LoadPaymentDates()
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Changing the payment date refreshes the file list through BGC_LoadFiles.
    ''' </summary>
    Protected Sub cmbPaymentDate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPaymentDate.SelectedIndexChanged
        BGC_LoadFiles()
    End Sub
    Protected Sub cmbFiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFilesBGC.SelectedIndexChanged
        cmbFiles_SelectedIndexChanged_sub()
    End Sub
    ''' <summary>
    ''' Hides the report panel and the remove button first. It shows the remove button again and
    ''' loads the HTML report only when a real file name is selected. Selecting the placeholder
    ''' "Välj fil..." disables report download instead. Any exception, such as a null SelectedItem,
    ''' is shown through ShowMessage rather than passed on.
    ''' </summary>
    Private Sub cmbFiles_SelectedIndexChanged_sub()
        Try

            panelViewReport.Visible = False
            cmdRemoveBGC.Visible = False

            'Load HTML file
            If Me.cmbFilesBGC.SelectedItem.Text <> "Välj fil..." Then
                cmdRemoveBGC.Visible = True
                BGC_LoadHTMLreport(cmbFilesBGC.SelectedItem.Text)
            Else
                cmdDownloadReport.Enabled = False
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "", True)
        End Try

    End Sub

#End Region

End Class
