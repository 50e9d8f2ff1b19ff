' Event handlers and helpers for the main window: the CAT link to the radio (a serial port or
' OmniRig), layout scaling on resize, WebView2 navigation and the address list, turning a clicked
' frequency into a band and mode from mode.ini, settings persistence, and registration checks run
' by two timers. The handlers share form-level state. That state is serialPort/comPort/baudRate
' and OmniRigEngine/ActiveRig for the link, CLICKFREQ in and CLICKBAND/CLICKMODE out for the band
' lookup, and ConfermaSeriale for registration. btnConfiguraCOM builds the port first and opens it
' last, while radio, port and baud changes only close it. ChiamaModo must run after CLICKFREQ is
' set, because it converts that string and hands the number to GetBandModeByFrequency.
Imports System.IO
Imports System.IO.Ports
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Writes everything into My.Settings and persists it with a single Save at the end, so a
    ''' failure part way leaves nothing written to disk.
    ''' </summary>
    Private Sub SalvaImpostazioni()
        My.Settings.ComPort = comPort
        My.Settings.BaudRate = baudRate

        ' Bounds are stored only while the window is Normal, so a maximized size never overwrites
        ' the restored one. When minimized, neither the bounds nor the maximized flag change.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.WindowLocationX = Me.Location.X
            My.Settings.WindowLocationY = Me.Location.Y
            My.Settings.WindowWidth = Me.Width
            My.Settings.WindowHeight = Me.Height
            My.Settings.WindowIsMaximized = False
        Else
            If Me.WindowState = FormWindowState.Maximized Then
                My.Settings.WindowIsMaximized = True
            End If
        End If

        ' Both combos need a selection here, because SelectedItem is Nothing otherwise and
        ' ToString would raise an exception before Save is reached.
        My.Settings.CmbRadio = CmbRadio.SelectedItem.ToString()
        My.Settings.CmbMode = CmbMode.SelectedItem.ToString()

        My.Settings.ChkOnTop = ChkOnTop.Checked
        My.Settings.ChkResize = ChkResize.Checked

        ' Every item is cast to String and joined, so the items "a.org" and "b.org" are stored as
        ' "a.org|b.org".
        My.Settings.SavedUrl = String.Join("|", From item As String In ComboBox1.Items)
        My.Settings.TextBox2 = TextBox2.Text

        ' Only controls placed directly on the form are scanned. Each matching button needs a
        ' setting with exactly its own name, since the name is the key.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is Button AndAlso ctrl.Name.StartsWith("BtTitolo") Then
                My.Settings(ctrl.Name) = ctrl.Text
            End If
        Next

        ' The page the browser shows, not the box's text, which may hold an address it refused.
        ' With no browser (DELETE WEB CACHE drops it before closing) or no page yet, it stays as saved.
        If webView?.Source IsNot Nothing Then My.Settings.ultimaPagina = webView.Source.ToString()
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' True when the point falls inside the full bounds of any attached monitor. Those bounds
    ''' include the area under the taskbar, and with no screen containing the point the result is
    ''' False.
    ''' </summary>
    Private Function IsInScreenBounds(location As Point) As Boolean
        For Each scr As Screen In Screen.AllScreens
            If scr.Bounds.Contains(location) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Builds a new SerialPort from the chosen port and baud, saves settings and opens the port,
    ''' painting LblComBaud lime on success and gray on failure. In OmniRig mode it only closes any
    ''' open port and stops.
    ''' </summary>
    Private Sub btnConfiguraCOM_Click(sender As Object, e As EventArgs) Handles btnConfiguraCOM.Click

        If CmbRadio.Text.StartsWith("OMNIRIG") Then
            MessageBox.Show("COM & BAUDRATE NOT IN USE WITH OMNIRIG", "OMNIRIG", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            If serialPort IsNot Nothing AndAlso serialPort.IsOpen Then
                Try
                    serialPort.Close()
                Catch ex As Exception
                    MessageBox.Show("Error closing COM PORT: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            LblComBaud.ForeColor = Color.Red
            Exit Sub
        End If

        ' Verifica se è stata selezionata una porta seriale valida
        If cmbComPort.SelectedItem IsNot Nothing AndAlso cmbBaudRate.SelectedItem IsNot Nothing Then

            ' Memorizza la porta seriale e la baudrate selezionata
            comPort = cmbComPort.SelectedItem.ToString()
            ' Integer.Parse raises an exception if a baud item is not plain digits. Only the items
            ' offered by cmbBaudRate reach it.
            baudRate = Integer.Parse(cmbBaudRate.SelectedItem.ToString())


            ' Chiudi la porta seriale se è già aperta
            If serialPort IsNot Nothing AndAlso serialPort.IsOpen Then

                ' The old port is closed before being replaced so the COM device is released and
                ' the new object can open the same port name.
                Try
                    serialPort.Close()
                    LblComBaud.ForeColor = Color.Red
                Catch ex As Exception
                    MessageBox.Show("Error closing PORT COM " & ex.Message)
                End Try


            End If

            ' Configura la nuova porta seriale
            Try
                ' Configura la porta seriale
                serialPort = New SerialPort(comPort, baudRate, Parity.None, 8, StopBits.One)

                ' Red marks "configured but not open"; only a successful Open below turns it lime.
                LblComBaud.ForeColor = Color.Red
                ' Mostra il messaggio all'utente
                MessageBox.Show($"COM Port {comPort}{vbCrLf}" &
                                $"Baud Rate {baudRate}{vbCrLf}" &
                                $"-------------------------{vbCrLf}" &
                                $"For {CmbRadio.Text}{vbCrLf}" &
                                $"Mode {CmbMode.Text}",
                    "Configuration Details info", MessageBoxButtons.OK, MessageBoxIcon.Information)


            Catch ex As Exception
                MessageBox.Show("COM port OPEN ERROR: " & ex.Message)
            End Try

            ' Settings are saved even if building the port failed, so the chosen port and baud
            ' persist anyway.
            SalvaImpostazioni()
            ' Shows the configured pair, for example "(COM3/9600)".
            LblComBaud.Text = "(" & comPort & "/" & baudRate.ToString() & ")"


        Else
            MessageBox.Show("PLEASE select CAT COM port And BaudRate.")
        End If

        If CmbRadio.Text.StartsWith("OMNIRIG") Then
            LblComBaud.ForeColor = Color.Red
            Try
                StartOmniRig()
            Catch ex As Exception
                MsgBox("Error starting OmniRig: " & ex.Message, MsgBoxStyle.Critical, "OmniRig Error")
                LblComBaud.ForeColor = Color.Gray
            End Try
            Exit Sub
        Else
            ' Dropping the engine reference makes StartOmniRig create a fresh OmniRig object the
            ' next time OmniRig is selected.
            If OmniRigEngine IsNot Nothing Then
                OmniRigEngine = Nothing
            End If
        End If

        ' The constructor above does not open the port; opening happens only here, with a separate
        ' message for a busy port, a missing device and any other error.
        Try
            serialPort.Open()
            LblComBaud.ForeColor = Color.Lime
        Catch ex As UnauthorizedAccessException
            MsgBox("COM port is already in use or inaccessible.", MsgBoxStyle.Critical, "COM Port Error")
            LblComBaud.ForeColor = Color.Gray
        Catch ex As IO.IOException
            MsgBox("Unable to open COM port. It may be disconnected or unavailable.", MsgBoxStyle.Critical, "COM Port Error")
            LblComBaud.ForeColor = Color.Gray
        Catch ex As Exception
            MsgBox("Unexpected error while accessing the COM port: " & ex.Message, MsgBoxStyle.Critical, "COM Port Error")
            LblComBaud.ForeColor = Color.Gray
        End Try
    End Sub

    ''' <summary>
    ''' When the form is narrower than 1025 and ChkResize is off, nothing is repositioned, so the
    ''' layout keeps its last state.
    ''' </summary>
    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If Me.Width >= 1025 OrElse ChkResize.Checked Then
            AggiornaPosizioneWebView2()
            If ChkResize.Checked Then
                RidimensionaControlli()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Scales every tagged control from the original size, position and font held in
    ''' ControlTagInfo. Each pass starts from the originals, so repeated resizes never compound.
    ''' </summary>
    Private Sub RidimensionaControlli()
        Dim scaleFactor As Single
        If ChkResize.Checked Then
            If Me.Width >= 1030 Then
                scaleFactor = 1.0F
            Else
                ' At width 824 the factor is 824/1030 = 0.8; at width 400 it would be 0.39, but it
                ' is clamped to 0.5.
                scaleFactor = Math.Max(Me.Width / 1030.0F, 0.5F)
            End If
        Else
            scaleFactor = 1.0F
        End If
        For Each ctrl As Control In Me.Controls
            ' The browser is skipped here because AggiornaPosizioneWebView2 places it separately.
            If TypeOf ctrl Is WebView2 Then Continue For
            If TypeOf ctrl.Tag Is ControlTagInfo Then
                Dim tagInfo As ControlTagInfo = CType(ctrl.Tag, ControlTagInfo)
                ctrl.Width = CInt(tagInfo.OriginalWidth * scaleFactor)
                ctrl.Height = CInt(tagInfo.OriginalHeight * scaleFactor)
                ctrl.Left = CInt(tagInfo.OriginalLeft * scaleFactor)
                ' LblFreq2 keeps its original top at every scale, while other controls scale their
                ' top but never go above 25 pixels.
                If ctrl.Name = "LblFreq2" Then
                    ctrl.Top = tagInfo.OriginalTop
                Else
                    Dim computedTop As Integer = CInt(tagInfo.OriginalTop * scaleFactor)
                    If computedTop < 25 Then computedTop = 25
                    ctrl.Top = computedTop
                End If
                ' A new Font is built each time from the stored original size, so the font never
                ' drifts from rounding.
                ctrl.Font = New Font(ctrl.Font.FontFamily, tagInfo.OriginalFontSize * scaleFactor, ctrl.Font.Style)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Places the browser below btnConfiguraCOM and stretches it to the remaining client area. It
    ''' does nothing until webView exists.
    ''' </summary>
    Private Sub AggiornaPosizioneWebView2()
        If webView Is Nothing Then Exit Sub
        Dim shift As Integer
        If ChkResize.Checked Then
            If Me.Width < 1030 Then
                ' The gap under the button shrinks with the width: at width 824 it is CInt(55 ×
                ' 0.8) = 44 pixels instead of 55.
                shift = CInt(55 * (Me.Width / 1030))
            Else
                shift = 55
            End If
        Else
            shift = 55
        End If
        webView.Location = New Point(0, btnConfiguraCOM.Bottom + shift)
        ' The size subtracts fixed margins from the form's outer size, so the browser always ends
        ' 16 pixels narrower and 38 pixels above the form's bottom edge.
        webView.Size = New System.Drawing.Size(Me.Width - 16, Me.Height - webView.Top - 38)
    End Sub

    ''' <summary>
    ''' Persists the choice immediately rather than waiting for SalvaImpostazioni; TopMost is
    ''' applied even if saving fails.
    ''' </summary>
    Private Sub ChkOnTop_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOnTop.CheckedChanged
        ' Salva l'impostazione in My.Settings
        Try
            My.Settings.ChkOnTop = ChkOnTop.Checked
            My.Settings.Save()
        Catch ex As Exception
            MessageBox.Show("Always on Top setting error: " & ex.Message)
        End Try

        ' Applica l'impostazione al form
        Me.TopMost = ChkOnTop.Checked
    End Sub

    Private Sub ChkOnTop_Click(sender As Object, e As EventArgs) Handles ChkOnTop.Click
        ' OnTop stays off while the program is not registered.
        If ConfermaSeriale = 0 Then
            ' Clearing Checked raises CheckedChanged again, which saves False and turns TopMost
            ' off.
            ChkOnTop.Checked = False
            MessageBox.Show("OnTop is available only to registered users: please REGISTER!", "OnTop", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    ''' <summary>
    ''' Converts the clicked frequency string CLICKFREQ to a number and looks up its band and mode.
    ''' It stops with a message if mode.ini is missing or the string does not parse.
    ''' </summary>
    Private Sub ChiamaModo()

        Dim iniPath As String = Path.Combine(
            Environment.GetFolderPath(Environment.SpecialFolder.Personal),
            "dxclusterclick", "mode.ini")

        If Not File.Exists(iniPath) Then
            MessageBox.Show("File mode.ini Not found!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Conversione della frequenza
        Dim frequency As Double
        ' Commas become dots and leading zeros are removed before parsing with the invariant
        ' culture. A string of zeros only becomes empty and fails to parse, which shows the
        ' frequency error.
        If Double.TryParse(CLICKFREQ.Replace(",", ".").TrimStart("0"c),
            Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, frequency) Then
            ' The length is taken from the raw CLICKFREQ, zeros included. So "01407400" (eight
            ' characters) gives 1407400/100000 = 14.074, and "7074000" (seven) gives
            ' 7074000/1000000 = 7.074.
            If CLICKFREQ.Length = 8 Then
                frequency = frequency / 100000 ' Converti per frequenze con otto cifre
            Else
                frequency = frequency / 1000000
            End If
        Else
            MessageBox.Show("Frequency error!",
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        GetBandModeByFrequency(iniPath, frequency)
    End Sub

    ''' <summary>
    ''' Scans mode.ini top to bottom and takes the first "min-max=mode" line whose range holds the
    ''' frequency. It sets CLICKBAND to the enclosing [section] name and CLICKMODE to the value.
    ''' </summary>
    Private Sub GetBandModeByFrequency(iniPath As String, frequency As Double)
        Dim lines() As String = File.ReadAllLines(iniPath)
        Dim currentSection As String = ""

        For Each line As String In lines
            line = line.Trim()

            ' Ignora linee vuote o commenti
            If String.IsNullOrEmpty(line) OrElse line.StartsWith(";") OrElse line.StartsWith("#") Then
                ' Blank lines and lines starting with ";" or "#" are skipped.
                Continue For
            End If

            ' Rileva le sezioni [HF], [VHF], ecc.
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                ' Trim removes every leading and trailing bracket. Ranges that appear before any
                ' section get an empty band.
                currentSection = line.Trim("["c, "]"c)
            Else
                ' Legge coppie chiave-valore
                Dim parts As String() = line.Split("="c)
                ' Lines with no "=" or with more than one are ignored.
                If parts.Length = 2 Then
                    Dim key As String = parts(0).Trim()
                    Dim value As String = parts(1).Trim()

                    ' Separa il range di frequenze
                    Dim range As String() = key.Split("-"c)
                    Dim minFreq As Double, maxFreq As Double

                    ' Both ends must parse, and commas are accepted as decimal marks. With
                    ' "14.000-14.070=CW" under [HF], 14.05 yields band "HF" and mode "CW", and
                    ' both ends count as inside.
                    If range.Length = 2 AndAlso
                    Double.TryParse(range(0).Replace(",", "."), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, minFreq) AndAlso
                    Double.TryParse(range(1).Replace(",", "."), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, maxFreq) Then
                        ' Controlla se la frequenza è nel range
                        If frequency >= minFreq AndAlso frequency <= maxFreq Then
                            CLICKBAND = currentSection
                            CLICKMODE = value
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Next

        ' Fallback se nessuna sezione è trovata
        If frequency >= 0.1 AndAlso frequency < 30 Then
            CLICKBAND = "HF"
            CLICKMODE = "AM"
        ElseIf frequency >= 30 Then
            CLICKBAND = "V/U/SHF"
            CLICKMODE = "FM"
        Else
            CLICKBAND = "FREQ N/A"
            CLICKMODE = "AM"
        End If

    End Sub

    ''' <summary>
    ''' Choosing an OmniRig entry closes the serial port and hands control to OmniRig at once. Any
    ''' other radio only closes the port and shows the pending port/baud; pressing btnConfiguraCOM
    ''' is what reopens it.
    ''' </summary>
    Private Sub CmbRadio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbRadio.SelectedIndexChanged

        If CmbRadio.Text.StartsWith("OMNIRIG") Then
            If serialPort IsNot Nothing AndAlso serialPort.IsOpen Then

                Try
                    serialPort.Close()
                    LblComBaud.ForeColor = Color.Red
                Catch ex As Exception
                    MessageBox.Show("Error closing PORT COM " & ex.Message)
                End Try


            End If
            ' The label reads, for example, "COM: OMNIRIG1".
            LblComBaud.Text = "COM: " & CmbRadio.Text
            StartOmniRig()
            Exit Sub
        End If

        If serialPort IsNot Nothing AndAlso serialPort.IsOpen Then

            Try
                serialPort.Close()
                LblComBaud.ForeColor = Color.Red
            Catch ex As Exception
                MessageBox.Show("Error closing PORT COM " & ex.Message)
            End Try


        End If

        LblComBaud.Text = "(" & cmbComPort.Text & "/" & cmbBaudRate.Text & ")"
    End Sub

    ''' <summary>
    ''' One handler serves both the port and the baud combo. The isLoading and isRestoring flags
    ''' keep it from acting during form load or while it puts back a previous choice.
    ''' </summary>
    Private Sub cmbComPort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbComPort.SelectedIndexChanged, cmbBaudRate.SelectedIndexChanged
        If isLoading OrElse isRestoring Then Exit Sub

        If CmbRadio.Text.StartsWith("OMNIRIG") Then
            MessageBox.Show("COM & BAUDRATE NOT IN USE WITH OMNIRIG", "OMNIRIG", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The last valid choice is put back without coming here again.
            isRestoring = True
            cmbComPort.SelectedItem = lastValidComPort
            cmbBaudRate.SelectedItem = lastValidBaudRate
            isRestoring = False
            Exit Sub
        End If

        ' As on a radio change: an open port is closed and the label shows the choice; OPEN applies it.
        CmbRadio_SelectedIndexChanged(sender, e)
        ' Remembered only after a change accepted outside OmniRig mode, so a later OmniRig refusal
        ' can return to it.
        lastValidComPort = cmbComPort.SelectedItem
        lastValidBaudRate = cmbBaudRate.SelectedItem
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' One-shot: the timer stops itself, and only ApreRegister or ControllaBlacklist start it
        ' again.
        Timer1.Stop()
        If ConfermaSeriale = 0 Then
            MsgBox("HELP THE PROJECT DEVELOPMENT..." & vbCrLf & vbCrLf & "REGISTER YOUR SOFT... Thank you!", MsgBoxStyle.Critical, "Warning")
            System.Diagnostics.Process.Start("https://www.hamsoftware.example/dxclusterclick/serial.htm")
            Application.Exit()
        End If
    End Sub


    ''' <summary>
    ''' Navigates the browser to url and records it in ComboBox1. The siteName argument appears only
    ''' in error messages, and blank or about:blank addresses are refused.
    ''' </summary>
    Private Sub LoadWebPage(url As String, siteName As String)
        Try
            If Not String.IsNullOrWhiteSpace(url) AndAlso
               Not url.StartsWith("about:blank", StringComparison.OrdinalIgnoreCase) Then
                If webView IsNot Nothing AndAlso webView.CoreWebView2 IsNot Nothing Then
                    If webView.Source IsNot Nothing AndAlso webView.Source.AbsoluteUri = url Then
                        webView.Reload()
                    Else
                        webView.Source = New Uri(url)
                        ' A one-shot 100 ms timer sets the same Source a second time after the
                        ' first assignment.
                        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
                        AddHandler t.Tick, Sub(timerSender As Object, timerArgs As EventArgs)
                                               t.Stop()
                                               webView.Source = New Uri(url)
                                           End Sub
                        t.Start()
                    End If

                    ' The combo is updated through Invoke when called off the UI thread. New
                    ' addresses are appended at the end.
                    If ComboBox1.InvokeRequired Then
                        ComboBox1.Invoke(Sub()
                                             If Not ComboBox1.Items.Contains(url) Then
                                                 ComboBox1.Items.Add(url)
                                             End If
                                             ComboBox1.Text = url
                                         End Sub)
                    Else
                        If Not ComboBox1.Items.Contains(url) Then
                            ComboBox1.Items.Add(url)
                        End If
                        ComboBox1.Text = url
                    End If
                Else
                    ' Reached when the browser or its core is not ready. The catch below shows
                    ' this message.
                    Throw New Exception(siteName & " not found!")
                End If
            Else
                MessageBox.Show("URL non valido per " & siteName & ".", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch uriEx As UriFormatException
            MessageBox.Show("Formato URL non valido per " & siteName & ".", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub WebView2_CoreWebView2InitializationCompleted(sender As Object, e As EventArgs) Handles webView.CoreWebView2InitializationCompleted
        ' CoreWebView2 is Nothing until initialization completes, so the popup handler can only be
        ' attached here.
        If webView.CoreWebView2 IsNot Nothing Then
            AddHandler webView.CoreWebView2.NewWindowRequested, AddressOf WebView2_NewWindowRequested
        End If
    End Sub

    Private Sub WebView2_NewWindowRequested(sender As Object, e As CoreWebView2NewWindowRequestedEventArgs)
        ' Marking the request handled stops a new window; the link opens in the same browser
        ' instead.
        e.Handled = True
        webView.CoreWebView2.Navigate(e.Uri)
    End Sub

    ''' <summary>
    ''' Navigates to the address typed or chosen in ComboBox1 after adding a scheme. It skips blank
    ''' and about:blank, puts new addresses at the top of the list, and ignores every error
    ''' silently.
    ''' </summary>
    Private Sub CambioLinkWeb()
        Try
            Dim urlToLoad As String = ComboBox1.Text.Trim()
            If String.IsNullOrWhiteSpace(urlToLoad) Then Exit Sub
            If urlToLoad.Equals("about:blank", StringComparison.OrdinalIgnoreCase) Then Exit Sub
            urlToLoad = ConSchema(urlToLoad)
            ComboBox1.Text = urlToLoad
            If webView IsNot Nothing AndAlso webView.CoreWebView2 IsNot Nothing Then
                Try
                    webView.Source = New Uri(urlToLoad)
                    If Not ComboBox1.Items.Contains(urlToLoad) Then
                        ComboBox1.Items.Insert(0, urlToLoad)
                    End If
                Catch uriEx As UriFormatException
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ' The address as typed or chosen, with http:// or https:// in front when it has neither.
    Private Function ConSchema(urlToLoad As String) As String
        If Not urlToLoad.StartsWith("http://", StringComparison.OrdinalIgnoreCase) AndAlso
       Not urlToLoad.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
            urlToLoad = If(CheckBox1.Checked, "http://" & urlToLoad, "https://" & urlToLoad)
        End If
        Return urlToLoad
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The about:blank entry is taken out of the list before navigating, since CambioLinkWeb
        ' never loads it.
        If ComboBox1.Items.Contains("about:blank") Then
            ComboBox1.Items.Remove("about:blank")
        End If
        CambioLinkWeb()
    End Sub

    Private Sub EDITModeIniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EDITModeIniToolStripMenuItem.Click

        MessageBox.Show("Remember to restart the application after making changes to the file in <MENU>FORCE RESTART APP>.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Try
            ' Ottiene il percorso di "I miei documenti"
            Dim documentsPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

            ' Definisce il percorso completo della cartella e del file
            Dim folderPath As String = Path.Combine(documentsPath, "dxclusterclick")
            Dim filePath As String = Path.Combine(folderPath, "mode.ini")

            ' Crea la cartella se non esiste
            If Not Directory.Exists(folderPath) Then
                ' A new folder or missing file gets a one-line comment header, so Notepad always
                ' opens an existing file.
                Directory.CreateDirectory(folderPath)
                ' Verifica e crea il file se non esiste
                If Not File.Exists(filePath) Then
                    ' Genera un contenuto di esempio per il file
                    File.WriteAllText(filePath, "; mode.ini - Configuration File" & vbCrLf)
                End If
            Else
                ' Verifica e crea il file se non esiste
                If Not File.Exists(filePath) Then
                    ' Genera un contenuto di esempio per il file
                    File.WriteAllText(filePath, "; mode.ini - Configuration File" & vbCrLf)
                End If
            End If

            ' Apre Notepad con il file mode.ini
            System.Diagnostics.Process.Start("notepad.exe", filePath)

        Catch ex As Exception
            ' Gestisce eventuali errori
            MessageBox.Show("Error mode.ini: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub HomePageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HomePageToolStripMenuItem.Click
        ' If webView is Nothing or the address is rejected, the error is skipped and nothing
        ' happens.
        On Error Resume Next
        webView.Source = New Uri("https://www.hamsoftware.example/dxclusterclick")
    End Sub

    Private Sub Wlog2000LogbookToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Wlog2000LogbookToolStripMenuItem.Click
        On Error Resume Next
        webView.Source = New Uri("http://www.logbook-software.example")
    End Sub

    Private Sub FTdxCATSplitterWebToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FTdxCATSplitterWebToolStripMenuItem.Click
        On Error Resume Next
        webView.Source = New Uri("https://www.hamsoftware.example/ftdxcat")
    End Sub

    Private Sub FAQToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FAQToolStripMenuItem.Click
        On Error Resume Next
        webView.Source = New Uri("https://www.hamsoftware.example/dxclusterclick/faq.htm")
    End Sub

    Private Sub HistoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HistoryToolStripMenuItem.Click
        On Error Resume Next
        webView.Source = New Uri("https://www.hamsoftware.example/dxclusterclick/history.htm")
    End Sub

    Private Sub InfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InfoToolStripMenuItem.Click
        MessageBox.Show("DxClusterClick " & appVersion, "DxClusterClick INFO", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub RESTARTAPPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RESTARTAPPToolStripMenuItem.Click
        Application.Restart()
    End Sub

    Private Sub EDITWEBLINKToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EDITWEBLINKToolStripMenuItem.Click

        MessageBox.Show("Remember to restart the application after making changes to the file in <MENU>FORCE RESTART APP>.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Try
            ' Apre Notepad con il file del menu WEBLINK
            System.Diagnostics.Process.Start("notepad.exe", PercorsoIni("DxClusterClick_web.ini"))
        Catch ex As Exception
            MessageBox.Show("Error DxClusterClick_web.ini: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub REGISTERToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles REGISTERToolStripMenuItem.Click
        ApreRegister()
    End Sub

    ''' <summary>
    ''' Both timers are paused while the registration dialog is open. They restart only if
    ''' ConfermaSeriale is still 0 after it closes.
    ''' </summary>
    Private Sub ApreRegister()
        Timer1.Stop()
        Timer2.Stop()
        Form2.ShowDialog()
        If ConfermaSeriale = 0 Then
            Timer1.Start()
            Timer2.Start()
        End If

    End Sub

    Private Sub CheckUPDATEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckUPDATEToolStripMenuItem.Click
        CheckVersione = 1
        VerificaAggiornamenti()
    End Sub

    ''' <summary>
    ''' The expected serial is the SHA-256 of name|call|key in UTF-8, written as 64 lowercase hex
    ''' digits. The comparison ignores case, so an upper-case entry also matches.
    ''' </summary>
    Private Sub VerificaSeriale()
        ' Controlla che nessun campo sia vuoto
        If String.IsNullOrWhiteSpace(SerNome) OrElse String.IsNullOrWhiteSpace(SerCall) OrElse String.IsNullOrWhiteSpace(SerSeriale) Then
            MessageBox.Show("All serial fields must be completed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Concatena i dati per formare l'input da verificare
        Dim input As String = SerNome & "|" & SerCall & "|" & "YOUR_SECRET_KEY"

        ' Calcola l'hash dell'input combinato
        Dim hash256 As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(input)
        Dim hashString As String = BitConverter.ToString(hash256.ComputeHash(bytes)).Replace("-", "").ToLower()

        ' Confronta il serial inserito con l'hash calcolato
        If SerSeriale.Equals(hashString, StringComparison.OrdinalIgnoreCase) Then
            ConfermaSeriale = 1
        Else
            MessageBox.Show("Your serial number is not valid! Please check the entered information.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On mismatch the reg.srv file under Documents\dxclick is deleted and the dialog
            ' reopened. ConfermaSeriale is set to 0 only after that dialog closes.
            Dim filePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "dxclick", "reg.srv")
            If System.IO.File.Exists(filePath) Then System.IO.File.Delete(filePath)
            ApreRegister()
            ConfermaSeriale = 0
        End If

    End Sub


    ''' <summary>
    ''' Downloads a list and compares each trimmed, upper-cased line with "NAME/CALL". A match
    ''' restarts both timers and clears the registration. A network or parse failure is swallowed
    ''' and leaves the state unchanged.
    ''' </summary>
    Private Sub ControllaBlacklist()

        Try
            ' Definizione dei dati per verificare la blacklist
            SerNome = UCase(SerNome)
            SerCall = UCase(SerCall)
            Dim DatoControlloBlacklist As String = SerNome & "/" & SerCall

            ' URL del file della blacklist
            Dim blacklistUrl As String = "https://www.hamsoftware.example/dxclusterclick/lista.txt"

            ' Download e controllo della lista nera
            Dim blackcheker As New System.Net.WebClient()
            ' DownloadString is synchronous, so the window waits on the network during each Timer2
            ' tick.
            Dim linee() As String = blackcheker.DownloadString(blacklistUrl).Split(New String() {Environment.NewLine}, StringSplitOptions.None)

            ' Ciclo attraverso le linee per trovare una corrispondenza
            For Each linea In linee
                If UCase(linea.Trim()).Equals(DatoControlloBlacklist) Then
                    ' Timer2 is paused while the message is on screen, so another tick cannot
                    ' raise a second one.
                    Timer2.Stop()
                    MessageBox.Show("Sorry dear " & SerNome & " " & SerCall & "" & vbCrLf & vbCrLf &
                                    "Your seriale number is banned due to a alleged distribution of your personal serial number!" & vbCrLf & vbCrLf &
                                    "Please contact our support!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Timer2.Start()
                    Timer1.Start()
                    ConfermaSeriale = 0
                    Exit Sub
                End If
            Next
        Catch ex As Exception
        End Try


    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ControllaBlacklist()
    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        ' Only typed keys are upper-cased; text pasted into the box keeps its case.
        e.KeyChar = Char.ToUpper(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Leaving the box saves every setting, not only this text.
    ''' </summary>
    Private Sub TextBox2_Leave(sender As Object, e As EventArgs) Handles TextBox2.Leave
        SalvaImpostazioni()
    End Sub

    ''' <summary>
    ''' Sends the frequency and, unless the mode is NONE, the mode to the active OmniRig radio, then
    ''' shows both in Label2. Each statement that fails is skipped, so the label is still updated.
    ''' </summary>
    Public Sub MandaFrequenzaOmnirig()
        On Error Resume Next
        ' CDec parses with the current culture, and Int drops the fraction after multiplying:
        ' 14074.2505 becomes 14074250.
        Dim freq_align As Integer = Int(CDec(FrequenzaOmniRig) * 1000)
        ActiveRig.SetSimplexMode(freq_align)

        If CmbMode.Text <> "NONE" Then
            ActiveRig.Mode = CInt(COMANDOMODE)
        End If
        Label2.Text = "OMNIRIG CAT: <" & freq_align & "> <Ref:" & COMANDOMODE & ">"
    End Sub

    ''' <summary>
    ''' Creates the OmniRig COM object by its ProgID on first use and rejects an interface version
    ''' below 257. It then binds ActiveRig to Rig1 or Rig2 from the exact CmbRadio text. An existing
    ''' engine is reused and only the rig binding is redone.
    ''' </summary>
    Private Sub StartOmniRig()
        ' Verifica se OmniRigEngine è già inizializzato correttamente
        If OmniRigEngine Is Nothing Then
            Try

                ' Inizializza l'engine
                OmniRigEngine = CType(CreateObject("OmniRig.OmniRigX"), OmniRig.OmniRigX)

                ' Controlla che OmniRigEngine sia disponibile
                If OmniRigEngine.InterfaceVersion < 257 Then
                    MsgBox("OmniRig is not installed correctly or the version is too old. Please install a compatible version.", MsgBoxStyle.Critical, "OmniRig Error")
                    OmniRigEngine = Nothing
                    Exit Sub
                End If

                ' Controlla che l'engine sia stato avviato
                If OmniRigEngine Is Nothing Then
                    MsgBox("OmniRig was not started correctly.", MsgBoxStyle.Critical, "OmniRig Error")
                    Exit Sub
                End If

                ' Verifica e associa la radio selezionata
                Select Case CmbRadio.Text
                    Case "OMNIRIG1"
                        ActiveRig = OmniRigEngine.Rig1
                    Case "OMNIRIG2"
                        ActiveRig = OmniRigEngine.Rig2
                    Case Else
                        ' For any other text ActiveRig keeps whatever rig it held before.
                        MsgBox("Selected radio is not valid.", MsgBoxStyle.Critical, "Error")
                End Select

            Catch ex As Exception
                ' Any failure while creating the engine clears OmniRigEngine, so the next call
                ' tries to create it again.
                MsgBox("Error starting OmniRig or not installed: " & ex.Message, MsgBoxStyle.Critical, "OmniRig Error")
                OmniRigEngine = Nothing
            End Try
        Else
            ' Se OmniRigEngine è già inizializzato, associa semplicemente la radio
            Select Case CmbRadio.Text
                Case "OMNIRIG1"
                    ActiveRig = OmniRigEngine.Rig1
                Case "OMNIRIG2"
                    ActiveRig = OmniRigEngine.Rig2
                Case Else
                    MsgBox("Selected radio is not valid.", MsgBoxStyle.Critical, "Error")
            End Select
        End If
    End Sub
End Class
