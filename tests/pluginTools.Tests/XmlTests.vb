Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports Xunit

''' <summary>The XML commands on documents the tests write.</summary>
Public Class XmlTests

    Private Shared ReadOnly Sep8 As String = pluginTools.modEncryption.MASTER_SEP_8
    Private Shared ReadOnly SepM As String = pluginTools.modEncryption.MASTER_SEP_M
    Private Shared ReadOnly Sep9 As String = pluginTools.modEncryption.MASTER_SEP_9

    <Fact>
    Public Sub XMLformatWritesAppendsAndRenamesTheNthElement()
        Dim dir As String = NewDir("xmlformat")
        Dim out As String = Path.Combine(dir, "out.xml")
        Using plugin As pluginTools.comClass = NewPlugin("XMLformat")
            Dim args As String() = Data("<a>" & Sep9 & "<b>1</b><b>2</b><b>3</b></a>", out, "0", "", "", "", "", "", "UTF-8")
            pluginTools.modXMLformat.RunXMLformat(args, args)
            Assert.Equal({"1", "2", "3"}, XDocument.Load(out).Root.Elements("b").Select(Function(e) e.Value).ToArray())
            ' rename the second <b> into another file
            args = Data("", "", "0", out, Path.Combine(dir, "renamed.xml"), "b", "c", "2", "")
            pluginTools.modXMLformat.RunXMLformat(args, args)
            Assert.Equal({"b", "c", "b"}, XDocument.Load(Path.Combine(dir, "renamed.xml")).Root.Elements().Select(Function(e) e.Name.LocalName).ToArray())
            ' an empty element keeps its siblings beside it; CDATA and comments are copied
            File.WriteAllText(Path.Combine(dir, "mixed.xml"), "<a><b/><b><![CDATA[x < y]]></b><!--note--><d/></a>")
            args = Data("", "", "0", Path.Combine(dir, "mixed.xml"), Path.Combine(dir, "mixed2.xml"), "b", "c", "2", "")
            pluginTools.modXMLformat.RunXMLformat(args, args)
            Dim mixed As XElement = XDocument.Load(Path.Combine(dir, "mixed2.xml")).Root
            Assert.Equal({"b", "c", "d"}, mixed.Elements().Select(Function(e) e.Name.LocalName).ToArray())
            Assert.Equal("x < y", mixed.Element("c").Value)
            Assert.Equal("note", mixed.Nodes().OfType(Of XComment)().Single().Value)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            ' text that is no XML is an error, the file stays
            args = Data("<a><b></a>", out, "0", "", "", "", "", "", "")
            pluginTools.modXMLformat.RunXMLformat(args, args)
            Assert.True(plugin.RunError)
            Assert.Equal(3, XDocument.Load(out).Root.Elements("b").Count())
        End Using
    End Sub

    <Fact>
    Public Sub XMLupdateSetsValuesAndInsertsATag()
        Dim dir As String = NewDir("xmlupdate")
        Dim source As String = Path.Combine(dir, "in.xml")
        File.WriteAllText(source, "<?xml version=""1.0"" encoding=""utf-8""?><Doc xmlns=""urn:x""><Item><Price>1</Price></Item><Item><Price>2</Price></Item></Doc>")
        Using plugin As pluginTools.comClass = NewPlugin("XMLupdate")
            ' set every Price whose old value is 2 (default namespace under the prefix ns)
            Dim args As String() = Data(source, "0", Path.Combine(dir, "set.xml"), "//ns:Price" & Sep8 & "20" & Sep8 & "2" & SepM, "UTF8", "0", "", "", "", "", "", "", "", "")
            pluginTools.modXMLupdate.RunXMLupdate(args, args)
            Dim ns As XNamespace = "urn:x"
            Assert.Equal({"1", "20"}, XDocument.Load(Path.Combine(dir, "set.xml")).Descendants(ns + "Price").Select(Function(e) e.Value).ToArray())
            ' insert <Currency>SEK</Currency> before each Price, in the input file itself
            args = Data(source, "1", "", "", "UTF8", "2", "", "", "", "", "//ns:Price", "Currency", "SEK", "ns")
            pluginTools.modXMLupdate.RunXMLupdate(args, args)
            Dim items = XDocument.Load(source).Descendants(ns + "Item").ToArray()
            Assert.All(items, Sub(i) Assert.Equal({"Currency", "Price"}, i.Elements().Select(Function(e) e.Name.LocalName).ToArray()))
            Assert.Equal("SEK", items(0).Element(ns + "Currency").Value)
            ' an input without a declaration gets none in the output
            File.WriteAllText(Path.Combine(dir, "plain.xml"), "<Doc><Price>1</Price></Doc>")
            args = Data(Path.Combine(dir, "plain.xml"), "0", Path.Combine(dir, "plain2.xml"), "", "UTF8", "2", "", "", "", "", "//Price", "Currency", "SEK", "")
            pluginTools.modXMLupdate.RunXMLupdate(args, args)
            Assert.Equal({"Currency", "Price"}, XDocument.Load(Path.Combine(dir, "plain2.xml")).Root.Elements().Select(Function(e) e.Name.LocalName).ToArray())
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            ' a missing input file is an error
            args = Data(Path.Combine(dir, "none.xml"), "0", Path.Combine(dir, "x.xml"), "//a" & Sep8 & "1" & Sep8, "UTF8", "0", "", "", "", "", "", "", "", "")
            pluginTools.modXMLupdate.RunXMLupdate(args, args)
            Assert.True(plugin.RunError)
        End Using
    End Sub

    <Fact>
    Public Sub XslTransformAppliesTheStylesheet()
        Dim dir As String = NewDir("xslt")
        File.WriteAllText(Path.Combine(dir, "in.xml"), "<orders><order id=""1"" sum=""10""/><order id=""2"" sum=""32""/></orders>")
        File.WriteAllText(Path.Combine(dir, "t.xsl"), "<xsl:stylesheet version=""1.0"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform"">" &
                          "<xsl:template match=""/""><total count=""{count(//order)}""><xsl:value-of select=""sum(//order/@sum)""/></total></xsl:template></xsl:stylesheet>")
        Using plugin As pluginTools.comClass = NewPlugin("XslTransform")
            Dim args As String() = Data(Path.Combine(dir, "in.xml"), Path.Combine(dir, "t.xsl"), Path.Combine(dir, "out.xml"), "0", "", "", "", "", "", "", "", "", "")
            pluginTools.modXslTransform.RunXslTransform(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim total = XDocument.Load(Path.Combine(dir, "out.xml")).Root
            Assert.Equal("2", total.Attribute("count").Value)
            Assert.Equal("42", total.Value)
            ' the script option left empty, as the other options may be
            args = Data(Path.Combine(dir, "in.xml"), Path.Combine(dir, "t.xsl"), Path.Combine(dir, "out3.xml"), "", "", "", "", "", "", "", "", "", "")
            pluginTools.modXslTransform.RunXslTransform(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("42", XDocument.Load(Path.Combine(dir, "out3.xml")).Root.Value)
            ' a broken stylesheet is an error
            File.WriteAllText(Path.Combine(dir, "bad.xsl"), "<xsl:stylesheet version=""1.0"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform""><xsl:template match=""[""/></xsl:stylesheet>")
            args = Data(Path.Combine(dir, "in.xml"), Path.Combine(dir, "bad.xsl"), Path.Combine(dir, "out2.xml"), "0", "", "", "", "", "", "", "", "", "")
            pluginTools.modXslTransform.RunXslTransform(args, args)
            Assert.True(plugin.RunError)
            ' and leaves an earlier output as it was
            args = Data(Path.Combine(dir, "in.xml"), Path.Combine(dir, "bad.xsl"), Path.Combine(dir, "out.xml"), "0", "", "", "", "", "", "", "", "", "")
            pluginTools.modXslTransform.RunXslTransform(args, args)
            Assert.Equal("42", XDocument.Load(Path.Combine(dir, "out.xml")).Root.Value)
        End Using
    End Sub

    <Fact>
    Public Sub DecodeXMLSplitsElementsAndWritesBase64Payloads()
        Dim dir As String = NewDir("decodexml")
        Dim outDir As String = Path.Combine(dir, "out")
        Directory.CreateDirectory(outDir)
        File.WriteAllText(Path.Combine(dir, "in.xml"), "<batch><doc><name>a.txt</name><data>" & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("alpha")) & "</data></doc>" &
                          "<doc><name>b.txt</name><data>" & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("bravo")) & "</data></doc>" &
                          "<doc><name>../evil.txt</name><data>" & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("x")) & "</data></doc></batch>")
        Using plugin As pluginTools.comClass = NewPlugin("DecodeXML")
            Dim args As String() = Data(Path.Combine(dir, "in.xml"), outDir, "doc", "part.xml", "data", "name")
            pluginTools.modDecodeXML.RunDecodeXML(args, args)
            Assert.Equal("alpha", File.ReadAllText(Path.Combine(outDir, "a.txt")))
            Assert.Equal("bravo", File.ReadAllText(Path.Combine(outDir, "b.txt")))
            Assert.Equal("b.txt", XDocument.Load(Path.Combine(outDir, "part2.xml")).Root.Element("name").Value)
            ' a payload name that leaves the folder is refused
            Assert.False(File.Exists(Path.Combine(dir, "evil.txt")))
            Assert.Contains("invalid filename [../evil.txt]", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub CreateXMLenvelopeStandardAndNordea()
        Dim dir As String = NewDir("envelope")
        Dim payload As String = Path.Combine(dir, "pain.001")
        File.WriteAllBytes(payload, {1, 2, 3, 250})
        Using plugin As pluginTools.comClass = NewPlugin("CreateXMLenvelope")
            Dim args As String() = Data(payload, Path.Combine(dir, "std.xml"), "Standard", "0", "March salaries", "")
            pluginTools.modCreateXMLenvelope.RunCreateXMLenvelope(args, args)
            Dim env = XDocument.Load(Path.Combine(dir, "std.xml")).Root
            Dim bxd As XNamespace = "http://bxd.fi/xmldata/"
            Assert.Equal("StandardXmlEnvelope", env.Name.LocalName)
            Assert.Equal("March salaries", env.Element(bxd + "Description").Value)
            Assert.Equal("pain.001", env.Element(bxd + "Filename").Value)
            Assert.Equal({1, 2, 3, 250}, Convert.FromBase64String(env.Element(bxd + "Content").Value))
            Assert.False(plugin.RunError, ErrorMessage(plugin))

            ' Nordea needs its own licence: refused here, nothing written
            args = Data(payload, Path.Combine(dir, "nordea.xml"), "Nordea", "0", "", "C1" & SepM & "UploadFile" & SepM & "PRODUCTION" & SepM & "T1" & SepM & "NDCORPAYS")
            pluginTools.modCreateXMLenvelope.RunCreateXMLenvelope(args, args)
            Assert.True(plugin.RunError)
            Assert.False(File.Exists(Path.Combine(dir, "nordea.xml")))

            ' behind that check: the ApplicationRequest
            GetType(pluginTools.modCreateXMLenvelope).GetMethod("NordeaApplicationRequest", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {args})
            Dim req = XDocument.Load(Path.Combine(dir, "nordea.xml")).Root
            Assert.Equal("ApplicationRequest", req.Name.LocalName)
            Assert.Equal({"CustomerId", "Command", "Timestamp", "Environment", "TargetId", "SoftwareId", "FileType", "Content"}, req.Elements().Select(Function(e) e.Name.LocalName).ToArray())
            Assert.Equal("C1", req.Element(bxd + "CustomerId").Value)
            Assert.Equal("NDCORPAYS", req.Element(bxd + "FileType").Value)
            Assert.Equal({1, 2, 3, 250}, Convert.FromBase64String(req.Element(bxd + "Content").Value))
        End Using
    End Sub
End Class
