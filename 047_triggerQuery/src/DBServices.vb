' Fetches the metadata objects loaded by Handler.GetMetaObjects and collects the distinct object
' types they carry as bytes.
Imports System.Collections.Specialized 

Module DBServices

	Public SourceDB As String
    Private trcFuncName As String = "DBServices."
    
    Public Sub GetSettings()

        Dim objList As ListDictionary

        objList = Handler.GetMetaObjects

        'Compile a list of all sub-object types
        Dim listOfSubTypes As New ArrayList
        For Each mo As MetaObject In objList.Values
            ' CByte raises an OverflowException for an ObjectType outside 0 to 255.
            If Not listOfSubTypes.Contains(CByte(mo.ObjectType)) Then
                listOfSubTypes.Add(CByte(mo.ObjectType))
            End If
        Next

    End Sub

End Module
