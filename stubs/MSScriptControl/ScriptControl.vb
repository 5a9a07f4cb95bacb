' Stand-in for the Microsoft Script Control (MSScriptControl COM library): JScript runs in Jint; no VBScript engine is served, so VBScript code is refused.
Imports Jint

Namespace MSScriptControl

    Public Interface ScriptControl
        Property Language As String
        Property AllowUI As Boolean
        Sub AddCode(ByVal Code As String)
        Event [Error]()
        Event Timeout()
    End Interface

    Public Class ScriptControlClass
        Implements ScriptControl

        ' The control's default time limit for a running script, in milliseconds.
        Private Const TimeoutMs As Integer = 10000

        Public Property Language As String = "" Implements ScriptControl.Language
        Public Property AllowUI As Boolean = True Implements ScriptControl.AllowUI

        Public Event [Error]() Implements ScriptControl.Error
        Public Event Timeout() Implements ScriptControl.Timeout

        ''' <summary>Runs the top-level statements of Code at once, as the control does.</summary>
        Public Sub AddCode(ByVal Code As String) Implements ScriptControl.AddCode
            Select Case Language.ToUpperInvariant()
                Case "JSCRIPT", "JAVASCRIPT"
                    Dim engine As New Jint.Engine(Sub(o As Jint.Options) o.TimeoutInterval(TimeSpan.FromMilliseconds(TimeoutMs)))
                    Try
                        engine.Execute(Code)
                    Catch ex As TimeoutException
                        RaiseEvent Timeout()
                        Throw
                    Catch ex As Exception
                        RaiseEvent Error()
                        Throw New System.Runtime.InteropServices.COMException(ex.Message, ex)
                    End Try
                Case Else
                    RaiseEvent Error()
                    Throw New System.Runtime.InteropServices.COMException("No script engine for language '" & Language & "' is available here")
            End Select
        End Sub
    End Class

End Namespace
