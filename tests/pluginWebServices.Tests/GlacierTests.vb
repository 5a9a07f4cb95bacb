Imports System.IO
Imports Amazon.Glacier
Imports Amazon.Glacier.Transfer
Imports Xunit

''' <summary>
''' The Glacier commands through their run modules against moto_server (which completes a standard job
''' after about five seconds), the region taken from the command's region setting.
''' </summary>
Public Class GlacierTests

    Private Shared ReadOnly Region As String = Amazon.RegionEndpoint.USEast1.ToString()

    Private Shared Function Manager() As ArchiveTransferManager
        Return New ArchiveTransferManager(AccessKey, SecretKey, Amazon.RegionEndpoint.USEast1)
    End Function

    Private Shared Sub WaitForJob(vault As String, jobId As String)
        Using client As New AmazonGlacierClient(AccessKey, SecretKey, Amazon.RegionEndpoint.USEast1)
            For i As Integer = 1 To 60
                If client.DescribeJob(New Model.DescribeJobRequest With {.VaultName = vault, .JobId = jobId}).Completed Then Return
                Threading.Thread.Sleep(500)
            Next
        End Using
        Throw New TimeoutException("job " & jobId)
    End Sub

    <Fact>
    Public Sub VaultIsCreatedFilledEmptiedAndDeleted()
        Dim vault As String = Unique("vault")
        Dim file As String = Path.Combine(NewDir("glacierupload"), "archive.bin")
        IO.File.WriteAllText(file, "archive content")
        Using plugin = NewPlugin("AwsGlacierCreateVault")
            pluginWebServices.modAwsGlacierCreateVault.RunAwsGlacierCreateVault(Data(Region, AccessKey, SecretKey, vault), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))

            pluginWebServices.modCommon.gCommandName = "AwsGlacierUpload"
            Dim args As String() = Data(file, vault, Region, AccessKey, SecretKey, "<ArchiveID>")
            pluginWebServices.modAwsGlacierUpload.RunAwsGlacierUpload(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim archiveId As String = Variable(plugin, "<ArchiveID>")
            Assert.False(String.IsNullOrEmpty(archiveId))

            pluginWebServices.modCommon.gCommandName = "AwsGlacierDelete"
            pluginWebServices.modAwsGlacierDelete.RunAwsGlacierDelete(Data(archiveId, vault, Region, AccessKey, SecretKey), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))

            pluginWebServices.modCommon.gCommandName = "AwsGlacierDeleteVault"
            pluginWebServices.modAwsGlacierDeleteVault.RunAwsGlacierDeleteVault(Data(Region, AccessKey, SecretKey, vault), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))

            ' no vault any more: the upload fails
            pluginWebServices.modCommon.gCommandName = "AwsGlacierUpload"
            pluginWebServices.modAwsGlacierUpload.RunAwsGlacierUpload(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in AwsGlacierUpload", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub AnUnknownRegionStopsBeforeAnyCall()
        Using plugin = NewPlugin("AwsGlacierCreateVault")
            pluginWebServices.modAwsGlacierCreateVault.RunAwsGlacierCreateVault(Data("nowhere-1", AccessKey, SecretKey, Unique("vault")), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("Could not determine RegionEndpoint", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub JobRequestStartsAnInventoryAndLoadsItIntoARecordSet()
        Dim vault As String = Unique("vault")
        Dim dir As String = NewDir("glacierjob")
        Dim ids As New List(Of String)
        Using m = Manager()
            m.CreateVault(vault)
            For Each text As String In {"first", "second archive"}
                IO.File.WriteAllText(Path.Combine(dir, "in.bin"), text)
                ids.Add(m.Upload(vault, "desc " & text, Path.Combine(dir, "in.bin")).ArchiveId)
            Next
        End Using
        Using plugin = NewPlugin("AwsGlacierJobRequest")
            Dim request As String() = Data(vault, "", Region, AccessKey, SecretKey, "<JobID>", "Request", "", "", "inventory", "", "", "")
            pluginWebServices.modAwsGlacierJobRequest.RunAwsGlacierJobRequest(request, request)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim jobId As String = Variable(plugin, "<JobID>")
            Assert.False(String.IsNullOrEmpty(jobId))
            WaitForJob(vault, jobId)

            Dim output As String = Path.Combine(dir, "inventory.json")
            Dim download As String() = Data(vault, "", Region, AccessKey, SecretKey, "", "Download", jobId, output, "inventory", "", "archives", "list")
            pluginWebServices.modAwsGlacierJobRequest.RunAwsGlacierJobRequest(download, download)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Contains("ArchiveList", File.ReadAllText(output))
            Dim rows = plugin.RecordData.Rows.Cast(Of DataRow)().ToArray()
            Assert.Equal(ids.OrderBy(Function(i) i), rows.Select(Function(r) r("ArchiveId").ToString()).OrderBy(Function(i) i))
            Assert.Contains(rows, Function(r) r("ArchiveDescription").ToString() = "desc second archive" AndAlso r("Size").ToString() = "14")
            Assert.Equal("archives", plugin.SettingsRuntime.Rows(0)("RecordDataName"))
            Assert.Equal("list", plugin.SettingsRuntime.Rows(0)("RecordDataTableName"))
            Assert.True(CBool(plugin.SettingsRuntime.Rows(0)("PostRecordData")))
        End Using
    End Sub

    <Fact>
    Public Sub JobRequestDownloadsAnArchiveUploadedByRegionCode()
        Dim vault As String = Unique("vault")
        Dim dir As String = NewDir("glacierjobarchive")
        IO.File.WriteAllText(Path.Combine(dir, "in.bin"), "short")
        Using m = Manager()
            m.CreateVault(vault)
        End Using
        Using plugin = NewPlugin("AwsGlacierUpload")
            Dim upload As String() = Data(Path.Combine(dir, "in.bin"), vault, "us-east-1", AccessKey, SecretKey, "<ArchiveID>")
            pluginWebServices.modAwsGlacierUpload.RunAwsGlacierUpload(upload, upload)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim archiveId As String = Variable(plugin, "<ArchiveID>")

            pluginWebServices.modCommon.gCommandName = "AwsGlacierJobRequest"
            Dim request As String() = Data(vault, "", Region, AccessKey, SecretKey, "<JobID>", "Request", "", "", "archive", archiveId, "", "")
            pluginWebServices.modAwsGlacierJobRequest.RunAwsGlacierJobRequest(request, request)
            Dim jobId As String = Variable(plugin, "<JobID>")
            WaitForJob(vault, jobId)

            ' without OUTPUT the job output goes to a temp file
            Dim download As String() = Data(vault, "", Region, AccessKey, SecretKey, "", "Download", jobId, "", "archive", archiveId, "", "")
            pluginWebServices.modAwsGlacierJobRequest.RunAwsGlacierJobRequest(download, download)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            ' an OUTPUT file longer than the archive is replaced whole
            download(9) = Path.Combine(dir, "out.bin")
            IO.File.WriteAllText(download(9), "a much longer old content")
            pluginWebServices.modAwsGlacierJobRequest.RunAwsGlacierJobRequest(download, download)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("short", File.ReadAllText(download(9)))
        End Using
    End Sub

    <Fact>
    Public Sub DownloadRetrievesTheArchive()
        Dim vault As String = Unique("vault")
        Dim dir As String = NewDir("glacierdownload")
        Dim archiveId As String
        IO.File.WriteAllText(Path.Combine(dir, "in.bin"), "stored in the cold")
        Using m = Manager()
            m.CreateVault(vault)
            archiveId = m.Upload(vault, "cold", Path.Combine(dir, "in.bin")).ArchiveId
        End Using
        Using plugin = NewPlugin("AwsGlacierDownload")
            pluginWebServices.modAwsGlacierDownload.RunAwsGlacierDownload(Data(archiveId, Path.Combine(dir, "out.bin"), vault, Region, AccessKey, SecretKey), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("stored in the cold", File.ReadAllText(Path.Combine(dir, "out.bin")))
        End Using
    End Sub

End Class
