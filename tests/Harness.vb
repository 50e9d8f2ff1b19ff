Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.Web.WebView2.WinForms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs the program's windows on one thread of their own and answers the dialogs they open: each
' dialog's texts go to Dialogs, then it gets the next of Answers (a button to press, or the text
' for an input box), or OK, or is closed.
Public Module Ui
    Public ReadOnly Dialogs As New List(Of String)
    Public ReadOnly Answers As New Queue(Of String)
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread

    Public Sub Run(action As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      Dim answering As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                                      AddHandler answering.Tick, AddressOf AnswerDialogs
                                      For Each item In work.GetConsumingEnumerable()
                                          item()
                                      Next
                                  End Sub) With {.IsBackground = True}
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        failure?.Throw()
    End Sub

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ' Only the top dialog is answered, and its button is pressed after the tick: Mono does not tick
    ' a timer again inside its own tick, where a dialog that the button opens would wait for ever.
    ' An exception from the button (Application.Restart here) goes to Dialogs.
    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).Reverse().Take(1)
            ' A message box keeps its message in a field of its own.
            Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog)
            Dialogs.Add(dialog.Text & ": " & message & " | " & String.Join(" | ", AllControls(dialog).Select(Function(c) c.Text)))
            Dim answer As String = If(Answers.Count > 0, Answers.Dequeue(), "OK")
            Dim buttons = AllControls(dialog).OfType(Of Button)()
            Dim box = AllControls(dialog).OfType(Of TextBox)().FirstOrDefault()
            Dim pressed = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer)
            If pressed Is Nothing AndAlso box IsNot Nothing AndAlso buttons.Any(Function(b) b.Text = "OK") Then
                box.Text = answer
                pressed = buttons.First(Function(b) b.Text = "OK")
            End If
            dialog.BeginInvoke(Sub()
                                   Try
                                       If pressed IsNot Nothing Then pressed.PerformClick() Else dialog.Close()
                                   Catch ex As Exception
                                       Dialogs.Add(ex.GetType().Name & ": " & ex.Message)
                                   End Try
                               End Sub)
        Next
    End Sub

    ' Pumps the window messages until the condition holds; False when time runs out.
    Public Function WaitUntil(condition As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim watch = Stopwatch.StartNew()
        While Not condition()
            If watch.Elapsed.TotalSeconds > seconds Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return True
    End Function

    ' <Documents>/dxclusterclick, where the program reads its ini files.
    Public Function IniFile(name As String) As String
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "dxclusterclick")
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, name)
    End Function

    ' The dialogs of the last start.
    Public ReadOnly AtStart As New List(Of String)

    ' Starts Form1 as the program does, as its default instance, with its start-up dialogs answered.
    Public Function StartProgram() As Form1
        Global.DxClusterClick.My.MyProject.Forms.Form1 = Nothing
        Dim form As Form1 = Global.DxClusterClick.My.MyProject.Forms.Form1
        Dialogs.Clear()
        form.Show()
        Assert.True(WaitUntil(Function() Not form.Label1.Visible))
        AtStart.Clear()
        AtStart.AddRange(Dialogs)
        Dialogs.Clear()
        Return form
    End Function

    ' The REGISTER dialog goes too: Mono does not dispose the message boxes it showed, and left to the
    ' finalizers at the end of the run they fail the runner.
    Public Sub CloseProgram(form As Form1)
        form.Close()
        Global.DxClusterClick.My.MyProject.Forms.Form1 = Nothing
        Global.DxClusterClick.My.MyProject.Forms.Form2 = Nothing
    End Sub

    Public Function Browser(form As Form1) As WebView2
        Return form.Controls.OfType(Of WebView2)().Single()
    End Function

    ' Pages served on this machine by the tests, by path.
    Public ReadOnly Pages As New ConcurrentDictionary(Of String, String)
    Private server As Net.HttpListener

    ' Serves the page and gives its address.
    Public Function Serve(html As String) As String
        If server Is Nothing Then
            server = New Net.HttpListener()
            server.Prefixes.Add("http://127.0.0.1:47813/")
            server.Start()
            Dim serving As New Thread(Sub()
                                        While True
                                            Dim context = server.GetContext()
                                            Dim body = Text.Encoding.UTF8.GetBytes(If(Pages.TryGetValue(context.Request.Url.AbsolutePath, html), html, ""))
                                            context.Response.OutputStream.Write(body, 0, body.Length)
                                            context.Response.Close()
                                        End While
                                    End Sub) With {.IsBackground = True}
            serving.Start()
        End If
        Dim page = "/" & Guid.NewGuid().ToString("N") & ".html"
        Pages(page) = html
        Return "http://127.0.0.1:47813" & page
    End Function

    ' Loads a page through the navigate box and GO, and waits until the browser shows it.
    Public Sub OpenPage(form As Form1, html As String)
        Dim url = Serve(html)
        form.ComboBox1.Text = url
        form.btnGo.PerformClick()
        Assert.True(WaitUntil(Function() Browser(form).Source.AbsoluteUri = url AndAlso Browser(form).Controls(0).Text <> ""))
        WaitUntil(Function() False, 0.5)
    End Sub

    Public Function StubPath(name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", name)
    End Function

    ' What a user's double-click on the first place the page shows the word does.
    Public Sub DoubleClickWord(form As Form1, word As String)
        Dim page As TextBox = Browser(form).Controls.OfType(Of TextBox)().Single()
        page.SelectionStart = page.Text.IndexOf(word)
        Raise(page, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ' What the window system does for a mouse event on the control, such as "OnClick", or for a
    ' timer's "OnTick".
    Public Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

    Public Function PrivateField(form As Form1, name As String) As Object
        Return GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function
End Module

' The radio stand-in (stubs/radio.sh) on a port of the test's own; Lines has what it printed.
Public Class Radio
    Implements IDisposable
    Public ReadOnly Port As String = Path.Combine(Path.GetTempPath(), "radio-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Lines As New BlockingCollection(Of String)

    Public Sub New()
        Dim radio = Process.Start(New ProcessStartInfo("bash", StubPath("radio.sh") & " " & Port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler radio.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then Lines.Add(e.Data)
        radio.BeginOutputReadLine()
        Assert.True(WaitUntil(Function() File.Exists(Port)))
    End Sub

    ' The next command the radio got, or Nothing within the time.
    Public Function NextLine(Optional seconds As Double = 5) As String
        Dim line As String = Nothing
        WaitUntil(Function() Lines.TryTake(line), seconds)
        Return line
    End Function

    ' Opens the port in the program as a user does: the port chosen, then OPEN.
    Public Sub Connect(form As Form1, radioName As String)
        form.CmbRadio.SelectedItem = radioName
        form.cmbComPort.Items.Add(Port)
        form.cmbComPort.SelectedItem = Port
        form.btnConfiguraCOM.PerformClick()
        Assert.True(WaitUntil(Function() form.LblComBaud.ForeColor = Drawing.Color.Lime))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("pkill", "-f " & Port).WaitForExit()
    End Sub
End Class

' The web server stand-in (stubs/webserver/serve.sh), serving a folder of the test's own.
Public Class WebServer
    Implements IDisposable
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    Private ReadOnly server As Process

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "dxclusterclick", "dxclusterclick"))
        server = Process.Start(New ProcessStartInfo("bash", StubPath("webserver/serve.sh") & " " & Folder) With {.UseShellExecute = False})
        Assert.True(WaitUntil(Function()
                                  Try
                                      Using New Net.Sockets.TcpClient("127.0.0.1", 443)
                                      End Using
                                      Return True
                                  Catch ex As Exception
                                      Return False
                                  End Try
                              End Function, 30))
    End Sub

    Public Sub Write(relativePath As String, text As String)
        File.WriteAllText(Path.Combine(Folder, relativePath), text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.WaitForExit()
    End Sub
End Class
