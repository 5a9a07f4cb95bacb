''' <summary>
''' Members here are reachable anywhere in the namespace without naming the module.
''' </summary>
Module modSetConnect
    Public MAINKEY As String = ""
    Public DBKEY As String = ""

    'comma separated list of page names to hide, case and space sensitive, use a * to hide everything
    Public hidePlugins As String = "*"
End Module
