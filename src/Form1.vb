Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private WithEvents OmniRigEngine As OmniRig.OmniRigX
    Dim ActiveRig As OmniRig.RigX
    Dim FrequenzaOmniRig As String = ""

    <DllImport("user32.dll")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <DllImport("user32.dll")>
    Private Shared Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As Integer, lParam As Integer) As IntPtr
    End Function

    ' Muovi la finestra trascinandola
    Private Sub Form1_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        ' Il click sinistro viene trattato come trascinamento
        If e.Button = MouseButtons.Left Then
            ' The form holds mouse capture after MouseDown. It is released first so the system
            ' move loop can take the mouse; otherwise the window does not follow the drag.
            ReleaseCapture()
            ' &H112 is WM_SYSCOMMAND and &HF012 is SC_MOVE combined with the caption hit-test, so
            ' Windows runs its own move loop as if the title bar had been grabbed.
            SendMessage(Me.Handle, &H112, &HF012, 0) ' Muove la finestra
        End If
    End Sub

    Private WithEvents webView As WebView2
    Private WithEvents serialPort As SerialPort

    Public CLICKBAND As String = ""
    Public CLICKMODE As String = ""
    Public CLICKFREQ As String = ""
    Public COMANDOMODE As String = ""
    Private comPort As String = "COM1"
    Private baudRate As Integer = 9600
    Public appVersion As String = "v2.18"
    Public CheckVersione As Integer


    Public SerNome As String = ""
    Public SerCall As String = ""
    Public SerSeriale As String = ""
    Public ConfermaSeriale As Integer = 0

    Private Const CodiceSegreto As String = "<SECRET_CODE>" ' Aggiungi un codice segreto personalizzato
    Private isLoading As Boolean = True
    Private lastValidBaudRate = Nothing
    Private lastValidComPort = Nothing

    Private isRestoring As Boolean = False


    ' Zoom factor (inizializza a 100%)
    Private zoomLevel As Integer = 100

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents btnClear As Button
    Friend WithEvents RESETModeIniToDefaultToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RESETWEBLINKToDefaultToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RESTARTAPPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnRefresh As Button
    Friend WithEvents btnZoomIn As Button
    Friend WithEvents btnZoomOut As Button
    Friend WithEvents BtTitolo1 As Button
    Friend WithEvents BtTitolo2 As Button
    Friend WithEvents BtTitolo3 As Button
    Friend WithEvents BtTitolo4 As Button
    Friend WithEvents DELETEOLDConfigOrCacheToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DELETEOLDCONFIGToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents BtTitolo5 As Button
    Friend WithEvents BtTitolo6 As Button
    Friend WithEvents BtTitolo7 As Button
    Friend WithEvents BtTitolo8 As Button
    Friend WithEvents BACKUPRESTOREToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BACKUPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RESTOREToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents DELETEWEBCACHEToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents BtTitolo9 As Button
    Friend WithEvents BtTitolo10 As Button
    Friend WithEvents ChkResize As CheckBox
    Friend WithEvents btnTranslate As Button
    Friend WithEvents BANDWEBLINKUpdateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label2 As Label
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub RipristinaFinestra()
        ' Imposta la posizione iniziale della finestra in modo manuale
        Me.StartPosition = FormStartPosition.Manual

        ' Se la finestra è minimizzata, ripristinala
        If Me.WindowState = FormWindowState.Minimized Then
            ' The window is brought out of the minimized state before the saved bounds are
            ' applied.
            Me.WindowState = FormWindowState.Normal
        End If

        ' Ottieni la posizione e dimensione salvate
        Dim savedLocation As New Point(My.Settings.WindowLocationX, My.Settings.WindowLocationY)
        Dim savedSize As New Size(My.Settings.WindowWidth, My.Settings.WindowHeight)

        ' Calcola i limiti del rettangolo della finestra da ripristinare
        Dim windowRectangle As New Rectangle(savedLocation, savedSize)

        ' Verifica se la finestra è visibile su uno qualsiasi dei monitor
        If Not IsInAnyScreen(windowRectangle) Then
            ' Se la finestra non è visibile su nessun monitor, impostare una posizione predefinita
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.Location = New Point(100, 100) ' Posizione predefinita
            Me.Size = New Size(1000, 800) ' Dimensione predefinita
        Else
            ' Ripristina la posizione e la dimensione salvate
            Me.Location = savedLocation
            Me.Size = savedSize
        End If

        ' Ripristina lo stato massimizzato se necessario
        If My.Settings.WindowIsMaximized Then
            ' Maximizing after Size is set keeps the saved size as the bounds the window returns
            ' to when restored.
            Me.WindowState = FormWindowState.Maximized
        End If


    End Sub

    Private Sub SalvaDatiOriginali(ctrl As Control)
        ' This replaces whatever Tag held with the current size, position and font size. If it is
        ' called after a resize, the resized values become the new baseline.
        ctrl.Tag = New ControlTagInfo(
    ctrl.Width,
    ctrl.Height,
    ctrl.Left,
    ctrl.Top,
    ctrl.Font.Size
)

    End Sub

    Private Sub OnWebViewNavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs)
        If e.IsSuccess Then
            ' Attiva il listener per i click dopo che la pagina è caricata
            AttivaClickListener()
            ' Gestisci i messaggi ricevuti dal browser (una sola sottoscrizione)
            RemoveHandler webView.CoreWebView2.WebMessageReceived, AddressOf WebMessageReceived
            ' Removing before adding keeps exactly one subscription across repeated successful
            ' navigations. Without it each page load would add another handler, and one click
            ' would send the frequency several times. Removing a handler that is not attached does
            ' nothing.
            AddHandler webView.CoreWebView2.WebMessageReceived, AddressOf WebMessageReceived
        End If

        ' 1. Aggiorna la ComboBox con la nuova pagina
        Dim currentUrl As String = webView.Source.ToString()
        ComboBox1.Text = currentUrl ' Aggiorna il testo della ComboBox

        ' 2. Aggiungi la pagina attuale alla ComboBox (se non già presente)
        If Not ComboBox1.Items.Contains(currentUrl) Then
            ComboBox1.Items.Insert(0, currentUrl) ' Inserisci la nuova pagina in cima
            ComboBox1.SelectedIndex = 0 ' Seleziona la pagina appena caricata

            ' Limita il numero di elementi nella ComboBox
            If ComboBox1.Items.Count > 50 Then
                ' Items are added one at a time, so the count reaches at most 51 and drops back to
                ' 50. For example, the 51st distinct page goes to index 0 and the oldest at index
                ' 50 is removed.
                ComboBox1.Items.RemoveAt(ComboBox1.Items.Count - 1) ' Rimuove l'elemento meno recente
            End If
        End If
    End Sub

    Private Sub PopolaComboBoxCOM()
        Try
            ' Ottieni la lista delle porte disponibili
            Dim availablePorts As String() = SerialPort.GetPortNames()

            ' Verifica se esistono porte COM disponibili
            If availablePorts.Length > 0 Then
                ' Ordina le porte COM in ordine alfabetico
                Array.Sort(availablePorts)

                ' Aggiorna la ComboBox con le porte disponibili
                cmbComPort.Items.Clear()
                cmbComPort.Items.AddRange(availablePorts)

                ' Seleziona di default la porta COM salvata o la prima della lista se non è valida
                If cmbComPort.Items.Contains(comPort) Then
                    cmbComPort.SelectedItem = comPort
                Else
                    cmbComPort.SelectedItem = availablePorts(0)
                End If
            Else
                ' Se non ci sono porte disponibili, mostra un messaggio di errore
                MessageBox.Show("No available COM port...")
                ' With no ports found, a COM1 entry is still added so the combo always has a
                ' selection.
                cmbComPort.Items.Clear()
                cmbComPort.Items.Add("COM1")
                cmbComPort.SelectedItem = "COM1"
            End If
        Catch ex As Exception
            ' Failures are only shown to the user, and the combo keeps whatever items it already
            ' had.
            MessageBox.Show("Error on COM port: " & ex.Message)
        End Try
    End Sub

    Private Sub WebMessageReceived(sender As Object, e As CoreWebView2WebMessageReceivedEventArgs)
        ' Ricevi i dati dal browser
        Dim receivedMessage As String = e.WebMessageAsJson.Trim(""""c)

        ' Aggiunta di logica per gestire il formato JSON proveniente dal browser
        If IsNumeric(receivedMessage) Then
            InviaFrequenza(receivedMessage)
        End If


    End Sub

End Class
