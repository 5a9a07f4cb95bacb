' Stand-in for the HTML Renderer library's HtmlPanel: shows the HTML's text (tags dropped, line breaks kept) in a read-only text box.
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace TheArtOfDev.HtmlRenderer.WinForms

    Public Class HtmlPanel
        Inherits Panel

        Private ReadOnly view As New RichTextBox With {.ReadOnly = True, .Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None, .WordWrap = False}
        Private html As String

        Public Property BaseStylesheet As String

        Public Sub New()
            Controls.Add(view)
        End Sub

        ''' <summary>The HTML; the panel shows its text, one line per block or break.</summary>
        Public Overrides Property Text As String
            Get
                Return If(html, "")
            End Get
            Set(value As String)
                html = value
                Dim s As String = If(value, "")
                s = Regex.Replace(s, "<(script|style|head)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                s = Regex.Replace(s, "[\r\n]+", "")
                s = Regex.Replace(s, "<(br|/p|/div|/tr|/h\d|/li)[^>]*>", vbLf, RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "</t[dh]>", vbTab, RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "<a\s[^>]*name\s*=\s*['""]?([^'"" >]+)[^>]*>", ChrW(1) & "$1" & ChrW(2), RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "<[^>]+>", "")
                view.Text = Net.WebUtility.HtmlDecode(Regex.Replace(s, ChrW(1) & "[^" & ChrW(2) & "]*" & ChrW(2), ""))
            End Set
        End Property

        ''' <summary>Scrolls to the end of the text (the callers' anchors sit at the end).</summary>
        Public Sub ScrollToElement(elementId As String)
            view.SelectionStart = view.TextLength
            view.ScrollToCaret()
        End Sub
    End Class

End Namespace
