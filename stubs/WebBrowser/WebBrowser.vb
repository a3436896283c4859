' Stand-in for Windows Forms' WebBrowser, which has no engine under Mono here: compiled into the program in its
' place, it shows the document it is given as plain text (an XML document through its xml-stylesheet first) and prints it.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Xml.Xsl

Namespace Global.System.Windows.Forms
    Public Class WebBrowser
        Inherits TextBox

        Public Property AllowNavigation As Boolean
        Public Property AllowWebBrowserDrop As Boolean
        Public Property IsWebBrowserContextMenuEnabled As Boolean
        Public Property ScriptErrorsSuppressed As Boolean
        Public Property WebBrowserShortcutsEnabled As Boolean
        ''' <summary>
        ''' ReadyState is fixed at Complete in this stub, whereas the Windows Forms WebBrowser
        ''' reports loading states until a navigation finishes.
        ''' </summary>
        Public ReadOnly Property ReadyState As WebBrowserReadyState = WebBrowserReadyState.Complete
        Public ReadOnly Property DocumentText As String = ""
        Private _url As String
        Private _line As Integer

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Vertical
            BackColor = Color.White
        End Sub

        ''' <summary>
        ''' Navigate here reads a local file at once, on the calling thread, and raises no
        ''' Navigating, Navigated or DocumentCompleted events, whereas the Windows Forms WebBrowser
        ''' navigates asynchronously and raises them.
        ''' </summary>
        Public Sub Navigate(ByVal url As String)
            _url = url.Replace("file://", "").Replace("\", "/")
            Load()
        End Sub

        Public Overrides Sub Refresh()
            If _url IsNot Nothing Then Load()
            MyBase.Refresh()
        End Sub

        ''' <summary>Reads the file; an XML file naming a stylesheet is transformed by it, then the markup is shown as text.</summary>
        Private Sub Load()
            Dim markup As String = File.ReadAllText(_url)
            Dim xsl As Match = Regex.Match(markup, "<\?xml-stylesheet[^>]*href=""([^""]+)""")
            If xsl.Success Then
                Dim t As New XslCompiledTransform
                t.Load(Path.Combine(Path.GetDirectoryName(_url), xsl.Groups(1).Value))
                Dim w As New StringWriter
                t.Transform(New XmlTextReader(_url), Nothing, w)
                markup = w.ToString
            End If
            _DocumentText = markup
            Dim s As String = Regex.Replace(markup, "<(head|style|script)[^>]*>.*?</\1>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<(br|/p|/h\d|/tr|/li|/div|/title)[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
            s = Regex.Replace(Regex.Replace(Regex.Replace(s, "<[^>]+>", ""), "(?m)^[ \t]+", ""), "[ \t]*\r?\n(\s*\r?\n)+", vbCrLf & vbCrLf)
            Text = System.Net.WebUtility.HtmlDecode(s).Trim
        End Sub

        Private Function NewPrintDocument() As PrintDocument
            Dim d As New PrintDocument
            _line = 0
            AddHandler d.PrintPage, AddressOf PrintPage
            Return d
        End Function

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim l() As String = Me.Lines
            Dim y As Single = e.MarginBounds.Top
            Do While _line < l.Length AndAlso y < e.MarginBounds.Bottom
                e.Graphics.DrawString(l(_line), Font, Brushes.Black, e.MarginBounds.Left, y)
                y += Font.GetHeight(e.Graphics)
                _line += 1
            Loop
            e.HasMorePages = _line < l.Length
            If Not e.HasMorePages Then _line = 0
        End Sub

        Public Sub ShowPrintDialog()
            Dim p As New PrintDialog With {.Document = NewPrintDocument(), .UseEXDialog = True}
            If p.ShowDialog = DialogResult.OK Then p.Document.Print()
        End Sub

        Public Sub ShowPrintPreviewDialog()
            Dim p As New PrintPreviewDialog With {.Document = NewPrintDocument()}
            p.ShowDialog()
        End Sub
    End Class
End Namespace
