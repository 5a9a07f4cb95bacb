Imports System.IO
Imports Amazon.S3
Imports Amazon.S3.Model
Imports Xunit

''' <summary>
''' The S3 commands through their run modules against moto_server, reached through each command's own
''' service URL setting (Data(1)). Buckets are made and checked with the SDK directly.
''' </summary>
Public Class S3Tests

    Private Shared Function Client() As AmazonS3Client
        Return New AmazonS3Client(AccessKey, SecretKey, New AmazonS3Config With {.ServiceURL = MotoUrl, .ForcePathStyle = True})
    End Function

    Private Shared Function NewBucket(ParamArray keys() As String) As String
        Dim bucket As String = Unique("bucket")
        Using s3 = Client()
            s3.PutBucket(bucket)
            For Each key As String In keys
                s3.PutObject(New PutObjectRequest With {.BucketName = bucket, .Key = key, .ContentBody = "content of " & key})
            Next
        End Using
        Return bucket
    End Function

    Private Shared Function Keys(bucket As String) As String()
        Using s3 = Client()
            Return s3.ListObjects(bucket).S3Objects.Select(Function(o) o.Key).OrderBy(Function(k) k, StringComparer.Ordinal).ToArray()
        End Using
    End Function

    Private Shared Function Content(bucket As String, key As String) As String
        Using s3 = Client(), response = s3.GetObject(bucket, key), reader As New StreamReader(response.ResponseStream)
            Return reader.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub S3uploadStoresTheFileWithItsMetadata()
        Dim bucket As String = NewBucket()
        Dim file As String = Path.Combine(NewDir("s3upload"), "report.txt")
        System.IO.File.WriteAllText(file, "quarterly report")
        Using plugin = NewPlugin("S3upload")
            Dim meta As String = "owner" & pluginWebServices.modEncryption.MASTER_SEP_7 & "finance" & pluginWebServices.modEncryption.MASTER_SEP_M
            pluginWebServices.modS3upload.RunS3upload(Data(MotoUrl, AccessKey, SecretKey, bucket, "docs/report.txt", file, meta), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal("quarterly report", Content(bucket, "docs/report.txt"))
        Using s3 = Client()
            Assert.Equal("finance", s3.GetObjectMetadata(bucket, "docs/report.txt").Metadata("x-amz-meta-owner"))
        End Using
    End Sub

    <Fact>
    Public Sub S3uploadToAMissingBucketIsAnError()
        Dim file As String = Path.Combine(NewDir("s3nobucket"), "a.txt")
        System.IO.File.WriteAllText(file, "a")
        Using plugin = NewPlugin("S3upload")
            pluginWebServices.modS3upload.RunS3upload(Data(MotoUrl, AccessKey, SecretKey, Unique("nobucket"), "a.txt", file, ""), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in S3upload", ErrorMessage(plugin))
            Assert.Contains("bucket", ErrorMessage(plugin).ToLower())
        End Using
    End Sub

    <Fact>
    Public Sub S3listGivesDirectChildrenOrEverythingUnderThePrefix()
        Dim bucket As String = NewBucket("in/a.txt", "in/b.txt", "in/sub/", "in/sub/c.txt", "other.txt")
        Using plugin = NewPlugin("S3list")
            ' direct children only: no folder marker, nothing from in/sub/
            pluginWebServices.modS3list.RunS3list(Data(MotoUrl, AccessKey, SecretKey, bucket, "in", "files", "tbl", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim rows = plugin.RecordData.Rows.Cast(Of DataRow)()
            Assert.Equal({"in/a.txt", "in/b.txt"}, rows.Select(Function(r) r("colKey").ToString()).ToArray())
            Assert.Equal({"a.txt", "b.txt"}, rows.Select(Function(r) r("colFilename").ToString()).ToArray())
            Assert.All(rows, Sub(r) Assert.Equal("in/", r("colPath")))
            Assert.Equal(CDbl("content of in/a.txt".Length), rows.First()("colSize"))
            Assert.Equal("files", plugin.SettingsRuntime.Rows(0)("RecordDataName"))
            Assert.Equal("tbl", plugin.SettingsRuntime.Rows(0)("RecordDataTableName"))
            Assert.True(CBool(plugin.SettingsRuntime.Rows(0)("PostRecordData")))
        End Using
        Using plugin = NewPlugin("S3list")
            ' with all subfolders: the folder marker is a FOLDER row
            pluginWebServices.modS3list.RunS3list(Data(MotoUrl, AccessKey, SecretKey, bucket, "in/", "files", "", "1"), Nothing)
            Dim rows = plugin.RecordData.Rows.Cast(Of DataRow)()
            Assert.Equal({"in/a.txt", "in/b.txt", "in/sub/", "in/sub/c.txt"}, rows.Select(Function(r) r("colKey").ToString()).ToArray())
            Assert.Equal("FOLDER", rows.Single(Function(r) r("colKey").ToString() = "in/sub/")("colType"))
            Assert.Equal("in/sub/", rows.Single(Function(r) r("colKey").ToString() = "in/sub/c.txt")("colPath"))
        End Using
        Using plugin = NewPlugin("S3list")
            ' no prefix, with all subfolders: the whole bucket
            pluginWebServices.modS3list.RunS3list(Data(MotoUrl, AccessKey, SecretKey, bucket, "", "files", "", "1"), Nothing)
            Assert.Equal({"in/a.txt", "in/b.txt", "in/sub/", "in/sub/c.txt", "other.txt"}, plugin.RecordData.Rows.Cast(Of DataRow)().Select(Function(r) r("colKey").ToString()).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub S3copyKeepsTheSourceAndS3moveRemovesIt()
        Dim bucket As String = NewBucket("a.txt")
        Dim target As String = NewBucket()
        Using plugin = NewPlugin("S3copy")
            pluginWebServices.modS3copy.RunS3copy(Data(MotoUrl, AccessKey, SecretKey, bucket, "a.txt", target, "copy/a.txt"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Using plugin = NewPlugin("S3move")
            pluginWebServices.modS3move.RunS3move(Data(MotoUrl, AccessKey, SecretKey, bucket, "a.txt", target, "moved/a.txt"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Empty(Keys(bucket))
        Assert.Equal({"copy/a.txt", "moved/a.txt"}, Keys(target))
        Assert.Equal("content of a.txt", Content(target, "moved/a.txt"))
    End Sub

    <Fact>
    Public Sub S3moveOfAMissingObjectLeavesTheTargetUntouched()
        Dim bucket As String = NewBucket()
        Using plugin = NewPlugin("S3move")
            pluginWebServices.modS3move.RunS3move(Data(MotoUrl, AccessKey, SecretKey, bucket, "none.txt", bucket, "moved.txt"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains(">>> ERROR in S3move [copy]", ErrorMessage(plugin))
        End Using
        Assert.Empty(Keys(bucket))
    End Sub

    <Fact>
    Public Sub S3downloadWritesTheFileAndCanDeleteTheObject()
        Dim bucket As String = NewBucket("d/x.txt", "y.txt")
        Dim dir As String = NewDir("s3download")
        Dim target As String = Path.Combine(dir, "new", "x.txt")
        Using plugin = NewPlugin("S3download")
            ' creates the folder, keeps the object
            pluginWebServices.modS3download.RunS3download(Data(MotoUrl, AccessKey, SecretKey, bucket, "d/x.txt", target, "1", "", "1", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("content of d/x.txt", File.ReadAllText(target))
            ' overwrite off and the file exists: nothing is fetched
            File.WriteAllText(target, "local")
            pluginWebServices.modS3download.RunS3download(Data(MotoUrl, AccessKey, SecretKey, bucket, "d/x.txt", target, "0", "", "0", "1"), Nothing)
            Assert.Equal("local", File.ReadAllText(target))
            ' the source given as one path "service/bucket/key", deleted after the transfer
            pluginWebServices.modS3download.RunS3download(Data(MotoUrl, AccessKey, SecretKey, "", "", Path.Combine(dir, "y.txt"), "1", MotoUrl & "/" & bucket & "/y.txt", "0", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("content of y.txt", File.ReadAllText(Path.Combine(dir, "y.txt")))
        End Using
        Assert.Equal({"d/x.txt"}, Keys(bucket))
    End Sub

    <Fact>
    Public Sub S3deleteRemovesTheObject()
        Dim bucket As String = NewBucket("a.txt", "b.txt")
        Using plugin = NewPlugin("S3delete")
            pluginWebServices.modS3delete.RunS3delete(Data(MotoUrl, AccessKey, SecretKey, bucket, "a.txt"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Assert.Equal({"b.txt"}, Keys(bucket))
    End Sub

End Class
