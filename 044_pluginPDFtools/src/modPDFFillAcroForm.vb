' Fills named AcroForm fields in a PDF with values from Data(3), optionally flattens them, and
' saves the result to Data(2). One GdPicture document stays open while every field entry is
' matched against every form field's title, and it is saved once at the end.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.IO
Imports System.Runtime.InteropServices
Imports GdPicture14
Imports pluginPDFtools.modCommon.LogMessageEnum

Module modPDFFillAcroForm

    Friend Sub RunPDFFillAcroForm(Data() As String, orgData() As String)
        Dim _GdLicense As New GdPicture14.LicenseManager()

        'Set GdPicture license
        _GdLicense.RegisterKEY(modCommon.ReadSerial("GdPictureSDK_PDF"))

        'Data(1)=Source File Name(PDF)
        'Data(2)=Destination File Name (PDF)
        'Data(3)=Fields
        'Data(4)=Flatten (PDF Only)

        'Flatten (PDF Only)
        If Data(4) = "" Then Data(4) = "1"

        ' Because an empty flatten flag was turned into "1" just above, flattening is on unless
        ' the caller passes some other value.
        Try
            LogMessage("--- Fill in form of PDF file [" & Data(1) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            If Data(4) = "1" Then LogMessage(" • flatten forms fields is enabled", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            Using _GdPDF As New GdPicture14.GdPicturePDF
                _GdPDF.LoadFromFile(Data(1), False)

                ' Data(3) holds entries separated by MASTER_SEP_A, each a title and a value joined
                ' by MASTER_SEP_4; for example, Name + MASTER_SEP_4 + John sets the field titled
                ' Name to John. Empty entries are skipped.
                For Each sTmp1 As String In Split(Data(3), MASTER_SEP_A, -1, CompareMethod.Text)
                    If sTmp1 <> "" Then
                        ' Entries with an empty title or an empty value are ignored, so this
                        ' command never clears a field.
                        If Split(sTmp1, MASTER_SEP_4, -1, CompareMethod.Text)(0) <> "" And Split(sTmp1, MASTER_SEP_4, -1, CompareMethod.Text)(1) <> "" Then
                            ' Every form field is scanned and the loop does not stop at a match,
                            ' so all fields sharing the title receive the value.
                            For nx As Integer = 0 To _GdPDF.GetFormFieldsCount - 1
                                If _GdPDF.GetFormFieldTitle(_GdPDF.GetFormFieldId(nx)) = Split(sTmp1, MASTER_SEP_4, -1, CompareMethod.Text)(0) Then
                                    _GdPDF.SetFormFieldValue(_GdPDF.GetFormFieldId(nx), Split(sTmp1, MASTER_SEP_4, -1, CompareMethod.Text)(1))

                                    LogMessage(Split(sTmp1, MASTER_SEP_4, -1, CompareMethod.Text)(0) & " = " & Split(sTmp1, MASTER_SEP_4, -1, CompareMethod.Text)(1), eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                End If
                            Next
                        End If
                    End If
                Next

                ' Flattening runs only after all values are set, so the filled-in values are what
                ' end up in the flattened page content.
                If Data(4) = "1" Then _GdPDF.FlattenFormFields()

                ' A failed save is logged with GetStat instead of throwing, so "--- Done" is still
                ' logged afterwards.
                If _GdPDF.SaveToFile(Data(2)) <> GdPicture14.GdPictureStatus.OK Then
                    LogMessage(">>> ERROR in " & gCommandName & ": " & _GdPDF.GetStat.ToString, eError, True)
                End If

                _GdPDF.CloseDocument()
            End Using
            LogMessage("--- Done", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
        End Try
    End Sub

End Module
