' Stand-in for SecureBlackbox's SSH client unit (SBSSHClient): the certificate-authentication modes that the engine and triggerFTP set.
Namespace SBSSHClient

    ''' <summary>Kept for the caller; SSH.NET authenticates with the keys alone. atSBB: the library's own choice.</summary>
    Public Enum TSBSSHCertAuthMode
        smKeyOnly
        smCertKey
        atSBB
    End Enum

End Namespace
