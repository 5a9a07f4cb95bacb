Imports Xunit

''' <summary>
''' The RSSfeed trigger through modRSSfeed.TriggerRSSfeed on RSS and Atom feeds served on 127.0.0.1: the feed has
''' articles, has new articles (once, until the feed changes), has at least N, has none.
''' </summary>
Public Class RSSfeedTests

    <Fact>
    Public Sub RssFeedArticleConditions()
        WriteRss("news.xml", "a1", "a2")
        WriteRss("empty.xml")
        Using trigger As triggerRSSfeed.comClass = NewTrigger()
            Assert.True(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("news.xml", "FeedHasArticles", "RSS")), ErrorMessage(trigger))
            Assert.True(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("news.xml", "FeedHasNumArticles", "RSS", "2")))
            Assert.False(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("news.xml", "FeedHasNumArticles", "RSS", "3")))
            Assert.False(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("news.xml", "FeedHasNoArticles", "RSS")))
            Assert.True(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("empty.xml", "FeedHasNoArticles", "RSS")))
            Assert.False(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("empty.xml", "FeedHasArticles", "RSS")))
            Assert.Equal("", ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub RssNewArticlesFireOnceUntilTheFeedChanges()
        ForgetSeenArticles()
        WriteRss("news.xml", "a1", "a2")
        Using trigger As triggerRSSfeed.comClass = NewTrigger()
            Assert.True(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("news.xml", "FeedHasNewArticles", "RSS")), ErrorMessage(trigger))
            Assert.False(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("news.xml", "FeedHasNewArticles", "RSS")))
            WriteRss("news.xml", "a3", "a1", "a2")
            Assert.True(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("news.xml", "FeedHasNewArticles", "RSS")))
            Assert.False(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("news.xml", "FeedHasNewArticles", "RSS")))
        End Using
    End Sub

    <Fact>
    Public Sub AtomFeedArticlesAndNewArticles()
        ForgetSeenArticles()
        WriteAtom("feed.atom", "urn:e1", "urn:e2")
        Using trigger As triggerRSSfeed.comClass = NewTrigger()
            Assert.True(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("feed.atom", "FeedHasNumArticles", "ATOM", "2")), ErrorMessage(trigger))
            Assert.False(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("feed.atom", "FeedHasNoArticles", "ATOM")))
            Assert.True(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("feed.atom", "FeedHasNewArticles", "ATOM")))
            Assert.False(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("feed.atom", "FeedHasNewArticles", "ATOM")))
            WriteAtom("feed.atom", "urn:e3", "urn:e1", "urn:e2")
            Assert.True(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("feed.atom", "FeedHasNewArticles", "ATOM")))
            Assert.False(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("feed.atom", "FeedHasNewArticles", "ATOM")))
        End Using
    End Sub

    <Fact>
    Public Sub AFeedThatCannotBeReadIsLoggedAndDoesNotFire()
        Using trigger As triggerRSSfeed.comClass = NewTrigger()
            Assert.False(triggerRSSfeed.modRSSfeed.TriggerRSSfeed(Data("missing.xml", "FeedHasNoArticles", "RSS")))
            Assert.Contains("[Trigger RSSfeed] ERROR", ErrorMessage(trigger))
        End Using
    End Sub

    ''' <summary>
    ''' The setup dialog opens as the manager opens it (Properties); the fields are filled and Ok pressed, and the
    ''' data string comes back in SettingsRuntime's SetupData.
    ''' </summary>
    <Fact>
    Public Sub SetupFormReturnsTheDataItsFieldsProduce()
        Using trigger As triggerRSSfeed.comClass = NewTrigger()
            Dim timer As New Windows.Forms.Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim frm = TryCast(triggerRSSfeed.modCommon.myActiveForm, triggerRSSfeed.frmTriggerSetup)
                                       If frm Is Nothing OrElse Not frm.Visible Then Return
                                       timer.Stop()
                                       Assert.Equal("http://old.test/rss", frm.txtFeedAddress.Text)
                                       frm.txtFeedAddress.Text = "http://new.test/atom"
                                       frm.optFeedHasNewArticles.Checked = True
                                       frm.optATOM.Checked = True
                                       frm.cmdOk.PerformClick()
                                   End Sub
            timer.Start()
            trigger.Properties("RSSfeed|-5-|http://old.test/rss|-5-|FeedHasArticles|-5-|1|-5-|RSS")
            timer.Dispose()
            Assert.False(CBool(trigger.SettingsRuntime.Rows(0)("SetupCanceled")))
            Assert.Equal("RSSfeed|-5-|http://new.test/atom|-5-|FeedHasNewArticles|-5-|1|-5-|ATOM", trigger.SettingsRuntime.Rows(0)("SetupData").ToString())
        End Using
    End Sub

    ''' <summary>The engine loads only a registered trigger; without a licence key it stays unregistered.</summary>
    <Fact>
    Public Sub ComClassIsUnregisteredWithoutALicence()
        Using trigger As triggerRSSfeed.comClass = NewTrigger()
            trigger.Init()
            Assert.Equal("RSSfeed", trigger.Name)
            Assert.False(trigger.Registered)
            Assert.NotNull(trigger.TriggerImageSmall)
            Assert.NotNull(trigger.TriggerImageLarge)
        End Using
    End Sub

End Class
