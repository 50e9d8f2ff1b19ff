' Stand-in for the Edge WebView2 browser control (Microsoft.Web.WebView2), which needs Edge's
' runtime on Windows (see the README). It renders nothing: it loads a page (http, https or file
' URL) in the background and shows its text with the tags removed. Like the real control it keeps
' its user-data folder "<exe file name>.WebView2" beside the program, with the pages it loaded.
' It runs no script; it does the part of the program's page script: once ExecuteScriptAsync has
' run in the current page, double-clicking a number posts it as a web message.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Web.WebView2.Core

Namespace Microsoft.Web.WebView2.WinForms

    Public Class WebView2
        Inherits Control

        Friend ReadOnly Page As New TextBox With {.Multiline = True, .AutoSize = False, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}
        Private ReadOnly baseFontSize As Single
        Private core As CoreWebView2
        Private zoom As Double = 1.0

        Public Event CoreWebView2InitializationCompleted As EventHandler

        Public Sub New()
            baseFontSize = Page.Font.Size
            Controls.Add(Page)
            AddHandler Page.DoubleClick, Sub() core?.PageDoubleClicked(Page.Text, Page.SelectionStart)
        End Sub

        Public ReadOnly Property CoreWebView2 As CoreWebView2
            Get
                Return core
            End Get
        End Property

        Public Function EnsureCoreWebView2Async() As Task
            If core Is Nothing Then
                core = New CoreWebView2(Me)
                RaiseEvent CoreWebView2InitializationCompleted(Me, EventArgs.Empty)
            End If
            Return Task.FromResult(True)
        End Function

        Public Property Source As Uri
            Get
                Return core?.Source
            End Get
            Set(value As Uri)
                EnsureCoreWebView2Async()
                core.Navigate(value.AbsoluteUri)
            End Set
        End Property

        Public Sub Reload()
            core?.Reload()
        End Sub

        Public Sub GoBack()
            core?.Go(-1)
        End Sub

        Public Sub GoForward()
            core?.Go(1)
        End Sub

        Public Property ZoomFactor As Double
            Get
                Return zoom
            End Get
            Set(value As Double)
                zoom = value
                Page.Font = New Font(Page.Font.FontFamily, CSng(baseFontSize * value))
                PerformLayout()
            End Set
        End Property
    End Class
End Namespace

Namespace Microsoft.Web.WebView2.Core

    Public Class CoreWebView2
        ' The page script's number pattern: 1 to 8 digits, up to 3 decimals.
        Private Shared ReadOnly FrequencyPattern As New Regex("\b\d{1,8}(?:\.\d{1,3})?\b")
        Private ReadOnly host As WinForms.WebView2
        Private ReadOnly history As New List(Of String)
        Private position As Integer = -1
        Private navigation As Integer
        Private scriptRan As Boolean

        Public Event NavigationCompleted As EventHandler(Of CoreWebView2NavigationCompletedEventArgs)
        Public Event WebMessageReceived As EventHandler(Of CoreWebView2WebMessageReceivedEventArgs)
        Public Event NewWindowRequested As EventHandler(Of CoreWebView2NewWindowRequestedEventArgs)

        Friend Sub New(host As WinForms.WebView2)
            Me.host = host
        End Sub

        Friend Property Source As Uri = New Uri("about:blank")

        ' Going again to the page shown loads it again without a new history entry.
        Public Sub Navigate(uri As String)
            If position < 0 OrElse history(position) <> uri Then
                history.RemoveRange(position + 1, history.Count - position - 1)
                history.Add(uri)
                position = history.Count - 1
            End If
            Load(uri)
        End Sub

        Friend Sub Reload()
            Load(Source.AbsoluteUri)
        End Sub

        Friend Sub Go(steps As Integer)
            If position + steps >= 0 AndAlso position + steps < history.Count Then
                position += steps
                Load(history(position))
            End If
        End Sub

        ' The page is fetched in the background; only the newest navigation is shown, on the UI thread.
        Private Sub Load(uri As String)
            Dim target As New Uri(uri)
            Source = target
            navigation += 1
            Dim current As Integer = navigation
            Task.Run(Function() Fetch(target)).ContinueWith(
                Sub(t)
                    If current <> navigation Then Return
                    scriptRan = False
                    host.Page.Text = If(t.IsFaulted, "This page can't be reached: " & t.Exception.InnerException.Message, PageText(t.Result))
                    RaiseEvent NavigationCompleted(host, New CoreWebView2NavigationCompletedEventArgs(Not t.IsFaulted))
                End Sub, TaskScheduler.FromCurrentSynchronizationContext())
        End Sub

        Private Shared Function Fetch(uri As Uri) As String
            Dim html As String
            If uri.IsFile Then
                html = File.ReadAllText(uri.LocalPath)
            ElseIf uri.Scheme = "http" OrElse uri.Scheme = "https" Then
                Using client As New WebClient With {.Encoding = Encoding.UTF8}
                    html = client.DownloadString(uri)
                End Using
            Else
                Return ""
            End If
            Try
                Dim dataFolder As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), Path.GetFileName(Application.ExecutablePath) & ".WebView2", "Cache")
                Dim name As String = BitConverter.ToString(MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(uri.AbsoluteUri))).Replace("-", "")
                Directory.CreateDirectory(dataFolder)
                File.WriteAllText(Path.Combine(dataFolder, name & ".html"), html)
            Catch ex As Exception
            End Try
            Return html
        End Function

        Private Shared Function PageText(html As String) As String
            Dim text As String = Regex.Replace(html, "<(script|style)\b.*?</\1\s*>", " ", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            text = Regex.Replace(text, "<br\s*/?>|</(p|div|tr|li|h\d|table|title)\s*>", vbLf, RegexOptions.IgnoreCase)
            text = WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]*>", " "))
            Dim lines = From line In text.Split(ControlChars.Lf) Let l = Regex.Replace(line, "\s+", " ").Trim() Where l <> "" Select l
            Return String.Join(vbCrLf, lines)
        End Function

        Public Function ExecuteScriptAsync(script As String) As Task(Of String)
            scriptRan = True
            Return Task.FromResult("null")
        End Function

        ' The word under the caret, up to the white space around it, is what the script reads as
        ' the clicked element's text; its first number is posted as a JSON string.
        Friend Sub PageDoubleClicked(text As String, index As Integer)
            If Not scriptRan OrElse index >= text.Length Then Return
            Dim first As Integer = index
            While first > 0 AndAlso Not Char.IsWhiteSpace(text(first - 1))
                first -= 1
            End While
            Dim last As Integer = index
            While last < text.Length AndAlso Not Char.IsWhiteSpace(text(last))
                last += 1
            End While
            Dim m As Match = FrequencyPattern.Match(text.Substring(first, last - first))
            If m.Success Then
                RaiseEvent WebMessageReceived(host, New CoreWebView2WebMessageReceivedEventArgs("""" & m.Value & """"))
            End If
        End Sub
    End Class

    Public Class CoreWebView2NavigationCompletedEventArgs
        Inherits EventArgs
        Public ReadOnly Property IsSuccess As Boolean

        Friend Sub New(isSuccess As Boolean)
            Me.IsSuccess = isSuccess
        End Sub
    End Class

    Public Class CoreWebView2WebMessageReceivedEventArgs
        Inherits EventArgs
        Public ReadOnly Property WebMessageAsJson As String

        Friend Sub New(json As String)
            WebMessageAsJson = json
        End Sub
    End Class

    Public Class CoreWebView2NewWindowRequestedEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
        Public ReadOnly Property Uri As String
    End Class
End Namespace
