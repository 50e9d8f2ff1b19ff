' Sets up the main window: it restores geometry and settings, adds a WebView2 browser below the
' toolbar, loads the last page, and injects a script that posts a double-clicked frequency back to
' the host. The load handler then reads the registration file, starts an online version check, and
' switches between unregistered and registered modes, each with its own timer. Last, it snapshots
' control data and lays out the controls. The remaining handlers drive navigation and zoom, and
' they funnel typed addresses through CaricaURL.
Imports Microsoft.Web.WebView2.WinForms

Partial Public Class Form1
    Inherits Form

    Private Async Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Label1 works as a busy indicator while startup runs. It is hidden again once layout
        ' finishes.
        Label1.Visible = True
        Label1.BringToFront()
        Me.Text = "DXClusterClick " & appVersion & "  -  © 2025-2026 by Mario Rossi operator@example.com"
        ' The window is restored before settings and COM ports are loaded, so later steps such as
        ' the screen check and the port label see the restored values.
        RipristinaFinestra()
        CaricaImpostazioni() ' Carica le impostazioni all'avvio
        PopolaComboBoxCOM()

        ' Aggiunge la WebView2 al form dinamicamente (senza designer)
        webView = New WebView2()
        ' The browser is placed 55 pixels below the COM button. Its size is taken from the form's
        ' current size, before the final resize at the end of loading.
        webView.Location = New Point(0, btnConfiguraCOM.Bottom + 55)
        webView.Size = New Size(Me.Width - 16, Me.Height - webView.Top - 39)
        Me.Controls.Add(webView)
        ' CoreWebView2 is Nothing until this await finishes, and the handler attach and script
        ' injection below both depend on it.
        Await webView.EnsureCoreWebView2Async()

        Dim ultimaPagina As String = My.Settings.ultimaPagina
        ' An empty or blank saved page falls back to the default cluster site, and both the
        ' address box and the browser get that same address.
        If Not String.IsNullOrWhiteSpace(ultimaPagina) Then
            ComboBox1.Text = ultimaPagina
            webView.Source = New Uri(ultimaPagina)
        Else
            ComboBox1.Text = "http://www.dxsummit.fi"
            webView.Source = New Uri("http://www.dxsummit.fi")
        End If
        AddHandler webView.CoreWebView2.NavigationCompleted, AddressOf OnWebViewNavigationCompleted

        ' The call is not awaited. The script runs in whichever document is loaded at that moment,
        ' and a later navigation replaces that document.
        AttivaClickListener()

        ' With port COM3 and 9600 baud, for example, the label reads "(COM3/9600)".
        LblComBaud.Text = "(" & cmbComPort.Text & "/" & cmbBaudRate.Text & ")"

        ' If the restored rectangle overlaps no monitor's working area, as after a monitor is
        ' removed, the window is centred instead of opening off-screen.
        If Not System.Windows.Forms.Screen.AllScreens.Any(Function(s) s.WorkingArea.IntersectsWith(New Rectangle(Me.Location, Me.Size))) Then
            Me.CenterToScreen()
        End If


        Dim fileReg As String = System.IO.Path.Combine(
    System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "dxclick"),
    "reg.srv")


        If System.IO.File.Exists(fileReg) Then
            Try
                Dim lines() As String = System.IO.File.ReadAllLines(fileReg)
                ' The file needs at least three lines: name, call and serial. Name and call are
                ' uppercased, and any lines past the third are ignored.
                If lines.Length >= 3 Then
                    SerNome = UCase(lines(0))
                    SerCall = UCase(lines(1))
                    SerSeriale = lines(2)
                    VerificaSeriale()
                Else
                    MessageBox.Show("Serial not compatible in reg file!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ApreRegister()
                End If
            Catch ex As Exception
                MessageBox.Show("Serial error file: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ApreRegister()
            End Try

        Else
            MessageBox.Show("APP NOT REGISTERED", "DxClusterClick INFO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ApreRegister()
        End If
        ' This call is not awaited, so the registration branch below runs while the download may
        ' still be in progress.
        VerificaAggiornamenti()

        ' A value of 0 selects unregistered mode: Timer1 runs, Timer2 is stopped, topmost is
        ' turned off, and the register dialog opens. Any other value does the reverse and marks
        ' the menu item green.
        If ConfermaSeriale = 0 Then
            Me.TopMost = False
            Me.ChkOnTop.Checked = False

            Timer1.Enabled = True
            Timer2.Stop()

            Me.Text &= "              **** UNREGISTERED ****"

            ApreRegister()
        Else
            Timer1.Stop()
            Timer2.Enabled = True
            Me.Text &= "              Registered to: " & SerNome & " - " & SerCall
            REGISTERToolStripMenuItem.Checked = True
            REGISTERToolStripMenuItem.ForeColor = Color.Green
            REGISTERToolStripMenuItem.Text = "REGISTERED"
            REGISTERToolStripMenuItem.BackColor = SystemColors.Control

        End If
        PopulateWebLinksMenu()

        ControlloModeIni()

        ' OmniRig is started only when the radio selection text begins with "OMNIRIG".
        If CmbRadio.Text.StartsWith("OMNIRIG") Then
            StartOmniRig()
        End If

        ' Preveniamo aggiornamenti indesiderati
        isLoading = False
        ' Imposta i valori SOLO DOPO il caricamento
        lastValidBaudRate = cmbBaudRate.SelectedItem
        ' These values are captured after isLoading is cleared, so they reflect the selections
        ' that loading left in place.
        lastValidComPort = cmbComPort.SelectedItem

        ' Salviamo i dati originali di tutti i controlli del Form
        For Each ctrl As Control In Controls
            ' Only the form's top-level controls are passed here. The snapshot is taken before the
            ' resize calls below change their layout.
            SalvaDatiOriginali(ctrl)
        Next
        Label1.Visible = False
        RidimensionaControlli()
        AggiornaPosizioneWebView2()

    End Sub


    Private Async Sub AttivaClickListener()
        ' The script matches 1 to 8 digits with up to 3 optional decimals. It tries the clicked
        ' node first, then its enclosing table cell. For a cell reading "21245.0 FT8" it posts
        ' "21245.0". It also clears the previous yellow cell and red text before highlighting the
        ' new ones.
        Dim jsCode As String = "
/* -----------------------------------------------------------------
   Evidenzia e invia al VB.NET la frequenza su doppio‑click.
   Riconosce stringhe del tipo: 21245.0 FT8, 144174.0 kHz, 7009 CW …
-------------------------------------------------------------------*/
document.querySelectorAll('*').forEach(el => el.style.cursor = 'default');

let lastSelectedCell = null;
let lastSelectedFreqEl = null;

document.addEventListener('dblclick', e => {
    let target = e.target;

    // Pattern numerico: 4‑7 cifre, decimali facoltativi (.0, .174, …)
    const freqRegex = /\b\d{1,8}(?:\.\d{1,3})?\b/;

    // 1) prova sul nodo cliccato
    let m = (target.innerText || '').match(freqRegex);

    // 2) se necessario, prova sull’intera cella <td>/<th> (può contenere testo misto)
    if (!m) {
        const cell = target.closest('td,th');
        if (cell) m = cell.innerText.match(freqRegex);
        target = cell || target;   // useremo questa per l’evidenziazione
    }

    if (!m) return;                // nessuna frequenza trovata → esci
    const freqStr = m[0];          // es. '21245.0'

    /* --- reset vecchie evidenziazioni --- */
    if (lastSelectedCell) lastSelectedCell.style.backgroundColor = '';
    if (lastSelectedFreqEl) {
        lastSelectedFreqEl.style.color = '';
        lastSelectedFreqEl.style.fontWeight = '';
    }

    /* --- evidenzia la cella e l’elemento cliccato --- */
    if (target) {
        const cell = target.closest('td,th') || target;
        cell.style.backgroundColor = 'yellow';
        lastSelectedCell = cell;
    }
    if (e.target) {                // rosso solo sul testo che hai cliccato
        e.target.style.color = 'red';
        e.target.style.fontWeight = 'bold';
        lastSelectedFreqEl = e.target;
    }

    /* --- invia solo la frequenza (numero) al codice VB.NET --- */
    window.chrome.webview.postMessage(freqStr);
});
"
        Await webView.CoreWebView2.ExecuteScriptAsync(jsCode)
    End Sub

    ''' <summary>
    ''' Label1 is shown during the check and hidden when it ends. The download runs on a worker
    ''' thread so the UI thread stays free.
    ''' </summary>
    Private Async Sub VerificaAggiornamenti()
        Label1.Visible = True
        Label1.BringToFront()

        Dim baseUrl As String = "https://updates.example/dxclusterclick/ver.htm"

        Try
            Dim risultato As String = Await Task.Run(Function()
                                                         Using client As New Net.WebClient()
                                                             Return client.DownloadString(baseUrl)
                                                         End Using
                                                     End Function)
            ' The reply must start with "V". From "V1.25" the four characters after it give 1.25,
            ' which is compared numerically with characters 2 to 5 of appVersion, for example
            ' "v1.20", giving 1.20.
            If UCase(Mid(risultato, 1, 1)) = "V" Then
                risultato = Trim(Mid(risultato, 2, 4))
                If Val(risultato) > Val(Mid(appVersion, 2, 4)) Then
                    MsgBox("DxClusterClick update..." & vbCrLf & vbCrLf &
                           "The New version [v" & Trim(risultato) & "] Is now available for update!" & vbCrLf & vbCrLf &
                           "Your installed version [" & Mid(appVersion, 1, 5) & "]...",
                           MsgBoxStyle.Information, "DxClusterClick WebServer ONLINE")

                    Process.Start("https://updates.example/dxclusterclick")
                Else
                    ' When the check was requested, with CheckVersione set to 1, the up-to-date
                    ' result is shown once and the flag is reset. Otherwise nothing is shown.
                    If CheckVersione = 1 Then
                        MsgBox("DxClusterClick check online update..." & vbCrLf & vbCrLf &
                               "Online version [v" & Trim(risultato) & "]!" & vbCrLf & vbCrLf &
                               "Your installed version [" & Mid(appVersion, 1, 5) & "]...",
                               MsgBoxStyle.Information, "DxClusterClick WebServer ONLINE")
                        CheckVersione = 0
                    End If
                End If
            End If
        Catch ex As Exception
            ' Connection errors stay silent unless the check was requested.
            If CheckVersione = 1 Then
                MsgBox("Error Connecting to Internet WebServer", MsgBoxStyle.Information, "DxClusterClick WebServer OFFLINE")
            End If
        End Try
        Label1.Visible = False
        Label1.SendToBack()
    End Sub

    ' funzione asincrona per ComboBox1
    Private Async Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' This keeps the Enter key from reaching the combo box after navigation has been
            ' triggered.
            e.SuppressKeyPress = True
            Await CaricaURL()
        End If
    End Sub

    ' funzione asincrona per btnGo
    Private Async Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        Await CaricaURL()
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        webView.GoBack()
    End Sub

    Private Sub btnForward_Click(sender As Object, e As EventArgs) Handles btnForward.Click
        webView.GoForward()
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        webView.Reload()
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ComboBox1.Text = ""
    End Sub

    Private Sub btnZoomIn_Click(sender As Object, e As EventArgs) Handles btnZoomIn.Click
        ' Starting from 100, one click gives 110 and a ZoomFactor of 1.1.
        zoomLevel += 10
        webView.ZoomFactor = zoomLevel / 100
    End Sub

    Private Sub btnZoomOut_Click(sender As Object, e As EventArgs) Handles btnZoomOut.Click
        ' The zoom stays above zero.
        If zoomLevel > 10 Then zoomLevel -= 10
        ' Repeated clicks stop at 10, which gives a ZoomFactor of 0.1.
        webView.ZoomFactor = zoomLevel / 100
    End Sub

    ''' <summary>
    ''' An invalid address makes the Uri constructor throw, and the error is shown in a message box.
    ''' Settings are saved in every case, including empty input and failures.
    ''' </summary>
    Private Async Function CaricaURL() As Task
        Dim urlToLoad As String = ComboBox1.Text.Trim()
        If Not String.IsNullOrWhiteSpace(urlToLoad) Then

            Try
                Dim targetUri As New Uri(ConSchema(urlToLoad))

                If webView IsNot Nothing AndAlso webView.CoreWebView2 IsNot Nothing Then
                    ' The browser goes to a blank page first and waits 300 ms. The target then
                    ' loads as a new navigation even when it equals the current page.
                    webView.CoreWebView2.Navigate("about:blank")
                    Await Task.Delay(300)
                    webView.CoreWebView2.Navigate(targetUri.ToString())
                Else
                    webView.Source = targetUri
                End If

                ComboBox1.Text = targetUri.ToString()

            Catch ex As Exception
                MessageBox.Show("URL non valido: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        My.Settings.Save()
    End Function

End Class
