' Automates Word through Interop to build or open one document, add text and page breaks, export
' it to PDF and shut Word down. CreateDocument or OpenDocument starts a Word instance and sets
' myDoc, which later calls share. AppendParagraph and InsertPageBreak work on the application's
' selection, so they act on whichever document is active. Export2PDF reads its options from a
' string array by fixed positions. FinalizeWordDocument, which saves, or FinalizeDocument, which
' does not, ends the sequence; both revoke the OLE message filter, close the document and quit
' Word.
Imports System.Reflection
Imports Microsoft.Office.Interop.Word

Friend Class clsWordDoc
    ''' <summary>
    ''' Values index sFonts, so USE_DEFAULT (0) and TNR (2) both give "Times New Roman"; the enum
    ''' and the array must stay in the same order.
    ''' </summary>
    Enum cwdFonts
        USE_DEFAULT = 0
        Arial = 1
        TNR = 2
        Courier = 3
        Comic = 4
    End Enum

    ''' <summary>
    ''' Five entries, one per cwdFonts value, looked up by the enum's number.
    ''' </summary>
    Private sFonts() As String = {"Times New Roman", "Arial", "Times New Roman", "Courier", "Comic Sans MS"}
    Private myApp As Application
    Private myDoc As Document

    ''' <summary>
    ''' Each call starts a new Word instance and replaces myApp; alerts are off so saving and
    ''' closing do not wait on a dialog.
    ''' </summary>
    Private Function OpenApp() As Boolean
        Try
            myApp = New Application
            myApp.DisplayAlerts = WdAlertLevel.wdAlertsNone
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in OpenApp: " + ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' sName is not used. Only "portrait" and "landscape" in lower case change the page setup,
    ''' while Export2PDF expects upper case.
    ''' </summary>
    Public Function CreateDocument(ByVal sName As String, ByVal sOrientation As String) As Boolean
        Try
            If Not OpenApp() Then Return False
            myDoc = myApp.Documents.Add()

            Select Case sOrientation
                Case "portrait"
                    myDoc.PageSetup.Orientation = WdOrientation.wdOrientPortrait
                Case "landscape"
                    myDoc.PageSetup.Orientation = WdOrientation.wdOrientLandscape
            End Select

            ' Activating makes the new document the target of the selection that AppendParagraph
            ' and InsertPageBreak type into.
            myDoc.Activate()
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in CreateDocument: " + ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    Public Function OpenDocument(ByVal sName As String) As Boolean
        Try
            If Not OpenApp() Then Return False

            ' sName goes straight to Documents.Open, so it must be a path Word can open; a failure
            ' is logged and returns False.
            myDoc = myApp.Documents.Open(sName)
            myDoc.Activate()
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in OpenDocument: " + ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Font is set on the selection before typing so the new text takes it; no paragraph mark is
    ''' added. Errors are logged.
    ''' </summary>
    Public Sub AppendParagraph(ByVal sText As String, Optional ByVal iFont As cwdFonts = cwdFonts.USE_DEFAULT)
        Try
            ' A cwdFonts value outside 0 to 4 throws on the array lookup, so the error is logged
            ' and nothing is typed.
            myApp.Selection.Font.Name = sFonts(iFont)
            myApp.Selection.TypeText(sText)
        Catch ex As Exception
            LogMessage(">>> ERROR in AppendParagraph: " + ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Public Sub InsertPageBreak()
        Try
            ' With no argument, Word inserts a page break at the selection.
            myApp.Selection.InsertBreak()
        Catch ex As Exception
            LogMessage(">>> ERROR in InsertPageBreak: " + ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Public Function FinalizeWordDocument(ByVal strDoc As String) As Boolean
        ' The message filter is revoked before any save is attempted.
        OleMessageFilter.Revoke()
        Dim value As Boolean = False
        Try
            ' An empty strDoc skips SaveAs but still counts as success.
            If strDoc <> "" Then myDoc.SaveAs(strDoc)
            value = True
        Catch ex As Exception
            LogMessage(">>> ERROR: The document could not be saved [" + ex.Message + "]", LogMessageEnum.eError, True)
            value = False
        End Try
        If myDoc IsNot Nothing Then
            Try
                ' Saves again under the current name, if it has one; failures here and in Quit do
                ' not change the return value.
                If myDoc.Path <> "" Then myDoc.Save()
                ' Passing False as SaveChanges discards anything not saved above.
                myDoc.Close(False, Missing.Value, Missing.Value)
            Catch exception2 As Exception
            Finally
                myDoc = Nothing
            End Try
        End If
        If myApp IsNot Nothing Then
            Try
                ' Missing values leave SaveChanges, format and routing at Word's defaults.
                myApp.Quit(Missing.Value, Missing.Value, Missing.Value)
            Catch exception3 As Exception
            Finally
                myApp = Nothing
            End Try
        End If
        Return value
    End Function
    ''' <summary>
    ''' Closes without saving and quits Word, clearing both fields even if Close or Quit throws.
    ''' </summary>
    Public Sub FinalizeDocument()
        OleMessageFilter.Revoke()

        If Not (myDoc Is Nothing) Then
            Try
                myDoc.Close(False, Missing.Value, Missing.Value)
            Catch ex As Exception
            Finally
                myDoc = Nothing
            End Try
        End If
        If Not (myApp Is Nothing) Then
            Try : myApp.Quit(Missing.Value, Missing.Value, Missing.Value)
            Catch ex As Exception
            Finally : myApp = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads Data positions 2 (PDF path), 5 (document properties flag), 6 (optimize target), 7 and
    ''' 8 (page range), 9 (orientation), 10 (paper size) and 11 (bookmarks); a shorter array throws,
    ''' which is logged and returns False.
    ''' </summary>
    Public Function Export2PDF(ByVal Data() As String) As Boolean
        Try
            Dim bOpenAfterExport As Boolean = False
            ' CBool accepts "True", "False" or numeric text; any other text throws and ends the
            ' export.
            Dim bIncludeDocProps As Boolean = CBool(Data(5))

            Dim iFrom As Integer = 1
            If Data(7) <> "" Then iFrom = Integer.Parse(Data(7))

            Dim iTo As Integer = 1
            If Data(8) <> "" Then iTo = Integer.Parse(Data(8))

            Dim range As WdExportRange = WdExportRange.wdExportFromTo
            ' The page range applies only when both ends are given. For example, "3" and "5"
            ' export pages 3 to 5, but "3" and "" export the whole document even though iFrom is
            ' 3.
            If Data(7) = "" Or Data(8) = "" Then
                range = WdExportRange.wdExportAllDocument
            Else
                ' Progress lines pass the AutoLog value from the first row of gSettingsRuntime as
                ' the third argument, while error lines always pass True.
                LogMessage(" • exporting from page " + Data(7) + " to page " + Data(8), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

            Dim bmark As WdExportCreateBookmarks = WdExportCreateBookmarks.wdExportCreateNoBookmarks

            ' Only an exact "1" turns Word bookmarks into PDF bookmarks.
            If Data(11) = "1" Then bmark = WdExportCreateBookmarks.wdExportCreateWordBookmarks

            Dim opti As WdExportOptimizeFor = WdExportOptimizeFor.wdExportOptimizeForPrint

            If Data(6) = "SCREEN" Then opti = WdExportOptimizeFor.wdExportOptimizeForOnScreen

            Select Case Data(6)
                Case "SCREEN" : LogMessage(" • PDF optimized for screen", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Case Else : LogMessage(" • PDF optimized for print", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End Select

            If Data(10) <> "" And Data(10) <> "[Unchanged]" Then
                ' Data(10) must be a WdPaperSize member name such as "wdPaperA4"; any other text
                ' makes Enum.Parse throw, so the export returns False.
                myDoc.PageSetup.PaperSize = [Enum].Parse(GetType(WdPaperSize), Data(10))
                LogMessage(" • papersize set to " + Data(10), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

            ' Only upper-case "PORTRAIT" or "LANDSCAPE" changes orientation; anything else leaves
            ' the document as it is.
            Select Case Data(9)
                Case "PORTRAIT"
                    myDoc.PageSetup.Orientation = WdOrientation.wdOrientPortrait
                    LogMessage(" • orientation set to Portrait", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Case "LANDSCAPE"
                    myDoc.PageSetup.Orientation = WdOrientation.wdOrientLandscape
                    LogMessage(" • orientation set to Landscape", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End Select

            LogMessage("Exporting to [" + Data(2) + "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' The arguments after iTo are, in order: document content only, the properties flag,
            ' KeepIRM True, the bookmark choice, DocStructureTags True, BitmapMissingFonts True,
            ' and UseISO19005_1 False.
            myDoc.ExportAsFixedFormat(Data(2), WdExportFormat.wdExportFormatPDF, bOpenAfterExport, opti, range,
                iFrom, iTo, WdExportItem.wdExportDocumentContent, bIncludeDocProps, True, bmark, True, True, False, Missing.Value)
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in Export2PDF: " + ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function
End Class
