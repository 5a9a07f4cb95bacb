' Builds a new PDF from the pages of several files listed in Data(1) and saves it to Data(2). A
' fresh GdPicture document receives, file by file in list order, a clone of every page of each
' source, which is loaded into a second document. The output page order therefore matches the
' input order. Missing or failing sources only produce warnings, and the merge goes on with the
' remaining files.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.IO
Imports GdPicture14
Imports pluginPDFtools.modCommon.LogMessageEnum

Module modPDFMergeFiles

    Friend Sub RunPDFMergeFilesNEW(Data() As String, orgData() As String)
        Dim _GdLicense As New GdPicture14.LicenseManager()

        'Set GdPicture license
        _GdLicense.RegisterKEY(modCommon.ReadSerial("GdPictureSDK_PDF"))

        Try
            LogMessage("--- Merging files into one PDF file ...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            '### START »WORKAROUND[CrLf] ###
            'Replace 'CRLF' splitter with '[CrLf]'
            Data(1) = Replace(Data(1), Chr(13) & Chr(10), "[CrLf]")
            '### END «WORKAROUND[CrLf] ###

            Using _GdPDF As New GdPicture14.GdPicturePDF
                With _GdPDF
                    .NewPDF()
                    ' The creator metadata combines the company, the license hive and the command
                    ' name taken from shared globals.
                    .SetCreator(gInfo.Company & " - " & gInfo.LicenseHive & " [" & gCommandName & "]")

                    ' The list is split on the "[CrLf]" marker produced above, using
                    ' CompareMethod.Text so the match ignores case; blank items, such as those
                    ' from trailing line breaks, are skipped.
                    For Each sFile As String In Split(Data(1), "[CrLf]", -1, CompareMethod.Text)
                        If sFile <> "" Then
                            If FileExists(sFile) = True Then
                                LogMessage(" • merging [" & sFile & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                                Using _GdPDF2 As New GdPicture14.GdPicturePDF
                                    Try
                                        With _GdPDF2
                                            ' A source that fails to load is skipped without a
                                            ' warning; only exceptions thrown while handling it
                                            ' are logged below.
                                            If .LoadFromFile(sFile, False) = GdPicture14.GdPictureStatus.OK Then
                                                ' Pages are cloned from 1 to GetPageCount and
                                                ' appended after the pages of earlier files; a
                                                ' 3-page file followed by a 2-page file yields 5
                                                ' pages.
                                                For n = 1 To .GetPageCount
                                                    _GdPDF.ClonePage(_GdPDF2, n)
                                                Next
                                            End If

                                            .CloseDocument()
                                        End With
                                    Catch ex As Exception
                                        ' Logged as a system warning so that one bad source does
                                        ' not stop the merge of the others.
                                        LogMessage(">>> WARNING: " & ex.Message, eSystemWarning, True)
                                    End Try
                                End Using
                            Else
                                LogMessage(">>> WARNING: file [" & sFile & "] not found!", eWarning, True)
                            End If
                        End If
                    Next

                    ' A failed save is logged with GetStat instead of throwing, so "--- Done"
                    ' still follows.
                    If .SaveToFile(Data(2)) = GdPicture14.GdPictureStatus.OK Then
                        LogMessage(" • merge completed, output saved to [" & Data(2) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Else
                        LogMessage(">>> ERROR in " & gCommandName & ": " & _GdPDF.GetStat.ToString, eError, True)
                    End If

                    .CloseDocument()
                End With
                LogMessage("--- Done", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
        End Try
    End Sub

End Module
