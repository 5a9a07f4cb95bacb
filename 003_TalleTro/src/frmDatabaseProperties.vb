' Fills the DSN combo box with the names of the subkeys under
' HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI, opening each key read-only and ignoring any error
' along the way.
Imports ComponentFactory.Krypton.Toolkit
Imports Microsoft.Win32

Partial Public Class frmDatabaseProperties
    Inherits System.Windows.Forms.Form

    Private Sub LoadDSN()
        Try
            ' Clearing first means a repeated call replaces the list rather than appending
            ' duplicate entries.
            Me.cmbDSN.Items.Clear()

            Dim rksw As RegistryKey
            Dim rkey As RegistryKey

            rksw = Registry.LocalMachine.OpenSubKey("Software")
            If rksw IsNot Nothing Then
                rkey = rksw.OpenSubKey("ODBC")
                If rkey IsNot Nothing Then
                    ' rkey is reused for the deeper key; the ODBC key is closed here and the
                    ' last key opened is closed further down.
                    Dim rkodbc As RegistryKey = rkey
                    Try
                        rkey = rkey.OpenSubKey("ODBC.INI")
                    Finally
                        ' The Finally closes the ODBC key even if opening ODBC.INI throws.
                        rkodbc.Close()
                    End Try

                    If rkey IsNot Nothing Then
                        Dim subkeyname As String
                        ' Each subkey name is added unchanged, in the order GetSubKeyNames returns
                        ' it.
                        For Each subkeyname In rkey.GetSubKeyNames
                            Me.cmbDSN.Items.Add(subkeyname)
                        Next
                    End If


                End If

                ' A failure here is swallowed so that the Software key below still gets closed.
                Try
                    rkey.Close()

                Catch
                End Try

                rksw.Close()

            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
