Imports System.Net
Imports System.Security
Imports Microsoft.SharePoint.Client
Imports Microsoft.SharePoint.Client.Taxonomy

Partial Friend Module modSharePointInfo

    ''' <summary>
    ''' Reads the terms of term group Data(14) from the site's default term store (site URL Data(1)): those
    ''' of every term set in the group, or of term set Data(15) alone, and with Data(17) = "1" the terms
    ''' below terms too. One row a term (spi_TermSet, spi_Term, spi_Id, spi_Path) and a column "spi_" &amp;
    ''' name for each custom property named in Data(16). Errors are logged; the rows read so far are kept.
    ''' </summary>
    Private Function GetManagedMetadata(ByVal Data() As String) As DataTable

        Dim objResults As New DataTable
        For Each sColumn As String In {"spi_TermSet", "spi_Term", "spi_Id", "spi_Path"}
            objResults.Columns.Add(sColumn, System.Type.GetType("System.String"))
        Next
        Dim sProperties As New List(Of String)
        For Each sProperty As String In Split(Data(16), MASTER_SEP_M, -1, CompareMethod.Text)
            If sProperty <> "" AndAlso Not sProperties.Contains(sProperty) Then
                sProperties.Add(sProperty)
                objResults.Columns.Add("spi_" & sProperty, System.Type.GetType("System.String"))
            End If
        Next

        Try
            Using oContext As New ClientContext(Data(1))
                Select Case Data(5)
                    Case "LOGIN"
                        oContext.Credentials = New NetworkCredential(Data(6), Data(7), Data(8))
                    Case "ONLINE"
                        Dim oPWD As New SecureString()
                        For Each c As Char In Data(7)
                            oPWD.AppendChar(c)
                        Next
                        oContext.Credentials = New SharePointOnlineCredentials(Data(6), oPWD)
                    Case Else
                        oContext.Credentials = CredentialCache.DefaultCredentials
                End Select

                Dim oGroup As TermGroup = TaxonomySession.GetTaxonomySession(oContext).GetDefaultSiteCollectionTermStore().Groups.GetByName(Data(14))
                oContext.Load(oGroup.TermSets)
                oContext.ExecuteQuery()

                For Each oTermSet As TermSet In oGroup.TermSets
                    If Data(15) = "" OrElse oTermSet.Name = Data(15) Then
                        Dim oTerms As TermCollection = If(Data(17) = "1", oTermSet.GetAllTerms(), oTermSet.Terms)
                        oContext.Load(oTerms)
                        oContext.ExecuteQuery()

                        For Each oTerm As Term In oTerms
                            Dim row As DataRow = objResults.NewRow
                            row.Item("spi_TermSet") = oTermSet.Name
                            row.Item("spi_Term") = oTerm.Name
                            row.Item("spi_Id") = oTerm.Id.ToString
                            row.Item("spi_Path") = oTerm.PathOfTerm
                            For Each sProperty As String In sProperties
                                If oTerm.CustomProperties.ContainsKey(sProperty) Then row.Item("spi_" & sProperty) = oTerm.CustomProperties(sProperty)
                            Next
                            objResults.Rows.Add(row)
                        Next
                    End If
                Next
            End Using

        Catch ex As Exception
            LogMessage(">>> ERROR in GetManagedMetadata: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return objResults

    End Function

End Module
