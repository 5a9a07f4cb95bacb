Imports Xunit

''' <summary>
''' The AwsGlacier trigger through modAwsGlacier.TriggerAwsGlacier against moto_server: it fires once the job
''' has completed, tells the engine the job's type (GlacierType) and, for an inventory, hands the vault's
''' archives to the workflow as the "_AWS_GLACIER_" record set, filtered by their description.
''' </summary>
Public Class AwsGlacierTests

    <Fact>
    Public Sub CompletedInventoryJobFiresWithTheArchiveList()
        Dim vault As String = Unique("inventory")
        Dim ids As List(Of String) = NewVault(vault, "invoice 2024-01", "invoice 2024-02", "photo")
        Dim jobId As String = StartJob(vault, "inventory-retrieval")
        Using trigger As triggerAwsGlacier.comClass = NewTrigger()
            ' Still running: no fire, nothing handed on.
            Assert.False(triggerAwsGlacier.modAwsGlacier.TriggerAwsGlacier(Data(vault, jobId)), ErrorMessage(trigger))
            Assert.False(CBool(trigger.SettingsRuntime.Rows(0)("PostRecordData")))

            WaitForJob(vault, jobId)
            Assert.True(triggerAwsGlacier.modAwsGlacier.TriggerAwsGlacier(Data(vault, jobId)), ErrorMessage(trigger))
            Assert.Equal("InventoryRetrieval", trigger.GlacierType)
            Assert.Equal("_AWS_GLACIER_", trigger.SettingsRuntime.Rows(0)("RecordDataName"))
            Assert.True(CBool(trigger.SettingsRuntime.Rows(0)("PostRecordData")))
            Dim rows = trigger.RecordData.Rows.Cast(Of DataRow)().ToArray()
            Assert.Equal(ids.OrderBy(Function(i) i), rows.Select(Function(r) r("ArchiveId").ToString()).OrderBy(Function(i) i))
            Assert.Contains(rows, Function(r) r("ArchiveDescription").ToString() = "photo" AndAlso r("Size").ToString() = "16")

            ' The description filter keeps the matching archives only.
            Assert.True(triggerAwsGlacier.modAwsGlacier.TriggerAwsGlacier(Data(vault, jobId, "^invoice")))
            Assert.Equal({"invoice 2024-01", "invoice 2024-02"}, trigger.RecordData.Rows.Cast(Of DataRow)().Select(Function(r) r("ArchiveDescription").ToString()).OrderBy(Function(d) d))
            Assert.Equal("", ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub CompletedArchiveJobFiresWithoutARecordSet()
        Dim vault As String = Unique("archive")
        Dim ids As List(Of String) = NewVault(vault, "backup")
        Dim jobId As String = StartJob(vault, "archive-retrieval", ids(0))
        WaitForJob(vault, jobId)
        Using trigger As triggerAwsGlacier.comClass = NewTrigger()
            Assert.True(triggerAwsGlacier.modAwsGlacier.TriggerAwsGlacier(Data(vault, jobId)), ErrorMessage(trigger))
            Assert.Equal("ArchiveRetrieval", trigger.GlacierType)
            Assert.False(CBool(trigger.SettingsRuntime.Rows(0)("PostRecordData")))
            Assert.Equal("", ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub UnknownRegionOrJobIsLoggedAndDoesNotFire()
        Dim vault As String = Unique("errors")
        NewVault(vault, "backup")
        Using trigger As triggerAwsGlacier.comClass = NewTrigger()
            Dim wrongRegion As String() = Data(vault, "nosuchjob")
            wrongRegion(3) = "Atlantis"
            Assert.False(triggerAwsGlacier.modAwsGlacier.TriggerAwsGlacier(wrongRegion))
            Assert.Contains("Region Endpoint could not be determined! [Atlantis]", ErrorMessage(trigger))
            Assert.False(triggerAwsGlacier.modAwsGlacier.TriggerAwsGlacier(Data(vault, "nosuchjob")))
            Assert.Equal(2, ErrorMessage(trigger).Split({vbCrLf}, StringSplitOptions.None).Length)
        End Using
    End Sub

End Class
