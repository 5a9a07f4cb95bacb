' Stand-in for nsoftware IPWorks Rss and Atom: a feed fetched and read with the framework's System.ServiceModel.Syndication.
Imports System.ServiceModel.Syndication
Imports System.Xml

Namespace nsoftware.IPWorks

    Public Class RSSItem
        ''' <summary>The item's guid element; empty without one.</summary>
        Public Property Guid As String = ""
    End Class

    Public Class AtomEntry
        ''' <summary>The entry's id element.</summary>
        Public Property Id As String = ""
    End Class

    ''' <summary>The settings and feed loading the Rss and Atom components share.</summary>
    Public MustInherit Class FeedComponent
        Implements IDisposable
        Private ReadOnly _config As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>"Name=Value" sets a setting, "Name" reads it back.</summary>
        Public Function Config(configurationString As String) As String
            Dim i As Integer = configurationString.IndexOf("="c)
            If i < 0 Then Return If(_config.ContainsKey(configurationString), _config(configurationString), "")
            _config(configurationString.Substring(0, i).Trim()) = configurationString.Substring(i + 1).Trim()
            Return ""
        End Function

        ''' <summary>Fetches the feed at url and reads it with the component's format; another format throws.</summary>
        Public Sub GetFeed(url As String)
            Dim formatter As SyndicationFeedFormatter = NewFormatter()
            Using reader As XmlReader = XmlReader.Create(url)
                formatter.ReadFrom(reader)
            End Using
            Load(formatter.Feed.Items)
        End Sub

        Protected MustOverride Function NewFormatter() As SyndicationFeedFormatter
        Protected MustOverride Sub Load(items As IEnumerable(Of SyndicationItem))

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>RSS 2.0 feeds.</summary>
    Public Class Rss
        Inherits FeedComponent
        Public ReadOnly Property Items As New List(Of RSSItem)

        Protected Overrides Function NewFormatter() As SyndicationFeedFormatter
            Return New Rss20FeedFormatter()
        End Function

        Protected Overrides Sub Load(feedItems As IEnumerable(Of SyndicationItem))
            Items.Clear()
            For Each item As SyndicationItem In feedItems
                Items.Add(New RSSItem With {.Guid = If(item.Id, "")})
            Next
        End Sub
    End Class

    ''' <summary>Atom 1.0 feeds.</summary>
    Public Class Atom
        Inherits FeedComponent
        Public ReadOnly Property Entries As New List(Of AtomEntry)

        Protected Overrides Function NewFormatter() As SyndicationFeedFormatter
            Return New Atom10FeedFormatter()
        End Function

        Protected Overrides Sub Load(feedItems As IEnumerable(Of SyndicationItem))
            Entries.Clear()
            For Each item As SyndicationItem In feedItems
                Entries.Add(New AtomEntry With {.Id = If(item.Id, "")})
            Next
        End Sub
    End Class

End Namespace
