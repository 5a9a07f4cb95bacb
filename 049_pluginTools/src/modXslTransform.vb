' Runs one XSLT transformation, driven by a positional string array: index 1 is the input XML, 2
' the stylesheet and 3 the output file, and the other slots hold option text. Blank options get
' defaults, each option is logged, and the values are mapped onto XsltSettings, XmlReaderSettings
' and XmlWriterSettings. Optionally the stylesheet is first run through API_CommandInterpreter
' into a temporary file, which is loaded instead of the original. Failures are logged, not
' rethrown, and the temporary file is removed in Finally.
Imports System.IO
Imports System.Xml
Imports System.Xml.Xsl

Imports System.Text

Imports System.CodeDom.Compiler
Imports System.Xml.Serialization


Module modXslTransform


 Friend Sub RunXslTransform(Data() As String, orgData() As String)

   ' GetTempFileName already creates an empty file, so Finally has to delete it even when
   ' stylesheet pre-processing is off.
   Dim tempPath As String = Path.GetTempFileName()

   Try

     ' set defaults
     If Data(6) = "" Then Data(6) = "Auto"
     If Data(7) = "" Then Data(7) = "Ignore"
     If Data(8) = "" Then Data(8) = "Auto"
     If Data(9) = "" Then Data(9) = "0"
     If Data(10) = "" Then Data(10) = "None"
     If Data(11) = "" Then Data(11) = "1"
     If Data(12) = "" Then Data(12) = "0"
     If Data(13) = "" Then Data(13) = "0"
     ' Defaults must be set before the Boolean assignments below, because an empty string does not
     ' convert to Boolean, while "0" becomes False.
     If Data(4) = "" Then Data(4) = "0"

     LogMessage("-- Transforming XML-file ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
     LogMessage(" • XML input file: " & Data(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
     LogMessage(" • conformance level reader: " & Data(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
     LogMessage(" • conformance level writer: " & Data(8), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
     LogMessage(" • DTD processing: " & Data(7), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
     LogMessage(" • XSL stylesheet: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
     LogMessage(" • output file: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

     ' XmlReaderSettings
     Dim xslt As New XslCompiledTransform()
     Dim settings As New XsltSettings()

     LogMessage(" • enable document function: " & Data(9), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
     ' Implicit string-to-Boolean conversion: "1" gives True and "0" gives False, and text that
     ' cannot be converted throws into the Catch.
     settings.EnableDocumentFunction = Data(9)

     LogMessage(" • enable script: " & Data(4), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
     settings.EnableScript = Data(4)


     Dim xrs As New XmlReaderSettings()
     ' Unrecognised text falls back to Auto, which matches the blank default.
     Select Case (Data(6))
       Case "Auto" : xrs.ConformanceLevel = ConformanceLevel.Auto
       Case "Document" : xrs.ConformanceLevel = ConformanceLevel.Document
       Case "Fragment" : xrs.ConformanceLevel = ConformanceLevel.Fragment
       Case Else : xrs.ConformanceLevel = ConformanceLevel.Auto
     End Select

     ' Unrecognised text falls back to Ignore, the same value a blank entry gets.
     Select Case (Data(7))
       Case "Ignore" : xrs.DtdProcessing = DtdProcessing.Ignore
       Case "Parse" : xrs.DtdProcessing = DtdProcessing.Parse
       Case "Prohibit" : xrs.DtdProcessing = DtdProcessing.Prohibit
       Case Else : xrs.DtdProcessing = DtdProcessing.Ignore
     End Select

     ' XmlWriterSettings
     Dim xws As New XmlWriterSettings
     Select Case (Data(8))
       Case "Auto" : xws.ConformanceLevel = ConformanceLevel.Auto
       Case "Document" : xws.ConformanceLevel = ConformanceLevel.Document
       Case "Fragment" : xws.ConformanceLevel = ConformanceLevel.Fragment
       Case Else : xws.ConformanceLevel = ConformanceLevel.Auto
     End Select

     ' Slot 11 defaults to "1", so output is indented with tabs and CRLF line breaks unless it is
     ' set to "0".
     xws.Indent = Data(11)
     xws.IndentChars = vbTab
     xws.NewLineChars = vbCrLf

     Select Case (Data(10))
       Case "None" : xws.NewLineHandling = NewLineHandling.None
       Case "Entitize" : xws.NewLineHandling = NewLineHandling.Entitize
       Case "Replace" : xws.NewLineHandling = NewLineHandling.Replace
       ' The fallback here differs from the blank default: "" becomes "None", but a value such as
       ' "xyz" ends up as Replace.
       Case Else : xws.NewLineHandling = NewLineHandling.Replace
     End Select

     ' An empty encoding slot leaves the writer's default encoding in place.
     If Data(5) <> "" Then
       If Data(5).ToUpper = "AUTODETECT" Then
         ' read XML declaration
         Dim myDoc As System.Xml.Linq.XDocument = System.Xml.Linq.XDocument.Load(Data(1))
         If myDoc.Declaration IsNot Nothing AndAlso Not myDoc.Declaration.Encoding Is Nothing Then
           xws.Encoding = GetEncoding(myDoc.Declaration.Encoding, "")
           LogMessage(" • output encoding, autodetect: " & myDoc.Declaration.Encoding, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
         Else
           LogMessage(" • WARNING: can't detect encoding from inputfile!", LogMessageEnum.eWarning, gSettingsRuntime.Rows(0).Item("AutoLog"))
         End If
       Else
         xws.Encoding = GetEncoding(Data(5), Data(1))
         LogMessage(" • output encoding: " & Data(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
       End If
     End If

     Dim stylesheetPath = Data(2)

     ' variable replacements in stylesheet
     If Data(13) = "1" Then

       LogMessage(" • pre-processing variables in stylesheet...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
       ' The stylesheet is read and rewritten with its own encoding.
       Dim xslEncoding As Encoding
       ' MoveToContent makes the reader parse the XML declaration, so Encoding reflects the
       ' stylesheet's declared encoding.
       Using xtr As New XmlTextReader(stylesheetPath)
         xtr.MoveToContent()
         xslEncoding = xtr.Encoding
       End Using
       ' The text is read and written back with the same encoding, so the rewritten stylesheet
       ' still matches its own declaration.
       File.WriteAllText(tempPath, API_CommandInterpreter(File.ReadAllText(stylesheetPath, xslEncoding)), xslEncoding)
       stylesheetPath = tempPath
     End If

     LogMessage(" • processing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

     ' Stylesheet load errors surface before XmlWriter.Create creates the output file.
     xslt.Load(stylesheetPath, settings, Nothing)

     Using xrReader As XmlReader = XmlReader.Create(Data(1), xrs)
       Using xwWriter As XmlWriter = XmlWriter.Create(Data(3), xws)

         If Data(12) = "1" Then
           ' The declaration names the writer's encoding, for example "utf-8" when no encoding
           ' option was given.
           xwWriter.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""" & xws.Encoding.WebName & """ ")
           LogMessage(" • added XML declaration", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
         End If

         xslt.Transform(xrReader, xwWriter)

       End Using
     End Using

     LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

   Catch ex As Exception
     ' This error is always logged, whatever the AutoLog setting, and if the transform fails after
     ' the writer opens, the output file may be left partly written.
     LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
   Finally
     ' The check guards against a temp file that no longer exists.
     If FileExists(tempPath) Then
       File.Delete(tempPath)
     End If

   End Try

 End Sub

End Module
