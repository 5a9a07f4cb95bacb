' Removes every ampersand, the only character in CharsAll, from a name and returns what is left.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Diagnostics.Eventing.Reader
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports MindFusion.Diagramming
Imports GemBox.Spreadsheet

Partial Module modImport

    Private Function CorrectName(ByVal strName As String) As String
        Dim CharsAll As String
        'Building a list with the invalid characters
        CharsAll = "&"
        ' VB treats Nothing as equal to "", so a Nothing name also returns "".
        If strName = "" Then Return ""
CheckAgain:
        For Each chCheck As Char In strName
            If CharsAll.Contains(chCheck) Then
                strName = strName.Replace(chCheck, "")
                ' Replace drops every copy at once, then the scan restarts on the new string, so
                ' "A&B&C" becomes "ABC".
                GoTo CheckAgain
            End If
        Next
        Return strName
    End Function


End Module
