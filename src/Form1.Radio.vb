' Turns a clicked frequency in kHz into a radio command and sends it, and also loads settings at
' startup and releases the COM port and OmniRig on exit. InviaFrequenza checks the value against
' the range of the radio type chosen in CmbRadio and converts it to zero-padded hertz. It then
' calls ChiamaModo and CreaModo to fill CLICKMODE and COMANDOMODE, and either hands off to
' MandaFrequenzaOmnirig or writes an FA command, plus any mode command, to a serial port it opens
' on demand. The comPort and baudRate fields come from CaricaImpostazioni, and the port stays open
' between calls until FormClosing closes it.
Imports System.IO.Ports
Imports System.Globalization
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the frequency as kHz text with either a comma or a dot as decimal mark. Any parse,
    ''' port or write error falls to the catch and is shown in a message box rather than thrown.
    ''' </summary>
    Private Sub InviaFrequenza(frequenza As String)
        Dim LunghezzaFreq As Integer
        Dim FrequenzaRadio As Double
        Dim FormatoNumerico As String
        Dim ComandoCat As String = ""
        Try

            ' Swapping the comma for a dot and parsing with the invariant culture makes "7074,5"
            ' and "7074.5" both read as 7074.5, whatever the system locale.
            Dim FrequenzaD As Double = Double.Parse(frequenza.Replace(",", "."), CultureInfo.InvariantCulture)

            ' Each radio type sets three things: the digit count of the frequency field, the
            ' highest kHz accepted and the zero-pad format. Both Yaesu types format to nine
            ' digits, and the 8-digit form is cut later.
            Select Case CmbRadio.SelectedItem.ToString
                Case "YAESU 9chr"
                    LunghezzaFreq = 9
                    FrequenzaRadio = 999999.999
                    FormatoNumerico = "000000000"
                Case "YAESU 8chr"
                    LunghezzaFreq = 8
                    FrequenzaRadio = 99999.999
                    FormatoNumerico = "000000000"
                Case "ELECRAFT", "KENWOOD", "SDR"
                    LunghezzaFreq = 11
                    FrequenzaRadio = 99999999.999
                    FormatoNumerico = "00000000000"
                Case "OMNIRIG1", "OMNIRIG2"
                    LunghezzaFreq = 10
                    ' In kHz, the most whole hertz that SetSimplexMode takes as an Integer.
                    FrequenzaRadio = Integer.MaxValue / 1000
                    FormatoNumerico = "00000000000"
                Case Else
                    ' An unrecognized radio stops here, before any mode lookup or transmission.
                    MessageBox.Show("Please Select a valid radio!" & vbCrLf & vbCrLf &
                     "It must be between > 30.000 kHz And < " & FrequenzaRadio.ToString & " kHz",
                    "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
            End Select

            ' Out-of-range values, including anything below 1 kHz, only update the label and send
            ' nothing.
            If FrequenzaD < 1 Or FrequenzaD > FrequenzaRadio Then
                LblFreq2.Text = "*** FREQ <OUT OF RANGE> ***"
                Exit Sub
            End If

            ' Multiplying as Decimal before Floor avoids binary rounding, so 14074.5 kHz gives
            ' exactly 14074500 Hz. From here on FrequenzaRadio holds hertz, not the range limit.
            ' FrequenzaOmniRig keeps the kHz value for every type except the 8-digit Yaesu.
            If LunghezzaFreq = 8 Then
                FrequenzaRadio = Math.Floor(CDec(FrequenzaD) * 1000)
            Else
                FrequenzaRadio = Math.Floor(CDec(FrequenzaD) * 1000)
                FrequenzaOmniRig = FrequenzaD
            End If
            ' With format "000000000", 14074500 becomes "014074500". CLICKFREQ keeps this
            ' full-width string even for the 8-digit Yaesu.
            Dim stringFreq = FrequenzaRadio.ToString(FormatoNumerico)
            CLICKFREQ = stringFreq

            ' CreaModo runs after ChiamaModo. For AUTO it leaves CLICKMODE untouched, so whatever
            ' CLICKMODE holds after ChiamaModo is the value it maps to a mode command.
            ChiamaModo()
            CreaModo()

            LblFreq2.Text = "Last clicked freq: " + frequenza + " kHz / " + CLICKMODE + "   [" + CLICKBAND + "]"

            Select CmbRadio.SelectedItem.ToString
                ' OmniRig types never use the serial port; they return right after
                ' MandaFrequenzaOmnirig.
                Case "OMNIRIG1", "OMNIRIG2"
                    MandaFrequenzaOmnirig()
                    Exit Sub
            End Select

            ' For the 8-digit Yaesu the first pad digit is dropped, so 7074 kHz formats to
            ' "007074000" and is sent as "07074000". The 99999.999 kHz cap keeps the hertz value
            ' within eight digits, so the removed character is always a zero.
            If LunghezzaFreq = 8 Then stringFreq = stringFreq.Substring(1)

            ' With mode NONE only the frequency goes out. Otherwise the mode command follows in
            ' the same write, e.g. "FA00014074000;MD2;" for a Kenwood in USB. When CreaModo found
            ' no code, COMANDOMODE is empty and the result matches NONE.
            If CmbMode.Text = "NONE" Then
                ComandoCat = "FA" + stringFreq + ";"
            Else
                ComandoCat = "FA" + stringFreq + ";" + COMANDOMODE
            End If

            ' The port is opened on first use with the stored name and baud rate, 8 data bits, no
            ' parity and one stop bit, then reused on later calls. The label turning green shows
            ' it is open.
            If serialPort Is Nothing OrElse Not serialPort.IsOpen Then
                serialPort = New SerialPort(comPort, baudRate, Parity.None, 8, StopBits.One)
                serialPort.Open()
                LblComBaud.ForeColor = Color.Lime
            End If
            ' WriteLine appends the port's NewLine after the semicolon-terminated command.
            serialPort.WriteLine(ComandoCat)
            Label2.Text = "CAT TX: <" + ComandoCat + ">"

        Catch ex As Exception
            MessageBox.Show("Transmission Error Frequency or COM port error, click OPEN or RESTART: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts only digits and uppercase A to F, so "1F" passes but "1f" fails. An empty string
    ''' returns True because the loop never runs.
    ''' </summary>
    Public Function IsHex(ByVal value As String) As Boolean
        For Each c As Char In value
            If Not Char.IsDigit(c) AndAlso (c < "A"c OrElse c > "F"c) Then
                Return False
            End If
        Next
        Return True
    End Function

    'create MD mode command
    Private Sub CreaModo()

        ' The trimmed combo text picks CLICKMODE, which is both shown in the frequency label and
        ' mapped to a radio code below.
        Dim Modetemp As String = Microsoft.VisualBasic.Trim(CmbMode.Text)

        ' Clearing COMANDOMODE first means a mode with no entry for the chosen radio, such as PSK
        ' on Kenwood, Elecraft or SDR, leaves it empty rather than carrying over the previous
        ' command.
        COMANDOMODE = ""

        Select Case Modetemp
            ' NONE returns before the radio mapping with COMANDOMODE set to the word "NONE".
            ' InviaFrequenza checks CmbMode.Text for NONE itself before appending the mode.
            Case "NONE"
                COMANDOMODE = "NONE"
                CLICKMODE = "" ' non visualizza alcun modo
                Exit Sub
            ' AUTO, like any text not listed, leaves CLICKMODE as it was, so the mapping below
            ' uses the value already there.
            Case "AUTO"
            Case "USB"
                CLICKMODE = "USB"
            Case "LSB"
                CLICKMODE = "LSB"
            Case "DATA-U"
                CLICKMODE = "DATA-U"
            Case "DATA-L"
                CLICKMODE = "DATA-L"
            Case "RTTY-U"
                CLICKMODE = "RTTY-U"
            Case "RTTY-L"
                CLICKMODE = "RTTY-L"
            Case "PSK"
                CLICKMODE = "PSK"
            Case "CW-U"
                CLICKMODE = "CW-U"
            Case "CW-L"
                CLICKMODE = "CW-L"
            Case "AM"
                CLICKMODE = "AM"
            Case "FM"
                CLICKMODE = "FM"
        End Select

        ' One display mode can share a code with another: Kenwood and SDR send USB's MD2; for
        ' DATA-U, and the two Yaesu tables are identical.
        Select Case CmbRadio.SelectedItem.ToString
            Case "YAESU 9chr"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "USB" Then COMANDOMODE = "MD02;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "LSB" Then COMANDOMODE = "MD01;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-U" Then COMANDOMODE = "MD0C;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-L" Then COMANDOMODE = "MD08;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-L" Then COMANDOMODE = "MD06;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-U" Then COMANDOMODE = "MD09;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "PSK" Then COMANDOMODE = "MD0E;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "AM" Then COMANDOMODE = "MD05;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "FM" Then COMANDOMODE = "MD04;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-U" Then COMANDOMODE = "MD03;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-L" Then COMANDOMODE = "MD07;"
            Case "YAESU 8chr"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "USB" Then COMANDOMODE = "MD02;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "LSB" Then COMANDOMODE = "MD01;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-U" Then COMANDOMODE = "MD0C;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-L" Then COMANDOMODE = "MD08;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-L" Then COMANDOMODE = "MD06;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-U" Then COMANDOMODE = "MD09;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "PSK" Then COMANDOMODE = "MD0E;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "AM" Then COMANDOMODE = "MD05;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "FM" Then COMANDOMODE = "MD04;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-U" Then COMANDOMODE = "MD03;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-L" Then COMANDOMODE = "MD07;"
            ' For OmniRig, COMANDOMODE receives hexadecimal integer flags instead of CAT text, and
            ' several modes share a flag. For example, DATA-U, RTTY-U and PSK all give &H8000000.
            Case "OMNIRIG1", "OMNIRIG2"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "USB" Then COMANDOMODE = &H2000000
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "LSB" Then COMANDOMODE = &H4000000
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-U" Then COMANDOMODE = &H8000000
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-L" Then COMANDOMODE = &H10000000
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-L" Then COMANDOMODE = &H10000000
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-U" Then COMANDOMODE = &H8000000
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "PSK" Then COMANDOMODE = &H8000000
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "AM" Then COMANDOMODE = &H20000000
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "FM" Then COMANDOMODE = &H40000000
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-U" Then COMANDOMODE = &H800000
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-L" Then COMANDOMODE = &H1000000
            Case "ELECRAFT"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "USB" Then COMANDOMODE = "MD2;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "LSB" Then COMANDOMODE = "MD1;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-U" Then COMANDOMODE = "MD6;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-L" Then COMANDOMODE = "MD9;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-L" Then COMANDOMODE = "MD9;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-U" Then COMANDOMODE = "MD6;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "AM" Then COMANDOMODE = "MD5;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "FM" Then COMANDOMODE = "MD4;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-U" Then COMANDOMODE = "MD3;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-L" Then COMANDOMODE = "MD7;"
            Case "KENWOOD"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "USB" Then COMANDOMODE = "MD2;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "LSB" Then COMANDOMODE = "MD1;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-U" Then COMANDOMODE = "MD2;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-L" Then COMANDOMODE = "MD1;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-L" Then COMANDOMODE = "MD6;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-U" Then COMANDOMODE = "MD9;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "AM" Then COMANDOMODE = "MD5;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "FM" Then COMANDOMODE = "MD4;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-U" Then COMANDOMODE = "MD3;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-L" Then COMANDOMODE = "MD7;"
            Case "SDR"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "USB" Then COMANDOMODE = "MD2;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "LSB" Then COMANDOMODE = "MD1;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-U" Then COMANDOMODE = "MD2;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "DATA-L" Then COMANDOMODE = "MD1;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-L" Then COMANDOMODE = "MD1;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "RTTY-U" Then COMANDOMODE = "MD2;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "AM" Then COMANDOMODE = "MD5;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "FM" Then COMANDOMODE = "MD4;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-U" Then COMANDOMODE = "MD3;"
                If Microsoft.VisualBasic.Trim(CLICKMODE) = "CW-L" Then COMANDOMODE = "MD7;"
            ' Calls from InviaFrequenza never reach this, since unknown radios exit there before
            ' CreaModo runs.
            Case Else
                MessageBox.Show("Please select a valid radio mode on mode.ini file!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select

    End Sub

    'HANDLE PROGRAM CLOSING, close COM PORT  
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The port is closed only if it is open. A close failure is reported but does not stop the
        ' form from closing or the settings from being saved.
        If serialPort IsNot Nothing AndAlso serialPort.IsOpen Then
            Try
                serialPort.Close()
                LblComBaud.ForeColor = Color.Red
            Catch ex As Exception
                MessageBox.Show("Error closing PORT COM " & ex.Message)
            End Try
        End If
        SalvaImpostazioni()

    End Sub

    Private Sub Form1_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' The port is closed and the settings saved on FormClosing; here OmniRig is released.
        ActiveRig = Nothing
        OmniRigEngine = Nothing
    End Sub

    'FEED SETTINGS 
    Private Sub CaricaImpostazioni()

        ' comPort and baudRate loaded here are what InviaFrequenza uses when it opens the port.
        comPort = My.Settings.ComPort  'caricamento dati da Mysettings
        baudRate = My.Settings.BaudRate
        CmbRadio.SelectedItem = My.Settings.CmbRadio
        CmbMode.SelectedItem = My.Settings.CmbMode
        ChkOnTop.Checked = My.Settings.ChkOnTop
        TopMost = ChkOnTop.Checked
        ChkResize.Checked = My.Settings.ChkResize

        If String.IsNullOrEmpty(comPort) Then
            comPort = "COM1" ' valore predefinito se comPort è vuoto o non valido
        End If
        ' For a numeric baudRate, comparing with Nothing tests for zero, so an unset rate falls
        ' back to 9600.
        If baudRate = Nothing Then
            baudRate = 9600 ' valore predefinito se baudRate è vuoto o non valido
        End If

        cmbComPort.SelectedItem = comPort
        ' The baud rate combo is selected by its text form, e.g. "9600".
        cmbBaudRate.SelectedItem = baudRate.ToString()

        If Not String.IsNullOrEmpty(My.Settings.SavedUrl) Then
            ' SavedUrl holds the URL list joined by "|", and splitting it restores one combo item
            ' per entry.
            ComboBox1.Items.AddRange(My.Settings.SavedUrl.Split("|"c))
        End If

        TextBox2.Text = My.Settings.TextBox2

        ' Each caption is read from the setting whose key is the button's Name, e.g. a button
        ' BtTitolo3 reads My.Settings("BtTitolo3"). Only direct children of the form are scanned,
        ' not controls inside containers.
        For Each ctrl As Control In Controls 'TITLES LABELS
            If TypeOf ctrl Is Button AndAlso ctrl.Name.StartsWith("BtTitolo") Then
                If My.Settings(ctrl.Name) IsNot Nothing Then
                    ctrl.Text = CStr(My.Settings(ctrl.Name))
                End If
            End If
        Next

        For Each ctrl As Control In Controls 'links
            If TypeOf ctrl Is Button AndAlso ctrl.Name.StartsWith("BtLink") Then
                If My.Settings(ctrl.Name) IsNot Nothing Then
                    Dim toolTipText As String = CStr(My.Settings(ctrl.Name))
                End If
            End If
        Next

    End Sub ' FEED SETTINGS 

End Class
