' Runs four S3 commands (copy, delete, download and list) from a string array Data. In each,
' Data(1) is either an http(s) service URL or a region name, and Data(2) and Data(3) are the
' credentials. Each command builds a short-lived AmazonS3Client from one of two sources: an
' AmazonS3Config with ServiceURL set, or a RegionEndpoint found by scanning all regions. It sends
' its requests and disposes the client. Progress goes to LogMessage, gated by the AutoLog flag in
' gSettingsRuntime row 0, and every exception is caught and logged with gCommandName instead of
' being rethrown. The list command also fills the shared gRecordData table and sets
' RecordDataName, RecordDataTableName and PostRecordData in gSettingsRuntime, and no command reads
' orgData.
Option Explicit On

Imports Amazon.S3
Imports Amazon.S3.Model
Imports System.IO
Imports System.Text.RegularExpressions

Module modS3copy

    ''' <summary>
    ''' Both bucket/key pairs go into one CopyObjectRequest, so source and destination are reached
    ''' through a single client, meaning one endpoint and one set of credentials.
    ''' </summary>
    Friend Sub RunS3copy(ByVal Data() As String, ByVal orgData() As String)

        'Copies a source document inside an S3 bucket to a destination document
        'Data(1) - (String) Service URL/Region
        'Data(2) - (String) Access key ID
        'Data(3) - (String) Secret access key
        'Data(4) - (String) Source bucket name
        'Data(5) - (String) Source Key
        'Data(6) - (String) Destination bucket name
        'Data(7) - (String) Destination Key

        Try

            LogMessage("-- Copying object [" & Data(4) & "/" & Data(5) & "] to [" & Data(6) & "/" & Data(7) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage(" • service URL: " & Data(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            Dim AmazonS3Config = New AmazonS3Config
            Dim regionEndPoint As Amazon.RegionEndpoint = Nothing
            ' The test is case-sensitive and matches both "http" and "https", so any other value,
            ' including an upper-case "HTTP..." URL, is treated as a region name in the Else
            ' branch.
            If Data(1).StartsWith("http") Then
                AmazonS3Config.ServiceURL = Data(1)
                ' The client exists only for this one request, and Using disposes it even when
                ' CopyObject throws.
                Using gClientS3 As New Amazon.S3.AmazonS3Client(Data(2), Data(3), AmazonS3Config)
                    Dim copyRequest As New CopyObjectRequest With {.SourceBucket = Data(4), .DestinationBucket = Data(6), .SourceKey = Data(5), .DestinationKey = Data(7)}
                    gClientS3.CopyObject(copyRequest)
                End Using
            Else
                ' The match is exact and case-sensitive against each region's ToString text or system name.
                For Each tRegion In Amazon.RegionEndpoint.EnumerableAllRegions
                    If tRegion.ToString = Data(1) OrElse tRegion.SystemName = Data(1) Then
                        regionEndPoint = tRegion
                        Exit For
                    End If
                Next

                ' regionEndPoint is passed on whether or not the loop found a match, because
                ' nothing between the loop and this line checks it.
                Using gClientS3 As New Amazon.S3.AmazonS3Client(Data(2), Data(3), regionEndPoint)
                    Dim copyRequest As New CopyObjectRequest With {.SourceBucket = Data(4), .DestinationBucket = Data(6), .SourceKey = Data(5), .DestinationKey = Data(7)}
                    gClientS3.CopyObject(copyRequest)
                End Using
            End If

            ' These messages are reached only when CopyObject returned without throwing, since any
            ' failure jumps straight to the Catch.
            LogMessage(" • successfully copied document", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

        Catch ex As Exception
            ' Errors pass True as the log flag, so they are written regardless of the AutoLog
            ' setting.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module

Module modS3delete

    ''' <summary>
    ''' Follows the same connect-request-dispose pattern as RunS3copy, with a single
    ''' DeleteObjectRequest built from Data(4) and Data(5).
    ''' </summary>
    Friend Sub RunS3delete(ByVal Data() As String, ByVal orgData() As String)

        'Deletes an object in an S3 bucket
        'Data(1) - (String) Service URL/Region
        'Data(2) - (String) Access key ID
        'Data(3) - (String) Secret access key
        'Data(4) - (String) Bucket name
        'Data(5) - (String) Key

        Try

            LogMessage("-- Deleting object [" & Data(5) & "] from [" & Data(4) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage(" • service URL: " & Data(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            Dim AmazonS3Config = New AmazonS3Config
            Dim regionEndPoint As Amazon.RegionEndpoint = Nothing
            If Data(1).StartsWith("http") Then
                AmazonS3Config.ServiceURL = Data(1)
                Using gClientS3 As New Amazon.S3.AmazonS3Client(Data(2), Data(3), AmazonS3Config)
                    Dim deleteRequest As New DeleteObjectRequest With {.BucketName = Data(4), .Key = Data(5)}
                    gClientS3.DeleteObject(deleteRequest)
                End Using
            Else
                ' Same lookup as in RunS3copy: the first region whose ToString text or SystemName
                ' equals Data(1) exactly wins.
                For Each tRegion In Amazon.RegionEndpoint.EnumerableAllRegions
                    If tRegion.ToString = Data(1) OrElse tRegion.SystemName = Data(1) Then
                        regionEndPoint = tRegion
                        Exit For
                    End If
                Next

                Using gClientS3 As New Amazon.S3.AmazonS3Client(Data(2), Data(3), regionEndPoint)
                    Dim deleteRequest As New DeleteObjectRequest With {.BucketName = Data(4), .Key = Data(5)}
                    gClientS3.DeleteObject(deleteRequest)
                End Using
            End If

            ' Reached only when DeleteObject returned without throwing.
            LogMessage(" • successfully deleted object", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module

Module modS3download

    ''' <summary>
    ''' Resolves the service, bucket and key first, then runs the local directory and overwrite
    ''' checks, then downloads, then optionally deletes the object. The delete happens only after
    ''' the file write has returned, so an object is never removed when the download itself threw.
    ''' </summary>
    Friend Sub RunS3download(ByVal Data() As String, ByVal orgData() As String)

        'Downloads a file from S3 to a local file
        'Data(1) - (String) Service URL/Region
        'Data(2) - (String) Access key ID
        'Data(3) - (String) Secret access key
        'Data(4) - (String) Bucket name
        'Data(5) - (String) Key
        'Data(6) - (String) Path/name of local destination file
        'Data(7) - (String) Overwrite yes/no (1/0)
        'Data(8) - (String) Path/name of source file (optionally used instead of 'Data(4)' + 'Data(5)'
        'Data(9) - (String) Create path for file yes/no (1/0)
        'Data(10) - (String) Delete Document from S3 after successful transfer (1/0)

        Try

            ' These defaults hold unless Data(8) is non-empty, in which case all three are
            ' re-derived from Data(8) below.
            Dim aService As String = Data(1)
            Dim aBucket As String = Data(4)
            Dim aKey As String = Data(5)

            If Data(8) = "" Then
                'use Data(4) & Data(5)
                LogMessage("-- Downloading object [" & Data(5) & "] from [" & Data(4) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                LogMessage(" • service URL: " & Data(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Else
                'Data(8) is used, so overwrite the defaults set above
                LogMessage("-- Downloading object [" & Data(8) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                ' The prefix test ignores case through ToUpper, but the patterns below are
                ' case-sensitive, and Regex.Replace returns its input unchanged when a pattern
                ' does not match.
                If Data(8).ToUpper.StartsWith("HTTP") Then
                    aService = Regex.Replace(Data(8), "(^https*://[^/]+).+", "$1")
                    ' Same input: group 2 is the first path segment, so aBucket becomes "bkt", and
                    ' ".*" discards everything after it.
                    aBucket = Regex.Replace(Data(8), "(^https*://[^/]+)/([^/]+).*", "$2")
                    ' Same input: group 3 takes everything after the bucket segment, so aKey
                    ' becomes "a/b.txt" with its inner slashes kept.
                    aKey = Regex.Replace(Data(8), "(^https*://[^/]+)/([^/]+)/(.*)", "$3")
                Else
                    ' The non-URL form is "service/bucket/key": "us-east-1/bkt/a/b.txt" gives
                    ' "us-east-1", "bkt" and "a/b.txt", because only the first two segments
                    ' exclude "/".
                    aService = Regex.Replace(Data(8), "^([^/]+)/([^/]+)/(.+)", "$1")
                    aBucket = Regex.Replace(Data(8), "^([^/]+)/([^/]+)/(.+)", "$2")
                    aKey = Regex.Replace(Data(8), "^([^/]+)/([^/]+)/(.+)", "$3")
                End If
            End If

            ' Only "1" creates the parent directory of the destination file, and any other value
            ' leaves a missing directory to fail at write time.
            If Data(9) = "1" Then
                If Not DirectoryExists(Path.GetDirectoryName(Data(6))) Then
                    Directory.CreateDirectory(Path.GetDirectoryName(Data(6)))
                    LogMessage(" • created directory [" & Path.GetDirectoryName(Data(6)) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End If
            End If

            ' Only "0" blocks an existing file, so an empty or any other value lets the download
            ' overwrite it.
            If Data(7) = "0" Then
                If FileExists(Data(6)) Then
                    LogMessage(">>> WARNING: Destination file [" & Data(6) & "] exists and OVERWRITE=off. Download aborted!", LogMessageEnum.eWarning, True)
                    ' Leaves before any client is created, so no S3 request is made and no "--
                    ' Done" is logged.
                    Exit Sub
                End If
            End If

            Dim AmazonS3Config = New AmazonS3Config
            Dim regionEndPoint As Amazon.RegionEndpoint = Nothing
            ' The branch is chosen from Data(1), not from aService. aService is therefore used
            ' only when Data(1) is a URL, and the region branch always resolves its region from
            ' Data(1).
            If Data(1).StartsWith("http") Then
                AmazonS3Config.ServiceURL = aService
                Using gClientS3 As New Amazon.S3.AmazonS3Client(Data(2), Data(3), AmazonS3Config)
                    Dim gRequestS3 As New GetObjectRequest With {.BucketName = aBucket, .Key = aKey}
                    Using gReceiveS3 As GetObjectResponse = gClientS3.GetObject(gRequestS3)
                        ' The second argument is the append flag, so False makes the file be
                        ' created or replaced rather than extended.
                        gReceiveS3.WriteResponseStreamToFile(Data(6), False)
                    End Using
                    ' The delete reuses the same client and the resolved bucket and key. It runs
                    ' only after GetObject and the file write returned without an exception.
                    If Data(10) = "1" Then
                        Dim deleteRequest As New DeleteObjectRequest With {.BucketName = aBucket, .Key = aKey}
                        gClientS3.DeleteObject(deleteRequest)
                        ' The log names the object the way the caller supplied it: the Data(8)
                        ' path if one was given, otherwise the bare key.
                        If Data(8) <> "" Then
                            LogMessage(" • deleted object [" & Data(8) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        Else
                            LogMessage(" • deleted object [" & Data(5) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If
                    End If
                End Using
            Else
                ' Same exact-text region match as the other commands. Unlike the URL branch, the
                ' region here comes from Data(1), never from a service part parsed out of Data(8).
                For Each tRegion In Amazon.RegionEndpoint.EnumerableAllRegions
                    If tRegion.ToString = Data(1) OrElse tRegion.SystemName = Data(1) Then
                        regionEndPoint = tRegion
                        Exit For
                    End If
                Next

                Using gClientS3 As New Amazon.S3.AmazonS3Client(Data(2), Data(3), regionEndPoint)
                    Dim gRequestS3 As New GetObjectRequest With {.BucketName = aBucket, .Key = aKey}
                    Using gReceiveS3 As GetObjectResponse = gClientS3.GetObject(gRequestS3)
                        gReceiveS3.WriteResponseStreamToFile(Data(6), False)
                    End Using
                    If Data(10) = "1" Then
                        Dim deleteRequest As New DeleteObjectRequest With {.BucketName = aBucket, .Key = aKey}
                        gClientS3.DeleteObject(deleteRequest)
                        If Data(8) <> "" Then
                            LogMessage(" • deleted object [" & Data(8) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        Else
                            LogMessage(" • deleted object [" & Data(5) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If
                    End If
                End Using
            End If

            ' Checks the local file as the final result rather than trusting the calls above, and
            ' logs an error when it is missing.
            If FileExists(Data(6)) Then
                LogMessage(" • successfully downloaded object to [" & Data(6) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Else
                LogMessage(">>> ERROR in " & gCommandName & ": object not downloaded!", LogMessageEnum.eError, True)
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module

Module modS3list

    ''' <summary>
    ''' Lists every object under the prefix, page by page, into a fresh gRecordData table. It keeps
    ''' either all of them or only the direct children of the prefix, then flags the table through
    ''' gSettingsRuntime for later use.
    ''' </summary>
    Friend Sub RunS3list(ByVal Data() As String, ByVal orgData() As String)

        'Retrieves a list of S3 objects
        'Data(1) - (String) Service URL/Region
        'Data(2) - (String) Access key ID
        'Data(3) - (String) Secret access key
        'Data(4) - (String) Bucket name
        'Data(5) - (String) Prefix
        'Data(6) - (String) Save list to RecordDataName
        'Data(7) - (String) Save list to RecordDataTableName
        'Data(8) - (String) Include all subfolders yes/no (1/0)

        Try

            ' A non-empty prefix always ends in "/", and an empty prefix stays empty. The
            ' direct-children test below compares folders against this value.
            If Data(5) <> "" AndAlso Regex.IsMatch(Data(5), ".*/$") = False Then Data(5) &= "/"
            ' An empty value defaults to "0", direct children only. Any value other than "1" or
            ' "0" makes the filter below reject every object, which leaves the table empty.
            If Data(8) = "" Then Data(8) = "0"

            LogMessage("-- Retrieving objectlist from [" & Data(4) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage(" • service URL: " & Data(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            If Data(5) <> "" Then
                LogMessage(" • prefix: " & Data(5), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If
            ' RecordDataName is always overwritten, even with an empty value, while
            ' RecordDataTableName changes only when Data(7) is given.
            gSettingsRuntime.Rows(0).Item("RecordDataName") = Data(6)
            If Data(7) <> "" Then
                gSettingsRuntime.Rows(0).Item("RecordDataTableName") = Data(7)
                ' From here on Data(6) is used only for the closing log message, where it reads
                ' "name#table".
                Data(6) &= "#" & Data(7)
            End If
            ' Each run replaces gRecordData with a new table, so rows from a previous list are
            ' dropped rather than appended to.
            gRecordData = New DataTable
            gRecordData.Columns.Add("colFilename", System.Type.GetType("System.String"))
            gRecordData.Columns.Add("colPath", System.Type.GetType("System.String"))
            gRecordData.Columns.Add("colKey", System.Type.GetType("System.String"))
            gRecordData.Columns.Add("colSize", System.Type.GetType("System.Double"))
            gRecordData.Columns.Add("colLastModified", System.Type.GetType("System.DateTime"))
            gRecordData.Columns.Add("colStorageClass", System.Type.GetType("System.String"))
            gRecordData.Columns.Add("colETag", System.Type.GetType("System.String"))
            gRecordData.Columns.Add("colType", System.Type.GetType("System.String"))

            Dim AmazonS3Config = New AmazonS3Config
            Dim regionEndPoint As Amazon.RegionEndpoint = Nothing
            If Data(1).StartsWith("http") Then
                AmazonS3Config.ServiceURL = Data(1)
                Using gClientS3 As New Amazon.S3.AmazonS3Client(Data(2), Data(3), AmazonS3Config)
                    ' Paging is driven by Marker: each truncated response moves the marker
                    ' forward, and setting the request to Nothing ends the loop.
                    Dim gRequestS3 As New ListObjectsRequest With {.BucketName = Data(4), .Prefix = Data(5)}
                    Do While gRequestS3 IsNot Nothing
                        Dim gResponseS3 As ListObjectsResponse = gClientS3.ListObjects(gRequestS3)
                        For Each tS3Object In gResponseS3.S3Objects
                            ' For "docs/2020/a.txt" this gives "docs/2020", which becomes
                            ' "docs/2020/" below. A key ending in "/" or a root key such as
                            ' "a.txt" does not match, so it stays whole, and "a.txt" becomes
                            ' "a.txt/".
                            Dim tCurFolder As String = Regex.Replace(tS3Object.Key, "(.*)/([^/]+)$", "$1")
                            If Regex.IsMatch(tCurFolder, ".*/$") = False Then tCurFolder &= "/"
                            ' For prefix "docs/" in mode "0", "docs/a.txt" is kept.
                            ' "docs/sub/b.txt" is dropped because its folder is "docs/sub/", and
                            ' marker keys such as "docs/" or "docs/sub/" are dropped because their
                            ' folder equals their key.
                            If (Data(8) = "1" _
                                        Or (Data(8) = "0" _
                                            And tCurFolder <> tS3Object.Key _
                                            And tCurFolder = Data(5))) Then
                                Dim curRow As DataRow = gRecordData.NewRow
                                ' "docs/a.txt" yields "a.txt". A key ending in "/" or with no
                                ' slash fails the pattern and is stored whole.
                                curRow.Item("colFilename") = Regex.Replace(tS3Object.Key, ".*/([^/]+)$", "$1")
                                curRow.Item("colPath") = tCurFolder
                                curRow.Item("colKey") = tS3Object.Key
                                curRow.Item("colSize") = tS3Object.Size
                                curRow.Item("colLastModified") = tS3Object.LastModified
                                curRow.Item("colStorageClass") = tS3Object.StorageClass.ToString
                                curRow.Item("colETag") = tS3Object.ETag
                                ' Path equals key only for keys ending in "/", since those are the
                                ' only keys the folder pattern leaves unchanged.
                                If curRow.Item("colPath").ToString = curRow.Item("colKey").ToString Then
                                    'folder
                                    curRow.Item("colType") = "FOLDER"
                                Else
                                    'file
                                    curRow.Item("colType") = "FILE"
                                End If
                                gRecordData.Rows.Add(curRow)
                            End If
                        Next
                        ' NextMarker becomes the start point of the next request, and the same
                        ' request object is reused with only the marker changed.
                        If gResponseS3.IsTruncated Then
                            gRequestS3.Marker = gResponseS3.NextMarker
                        Else
                            gRequestS3 = Nothing
                        End If
                    Loop
                End Using
            Else
                For Each tRegion In Amazon.RegionEndpoint.EnumerableAllRegions
                    If tRegion.ToString = Data(1) OrElse tRegion.SystemName = Data(1) Then
                        regionEndPoint = tRegion
                        Exit For
                    End If
                Next

                ' The per-object filtering and row building below repeat the URL branch exactly,
                ' so a change to one branch must be made to the other as well.
                Using gClientS3 As New Amazon.S3.AmazonS3Client(Data(2), Data(3), regionEndPoint)
                    Dim gRequestS3 As New ListObjectsRequest With {.BucketName = Data(4), .Prefix = Data(5)}
                    Do While gRequestS3 IsNot Nothing
                        Dim gResponseS3 As ListObjectsResponse = gClientS3.ListObjects(gRequestS3)
                        For Each tS3Object In gResponseS3.S3Objects
                            Dim tCurFolder As String = Regex.Replace(tS3Object.Key, "(.*)/([^/]+)$", "$1")
                            If Regex.IsMatch(tCurFolder, ".*/$") = False Then tCurFolder &= "/"
                            If (Data(8) = "1" _
                                        Or (Data(8) = "0" _
                                            And tCurFolder <> tS3Object.Key _
                                            And tCurFolder = Data(5))) Then
                                Dim curRow As DataRow = gRecordData.NewRow
                                curRow.Item("colFilename") = Regex.Replace(tS3Object.Key, ".*/([^/]+)$", "$1")
                                curRow.Item("colPath") = tCurFolder
                                curRow.Item("colKey") = tS3Object.Key
                                curRow.Item("colSize") = tS3Object.Size
                                curRow.Item("colLastModified") = tS3Object.LastModified
                                curRow.Item("colStorageClass") = tS3Object.StorageClass.ToString
                                curRow.Item("colETag") = tS3Object.ETag
                                If curRow.Item("colPath").ToString = curRow.Item("colKey").ToString Then
                                    'folder
                                    curRow.Item("colType") = "FOLDER"
                                Else
                                    'file
                                    curRow.Item("colType") = "FILE"
                                End If
                                gRecordData.Rows.Add(curRow)
                            End If
                        Next
                        If gResponseS3.IsTruncated Then
                            gRequestS3.Marker = gResponseS3.NextMarker
                        Else
                            gRequestS3 = Nothing
                        End If
                    Loop
                End Using
            End If

            ' Set only after every page was read. On an exception the Catch skips this line,
            ' although gRecordData may already hold the rows read so far.
            gSettingsRuntime.Rows(0).Item("PostRecordData") = True
            ' The count covers rows kept by the filter, not every object S3 returned.
            LogMessage(" • " & gRecordData.Rows.Count.ToString & " records saved to " & Data(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
