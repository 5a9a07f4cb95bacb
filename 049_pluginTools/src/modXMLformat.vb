''' <summary>
''' Performs up to two independent XML jobs per call, each switched on by a non-empty path. When
''' Data(2) is set, the XML text in Data(1) gets a fresh declaration for the encoding named in
''' Data(9) and is written to Data(2), replacing the file, or appended to it when Data(3) is "1".
''' When Data(4) is set, that file is streamed node by node into a temporary file with one counted
''' occurrence of element Data(6) renamed to Data(7), then reparsed and saved to Data(5). Both jobs
''' share one temporary file, which is deleted in Finally, and errors are logged, not rethrown.
''' </summary>
Module modXMLformat

    Friend Sub RunXMLformat(ByVal Data() As String, ByVal orgData() As String)

        ' GetTempFileName creates the empty file at once, so it exists even if neither job runs.
        Dim TmpFile As String = IO.Path.GetTempFileName()
        Try

            If Data(9) = "" Then Data(9) = "Default" ' default windows encoding

            ' -- save file content to XML file

            If Data(2) <> "" Then

                LogMessage("-- Writing formatted XML data to file [" & Data(2) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                ' Both separator markers become MASTER_SEP_9 so that the single Replace below
                ' turns either one into CRLF.
                If Data(1).Contains(MASTER_SEP_6) = True Then
                    Data(1) = Replace(Data(1), MASTER_SEP_6, MASTER_SEP_9)
                End If

                Dim XML As New System.Xml.XmlDocument

                Dim Declaration As System.Xml.XmlDeclaration
                Declaration = XML.CreateXmlDeclaration("1.0", Nothing, Nothing)
                ' The declaration names the web name of the resolved encoding, and
                ' XmlDocument.Save writes the file in the encoding its declaration names.
                Declaration.Encoding = GetEncoding(Data(9), "").WebName

                XML.LoadXml(Replace(Data(1), MASTER_SEP_9, vbCrLf))
                ' Any declaration in the input is dropped, so the one inserted next is the only
                ' declaration and heads the document.
                If XML.FirstChild.NodeType = System.Xml.XmlNodeType.XmlDeclaration Then XML.RemoveChild(XML.FirstChild)
                XML.InsertBefore(Declaration, XML.FirstChild)

                If Data(3) <> "1" Then
                    If FileExists(Data(2)) = True Then
                        System.IO.File.Delete(Data(2))
                    End If
                    XML.Save(Data(2))
                Else
                    If FileExists(Data(2)) = True Then
                        LogMessage(" • appending data to existing file...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        ' The appended part carries no declaration; without one, Save writes UTF-8.
                        XML.RemoveChild(Declaration)
                        XML.Save(TmpFile)

                        Dim xmlEncoding As String = "UTF-8"
                        Dim ExistingXML As New System.Xml.XmlDocument
                        ExistingXML.Load(Data(2))
                        If ExistingXML.FirstChild.NodeType = System.Xml.XmlNodeType.XmlDeclaration Then
                            xmlEncoding = DirectCast(ExistingXML.FirstChild, System.Xml.XmlDeclaration).Encoding
                        End If
                        ExistingXML = Nothing

                        ' The existing file is opened for appending in its own declared encoding,
                        ' and the fragment, read back as UTF-8, is re-encoded into it after a
                        ' CRLF.
                        Using stWriter As New IO.StreamWriter(Data(2), True, GetEncoding(xmlEncoding, ""))
                            Using srReader As New IO.StreamReader(TmpFile, System.Text.Encoding.UTF8)
                                stWriter.Write(vbCrLf & srReader.ReadToEnd())
                            End Using
                        End Using

                    Else
                        XML.Save(Data(2))
                    End If
                End If

            End If

            ' -- rename XML entity name

            If Data(4) <> "" Then

                LogMessage("-- Renaming element [" & Data(6) & "] to [" & Data(7) & "] in XML file [" & Data(4) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                LogMessage(" • output XML file: " & Data(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                Dim Tmp As Integer = 0

                Using xmlDataReader As New Xml.XmlTextReader(Data(4))
                    ' With no resolver, DTDs and external entities referenced by the input are not
                    ' fetched.
                    xmlDataReader.XmlResolver = Nothing
                    ' Written in Encoding.Default and read back below with the same encoding, so
                    ' characters survive the round trip.
                    Using writer As New Xml.XmlTextWriter(TmpFile, System.Text.Encoding.Default)
                        While xmlDataReader.Read()
                            ' Only the node types listed are copied; other nodes, such as the XML
                            ' declaration, document type and plain whitespace, are dropped from
                            ' the output.
                            Select Case xmlDataReader.NodeType
                                Case Xml.XmlNodeType.Element
                                    Dim E As String = xmlDataReader.Name
                                    If E = Data(6) Then
                                        ' only rename when the right order number is reached
                                        Tmp = Tmp + 1
                                        ' Data(8) is the 1-based occurrence to rename. With
                                        ' Data(8) = "2" and three matches, Tmp reaches 1, 2 and 3,
                                        ' and only the second match gets Data(7). A non-numeric
                                        ' Data(8) throws here, on the first match.
                                        If Tmp = Integer.Parse(Data(8)) Then
                                            E = Data(7)
                                            LogMessage(" • found and renamed [" & Data(6) & "] to [" & Data(7) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                        End If
                                    End If
                                    writer.WriteStartElement(xmlDataReader.Prefix, E, xmlDataReader.NamespaceURI)
                                    writer.WriteAttributes(xmlDataReader, True)
                                    ' The reader produces no EndElement node for an empty element,
                                    ' so it has to be closed here.
                                    If xmlDataReader.IsEmptyElement Then writer.WriteEndElement()
                                    Exit Select
                                Case Xml.XmlNodeType.CDATA
                                    writer.WriteCData(xmlDataReader.Value)
                                    Exit Select
                                Case Xml.XmlNodeType.Comment
                                    writer.WriteComment(xmlDataReader.Value)
                                    Exit Select
                                Case Xml.XmlNodeType.Text
                                    writer.WriteString(xmlDataReader.Value)
                                    Exit Select
                                Case Xml.XmlNodeType.EndElement
                                    writer.WriteFullEndElement()
                                    Exit Select
                                Case Xml.XmlNodeType.ProcessingInstruction
                                    writer.WriteProcessingInstruction(xmlDataReader.Name, xmlDataReader.Value)
                                    Exit Select
                                Case Xml.XmlNodeType.SignificantWhitespace
                                    writer.WriteWhitespace(xmlDataReader.Value)
                                    Exit Select
                            End Select
                        End While
                    End Using
                End Using

                Dim doc As New System.Xml.XmlDocument
                ' Reparsing checks that the rewritten output is well-formed before anything
                ' reaches Data(5).
                doc.LoadXml(System.IO.File.ReadAllText(TmpFile, System.Text.Encoding.Default))
                doc.Save(Data(5))

            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If FileExists(TmpFile) = True Then System.IO.File.Delete(TmpFile)
        End Try

    End Sub

End Module
