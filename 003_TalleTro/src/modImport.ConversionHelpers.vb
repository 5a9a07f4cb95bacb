' Converts legacy import data into the current format and prunes what the import brought in. Most
' helpers are pure string transforms: they remap comment colour codes, rename a tag in command
' data, rejoin split command fields and scale diagram coordinates. CleanupVariables works on the
' shared globals gVariables, gVariablesShared, gVarGroups and gWorkflows, and drives frmImport's
' progress bar. It searches command data for references, so with no workflow commands loaded every
' non-user variable is removed.
Imports TalleTro.clsWorkflow
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Security.Cryptography.X509Certificates
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports TalleTro.CommandFactory
Imports System.Data.Common
Imports System.Runtime.CompilerServices
Imports Microsoft.SqlServer
Imports MindFusion.Common


Partial Module modImport


    ''' <summary>
    ''' Maps colour code strings onto new values, for example "0" gives 4 and "4" gives 1.
    ''' </summary>
    Private Function ConvertCommentColor(ByVal strColor As String) As Short
        Select Case strColor
            Case "0"
                Return 4
            Case "1"
                Return 0
            Case "2"
                Return 3
            Case "3"
                Return 2
            Case "4"
                Return 1
            ' Any other input reaches the end of the function and yields Short's default value, 0.
            Case Else

        End Select
    End Function

    Private Function CommandInterpreter(ByVal strData As String) As String

        Try

            ' The pattern cannot cross line breaks and the greedy first group backtracks to the
            ' last match, so only the last "<FileLastModified>" on each line is renamed, as in
            ' "a<FileLastModified>b" becoming "a<FileLastWritten>b". Regex errors are swallowed
            ' and the input is returned unchanged.
            strData = Regex.Replace(strData, "(.*\<)FileLastModified(\>.*)", "$1FileLastWritten$2", RegexOptions.IgnoreCase)

        Catch ex As Exception

        End Try

        'Return justified data...
        Return strData
    End Function

    ''' <summary>
    ''' Any exception from the name lookup counts as the variable being absent.
    ''' </summary>
    Private Function varExists(ByVal strName As String) As Boolean
        Try
            Dim SearchName As String
            SearchName = gVariables(strName).varName
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes imported variables that no workflow command references, then drops groups left
    ''' without members. The match is a plain substring test, so a variable named "X" survives if
    ''' any command data contains "X" anywhere.
    ''' </summary>
    Friend Sub CleanupVariables()

        Dim varObj As New clsVariable

        frmImport.tsProgress.Visible = True
        LogImport("Processing variables...")
        frmImport.tsProgress.Maximum = gVariables.Count

        ' The collections are 1-based, and iterating backward lets Remove(i) run without shifting
        ' items not yet visited.
        For i = gVariables.Count To 1 Step -1

            ' Variables in this group are always kept, even when nothing references them.
            If gVariables.Item(i).varGroup <> "User Defined Variables" Then

                Dim bEmpty As Boolean = True
                For Each workflow As clsWorkflow In gWorkflows

                    'Search variable name within workflow commands...
                    For j As Integer = 1 To workflow.CommandsCounter
                        If workflow.Commands(j).Data <> "" Then
                            If workflow.Commands(j).Data.Contains(gVariables.Item(i).varName) Then
                                bEmpty = False
                                Exit For
                            End If
                        End If
                    Next

                    ' Stops scanning further workflows once one reference is found.
                    If Not bEmpty Then Exit For
                Next

                If bEmpty Then
                    gVariables.Remove(i)
                End If

            End If

            ' The bar advances once per variable, kept or removed, so it reaches Maximum.
            frmImport.tsProgress.Value += 1
            MainDoEvents()
            ' On abort the bar stays visible and the shared and group passes are skipped.
            If frmImport.bAbort Then Exit Sub
        Next

        frmImport.tsProgress.Value = 0
        LogImport("Processing shared variables...")
        frmImport.tsProgress.Maximum = gVariablesShared.Count

        For i = gVariablesShared.Count To 1 Step -1

            If gVariablesShared.Item(i).varGroup <> "Shared User Defined Variables" Then

                Dim bEmpty As Boolean = True
                For Each workflow As clsWorkflow In gWorkflows

                    'Search variable name within workflow commands...
                    For j As Integer = 1 To workflow.CommandsCounter
                        If workflow.Commands(j).Data <> "" Then
                            If workflow.Commands(j).Data.Contains(gVariablesShared.Item(i).varName) Then
                                bEmpty = False
                                Exit For
                            End If
                        End If
                    Next

                    If Not bEmpty Then Exit For
                Next

                If bEmpty Then

                    gVariablesShared.Remove(i)
                End If

            End If

            frmImport.tsProgress.Value += 1
            MainDoEvents()
            If frmImport.bAbort Then Exit Sub
        Next

        frmImport.tsProgress.Value = 0
        frmImport.tsProgress.Visible = False

        ' After this, every non-DEFAULT group has no members, so the pass below removes them all.
        If frmImport.optVarDefault.Checked Then
            For Each variable As clsVariable In gVariables
                variable.varGroup = "DEFAULT"
            Next

            For Each variable As clsVariable In gVariablesShared
                variable.varGroup = "DEFAULT"
            Next
        End If

        LogImport("Processing variable groups...")

        Dim bFound As Boolean
' Removing from gVarGroups inside its own For Each would break the enumerator. After each removal
' the scan restarts here, and it ends when a full pass removes nothing.
bloop:
        For Each group As clsGroups In gVarGroups

            If group.varName <> "DEFAULT" Then

                'Search for local variables
                bFound = True
                For Each variable As clsVariable In gVariables
                    If variable.varGroup = group.varName Then
                        bFound = False
                        Exit For
                    End If
                Next

                'Search for shared variables
                For Each variable As clsVariable In gVariablesShared
                    If variable.varGroup = group.varName Then
                        bFound = False
                        Exit For
                    End If
                Next

                If bFound Then

                    For i As Integer = 1 To gVarGroups.Count
                        If gVarGroups.Item(i).varName = group.varName Then
                            gVarGroups.Remove(i)
                            GoTo bloop
                        End If
                    Next
                End If
            End If

        Next
        Exit Sub

    End Sub

    ''' <summary>
    ''' Element 0 is skipped and the rest are joined; {"cmd","a","b"} gives "a]|[b". With fewer than
    ''' two elements, Substring gets a negative length and throws, so the function returns "".
    ''' </summary>
    Private Function InitNewCommands(ByVal strCommandData() As String) As String

        '-------------------------------------------------------------------------------
        ' Routine :    InitNewCommands(strCommandData)
        ' Desc    :    Join command data after the first element with "]|["..
        '-------------------------------------------------------------------------------
        Try

            Dim newCommand = ""


            For i As Integer = 1 To strCommandData.Length - 1
                newCommand += strCommandData(i) + "]|["
            Next

            ' Trims the separator appended after the last element.
            Return newCommand.Substring(0, newCommand.Length - 3)


        Catch ex As Exception
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Works exactly like InitNewCommands but uses "}|{", so {"cmd","a","b"} gives "a}|{b".
    ''' </summary>
    Private Function InitNewCommandsSub(ByVal strCommandData() As String) As String

        '-------------------------------------------------------------------------------
        ' Routine :    InitNewCommandsSub(strCommandData)
        ' Desc    :    Join command data after the first element with "}|{"..
        '-------------------------------------------------------------------------------
        Try

            Dim newCommand = ""


            For i As Integer = 1 To strCommandData.Length - 1
                newCommand += strCommandData(i) + "}|{"
            Next

            Return newCommand.Substring(0, newCommand.Length - 3)


        Catch ex As Exception
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Each ":"-separated node has the form "name#x#y"; x and y are divided by 3.2 and truncated.
    ''' For example, "A#320#100" becomes "A#100#31#:". Any fields after y are dropped. A non-integer
    ''' coordinate throws to the caller, since nothing here catches it.
    ''' </summary>
    Private Function ConvertDiagram(ByVal strDiagram As String) As String

        Dim diagramNodes = strDiagram.Split(":")
        Dim newDiagramNodes As String = ""
        For Each node In diagramNodes
            If node <> "" Then
                newDiagramNodes += node.Split("#")(0) + "#"
                newDiagramNodes += Int(Integer.Parse(node.Split("#")(1)) / 3.2).ToString + "#"
                newDiagramNodes += Int(Integer.Parse(node.Split("#")(2)) / 3.2).ToString + "#"

                newDiagramNodes += ":"
            End If
        Next

        Return newDiagramNodes
    End Function


End Module
