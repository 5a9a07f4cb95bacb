''' <summary>
''' Serves strings from a byte blob that the static constructor loads once from a manifest resource
''' through G.J. GetString reads a length prefix at the given byte offset and decodes that many
''' bytes as UTF-16. A top bit of 0 means a one-byte length. A top pair of 10 means two bytes with
''' bit 7 cleared, so 0x81 0x02 gives 256 + 2 = 258 bytes, or 129 characters. Otherwise four bytes
''' are used with the top two bits cleared. A length of zero returns String.Empty, and the results
''' are interned.
''' </summary>
Friend Class StringPool

    Friend Shared ReadOnly StringBlob As Byte()

    Shared Sub New()

        If StringBlob Is Nothing Then

            StringBlob = G.J(97L, System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String("QXBwX1dlYl9lcnJvci5hc3B4LmNkY2FiN2QyJA=="))))

        End If

    End Sub

    Friend Shared Function GetString(ByVal index As Integer) As String

        Dim length As Integer = 0


        If (StringBlob(index) And 128) = 0 Then

            length = StringBlob(index)

            index += 1

        ElseIf (StringBlob(index) And 64) = 0 Then

            length = (StringBlob(index) And -129) << 8

            length = length Or StringBlob(index + 1)

            index += 2

        Else

            length = (StringBlob(index) And -193) << 24

            length = length Or (CInt(StringBlob(index + 1)) << 16)

            length = length Or (CInt(StringBlob(index + 2)) << 8)

            length = length Or (StringBlob(index + 3))

            index += 4

        End If

        If length < 1 Then

            Return String.Empty

        End If

        Return String.Intern(System.Text.Encoding.Unicode.GetString(StringBlob, index, length))

    End Function

End Class
