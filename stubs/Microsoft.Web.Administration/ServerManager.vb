' Stand-in for Microsoft.Web.Administration (IIS's configuration API, served by no registry): there is no IIS configuration store under xsp4, so reading it fails.
Imports System.Collections

Public Class ServerManager
    Implements IDisposable

    ''' <summary>IIS keeps the site configuration in applicationHost.config; xsp4 has none.</summary>
    Public Function GetWebConfiguration(ByVal siteName As String, ByVal virtualPath As String) As Configuration
        Throw New NotSupportedException("No IIS configuration store for site '" & siteName & "' (the application runs under xsp4).")
    End Function

    Public Sub CommitChanges()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class

Public Class Configuration

    Public Function GetSection(ByVal sectionPath As String) As ConfigurationSection
        Throw New NotSupportedException("No IIS configuration section " & sectionPath & ".")
    End Function

End Class

Public Class ConfigurationAttribute
    Public Property Value As Object
End Class

Public Class ConfigurationElement

    Private ReadOnly mAttributes As New Hashtable

    Public Function GetAttribute(ByVal name As String) As ConfigurationAttribute
        Return New ConfigurationAttribute With {.Value = mAttributes(name)}
    End Function

    Default Public Property Item(ByVal name As String) As Object
        Get
            Return mAttributes(name)
        End Get
        Set(ByVal value As Object)
            mAttributes(name) = value
        End Set
    End Property

End Class

Public Class ConfigurationElementCollection
    Inherits CollectionBase

    Public Function CreateElement(ByVal elementTagName As String) As ConfigurationElement
        Return New ConfigurationElement
    End Function

    Public Sub AddAt(ByVal index As Integer, ByVal element As ConfigurationElement)
        List.Insert(index, element)
    End Sub

End Class

Public Class ConfigurationSection

    Private ReadOnly mCollection As New ConfigurationElementCollection

    Public Function GetCollection() As ConfigurationElementCollection
        Return mCollection
    End Function

End Class
