Imports System.IO
Imports Amazon.Glacier
Imports Amazon.Glacier.Transfer

''' <summary>
''' Plays the engine's part as Trigger_EXTERNAL (032 modCommonDaemons.ExternalTrigger) does and prepares the run as Execute
''' does once the engine has found the trigger registered; tests call modAwsGlacier.TriggerAwsGlacier. Glacier
''' is the moto_server of .ci/services.d/moto.sh, which the Glacier stand-in, like the SDK, finds through
''' AWS_ENDPOINT_URL; moto completes a standard job about five seconds after it starts.
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "triggerAwsGlacier.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    Friend ReadOnly MotoUrl As String = If(Environment.GetEnvironmentVariable("AWS_ENDPOINT_URL"), "http://127.0.0.1:18063")
    Friend Const AccessKey As String = "testing"
    Friend Const SecretKey As String = "testing"
    Friend ReadOnly Region As String = Amazon.RegionEndpoint.USEast1.ToString()

    Friend Function NewTrigger() As triggerAwsGlacier.comClass
        If Environment.GetEnvironmentVariable("AWS_ENDPOINT_URL") Is Nothing Then Environment.SetEnvironmentVariable("AWS_ENDPOINT_URL", MotoUrl)
        Dim trigger As New triggerAwsGlacier.comClass
        trigger.Settings = Settings(LogDir)
        trigger.SettingsRuntime = SettingsRuntime()
        trigger.SettingsDB = SettingsDB()
        triggerAwsGlacier.modCommon.gErrorList = New Collection
        triggerAwsGlacier.modCommon.bInteractive = False
        triggerAwsGlacier.modCommon.gRecordData = New DataTable
        Return trigger
    End Function

    Friend Function ErrorMessage(trigger As triggerAwsGlacier.comClass) As String
        Return trigger.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>The setup data as frmTriggerSetup saves it: 0 name, 1 vault, 2 job, 3 region, 4 and 5 the keys, 6 the description filter.</summary>
    Friend Function Data(vault As String, jobId As String, Optional filter As String = "") As String()
        Return {"AwsGlacier", vault, jobId, Region, AccessKey, SecretKey, filter}
    End Function

    Private Function Client() As AmazonGlacierClient
        Return New AmazonGlacierClient(AccessKey, SecretKey, Amazon.RegionEndpoint.USEast1)
    End Function

    ''' <summary>A new vault holding one archive per description; returns the archive IDs.</summary>
    Friend Function NewVault(vault As String, ParamArray descriptions() As String) As List(Of String)
        Dim ids As New List(Of String)
        Dim file As String = Path.Combine(NewDir(Work, vault), "archive.bin")
        Using m As New ArchiveTransferManager(AccessKey, SecretKey, Amazon.RegionEndpoint.USEast1)
            m.CreateVault(vault)
            For Each d As String In descriptions
                IO.File.WriteAllText(file, "content of " & d)
                ids.Add(m.Upload(vault, d, file).ArchiveId)
            Next
        End Using
        Return ids
    End Function

    ''' <summary>Starts a job ("inventory-retrieval" or "archive-retrieval") and returns its ID.</summary>
    Friend Function StartJob(vault As String, type As String, Optional archiveId As String = Nothing) As String
        Using c = Client()
            Return c.InitiateJob(New Model.InitiateJobRequest With {.VaultName = vault, .JobParameters = New Model.JobParameters With {.Type = type, .ArchiveId = archiveId}}).JobId
        End Using
    End Function

    Friend Sub WaitForJob(vault As String, jobId As String)
        Using c = Client()
            For i As Integer = 1 To 60
                If c.DescribeJob(New Model.DescribeJobRequest With {.VaultName = vault, .JobId = jobId}).Completed Then Return
                Threading.Thread.Sleep(500)
            Next
        End Using
        Throw New TimeoutException("job " & jobId)
    End Sub

    Friend Function Unique(name As String) As String
        Return name & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

End Module
