' Stand-in for a local Windows PowerShell host (System.Management.Automation.PowerShell): there is no PowerShell engine here, so Invoke refuses the script; quoting for scripts and an empty local runspace are real.
Imports System.Collections.ObjectModel

Namespace System.Management.Automation

    Public NotInheritable Class PowerShell
        Implements IDisposable

        Private ReadOnly _scripts As New List(Of String)

        Private Sub New()
        End Sub

        Public Shared Function Create() As PowerShell
            Return New PowerShell
        End Function

        Public ReadOnly Property Streams As New PSDataStreams

        Public Function AddScript(script As String) As PowerShell
            _scripts.Add(script)
            Return Me
        End Function

        Public Function Invoke() As Collection(Of PSObject)
            Throw New NotSupportedException("No PowerShell engine is available on this system to run the script.")
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public NotInheritable Class PSDataStreams
        Public ReadOnly Property [Error] As New List(Of ErrorRecord)
    End Class

    Partial Public Class PSObject
        Public ReadOnly Property BaseObject As Object
            Get
                Return Me
            End Get
        End Property
    End Class

End Namespace

Namespace System.Management.Automation.Language

    Public NotInheritable Class CodeGeneration
        ''' <summary>Doubles every single quote (also the typographic ones PowerShell accepts) for a '...' literal.</summary>
        Public Shared Function EscapeSingleQuotedStringContent(value As String) As String
            Dim s As New Text.StringBuilder
            For Each c As Char In value
                s.Append(c)
                If c = "'"c OrElse c = ChrW(&H2018) OrElse c = ChrW(&H2019) OrElse c = ChrW(&H201A) OrElse c = ChrW(&H201B) Then s.Append(c)
            Next
            Return s.ToString()
        End Function
    End Class

End Namespace

Namespace System.Management.Automation.Runspaces

    Partial Public NotInheritable Class RunspaceFactory
        ''' <summary>An empty local runspace.</summary>
        Public Shared Function CreateRunspace() As Runspace
            Return New Runspace(Nothing)
        End Function
    End Class

    Partial Public NotInheritable Class WSManConnectionInfo
        Public Sub New()
        End Sub
    End Class

End Namespace
