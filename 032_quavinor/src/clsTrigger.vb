' Pairs a trigger's source and name with its late-bound Control instance, as filled in by
' LoadTriggers.
Imports System.Runtime.InteropServices
<ComVisible(False)>
Class clsTrigger
    Public Property Source As String = ""
    Public Property Name As String = ""
    Public Control As Object
End Class
