''' <summary>
''' A drop-down list of plugin commands, each drawn with its icon from ImageList in front of its
''' text. Text is the selected command's name.
''' </summary>
Friend Class ComboIcon
    Inherits ComboBox

    Friend Property ImageList As ImageList

    Friend Sub New()
        DrawMode = DrawMode.OwnerDrawFixed
        DropDownStyle = ComboBoxStyle.DropDownList
        ItemHeight = 18
    End Sub

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        e.DrawBackground()
        If e.Index >= 0 Then
            Dim item As Object = Items(e.Index)
            Dim x As Integer = e.Bounds.Left + 2
            Dim iconItem = TryCast(item, ComboBoxIconItem)
            If iconItem IsNot Nothing AndAlso ImageList IsNot Nothing AndAlso iconItem.ImageIndex >= 0 AndAlso iconItem.ImageIndex < ImageList.Images.Count Then
                e.Graphics.DrawImage(ImageList.Images(iconItem.ImageIndex), x, e.Bounds.Top + (e.Bounds.Height - 16) \ 2, 16, 16)
            End If
            TextRenderer.DrawText(e.Graphics, item.ToString, e.Font, New Point(x + 20, e.Bounds.Top + 1), e.ForeColor)
        End If
        e.DrawFocusRectangle()
        MyBase.OnDrawItem(e)
    End Sub
End Class

''' <summary>
''' An entry of a ComboIcon: the command name and the index of its icon in the combo's ImageList.
''' </summary>
Friend Class ComboBoxIconItem
    Friend ReadOnly Property Text As String
    Friend ReadOnly Property ImageIndex As Integer

    Friend Sub New(text As String, imageIndex As Integer)
        Me.Text = text
        Me.ImageIndex = imageIndex
    End Sub

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class
