Partial Module modManagerCommon

    ' Mono's WCF lacks the SSL stream security (SslStreamSecurityBindingElement, SslProtocols), the
    ' CompressionFormat setting and client certificates: there the remote-control channels go without
    ' them, as the remote-control service (012) listens there.
    Friend gMonoWcf As Boolean = (Type.GetType("Mono.Runtime") IsNot Nothing)

    ''' <summary>
    ''' Encrypts a configuration file in place with this machine's key, the way GetDecrypted reads
    ''' it back. A file that is already encrypted is left as it is.
    ''' </summary>
    Friend Sub EncryptFile(strFilename As String)
        Try
            If isEncrypted(strFilename) Then Exit Sub
            Dim strInfo As String = IO.File.ReadAllText(strFilename, System.Text.Encoding.Default)
            IO.File.WriteAllText(strFilename, newEncrypt(strInfo, GetMachineID), System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EncryptFile", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Writes an encrypted configuration file back as plain text (what GetDecrypted reads from it).
    ''' </summary>
    Friend Sub DecryptFile(strFilename As String)
        Try
            If isEncrypted(strFilename) Then
                IO.File.WriteAllText(strFilename, GetDecrypted(strFilename), System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DecryptFile", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

End Module
