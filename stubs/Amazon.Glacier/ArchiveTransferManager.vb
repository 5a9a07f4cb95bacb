' Stand-in for AWSSDK.Glacier's high-level transfer API (Amazon.Glacier.Transfer), done with the AmazonGlacierClient calls beside it.
Namespace Amazon.Glacier.Transfer

    Public Class UploadResult
        Public Property ArchiveId As String
    End Class

    Public Class DownloadOptions
        Public Property StreamTransferProgress As EventHandler(Of Amazon.Runtime.StreamTransferProgressArgs)
    End Class

    Public Class ArchiveTransferManager
        Implements IDisposable

        Private ReadOnly _client As AmazonGlacierClient

        Public Sub New(ByVal awsAccessKeyId As String, ByVal awsSecretAccessKey As String, ByVal region As Amazon.RegionEndpoint)
            _client = New AmazonGlacierClient(awsAccessKeyId, awsSecretAccessKey, region)
        End Sub

        Public Sub CreateVault(ByVal vaultName As String)
            _client.CreateVault(vaultName)
        End Sub

        Public Sub DeleteVault(ByVal vaultName As String)
            _client.DeleteVault(vaultName)
        End Sub

        Public Sub DeleteArchive(ByVal vaultName As String, ByVal archiveId As String)
            _client.DeleteArchive(vaultName, archiveId)
        End Sub

        Public Function Upload(ByVal vaultName As String, ByVal archiveDescription As String, ByVal filepath As String) As UploadResult
            Return New UploadResult With {.ArchiveId = _client.UploadArchive(vaultName, archiveDescription, IO.File.ReadAllBytes(filepath))}
        End Function

        ''' <summary>
        ''' Starts an archive-retrieval job, waits until Glacier reports it complete (polling DescribeJob, the
        ''' pause growing from 1 s to 60 s), then writes the job output to filePath, reporting progress.
        ''' </summary>
        Public Sub Download(ByVal vaultName As String, ByVal archiveId As String, ByVal filePath As String, ByVal options As DownloadOptions)
            Dim jobId As String = _client.InitiateJob(New Model.InitiateJobRequest With {
                .VaultName = vaultName, .JobParameters = New Model.JobParameters With {.Type = "archive-retrieval", .ArchiveId = archiveId}}).JobId
            Dim pause As Integer = 1000
            Do
                Dim job = _client.DescribeJob(New Model.DescribeJobRequest With {.VaultName = vaultName, .JobId = jobId})
                If job.Completed Then
                    If job.StatusCode <> "Succeeded" Then Throw New Amazon.Runtime.AmazonServiceException("Glacier job " & jobId & " " & job.StatusCode & ": " & job.StatusMessage)
                    Exit Do
                End If
                Threading.Thread.Sleep(pause)
                pause = Math.Min(pause * 2, 60000)
            Loop
            Using body As IO.Stream = _client.GetJobOutput(New Model.GetJobOutputRequest With {.VaultName = vaultName, .JobId = jobId}).Body,
                  file As IO.Stream = IO.File.Create(filePath)
                Dim buffer(81919) As Byte
                Dim total As Long = 0
                Do
                    Dim n As Integer = body.Read(buffer, 0, buffer.Length)
                    If n <= 0 Then Exit Do
                    file.Write(buffer, 0, n)
                    total += n
                    If options IsNot Nothing AndAlso options.StreamTransferProgress IsNot Nothing Then
                        options.StreamTransferProgress.Invoke(Me, New Amazon.Runtime.StreamTransferProgressArgs(n, total, -1))
                    End If
                Loop
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _client.Dispose()
        End Sub
    End Class

End Namespace
