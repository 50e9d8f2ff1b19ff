Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub BACKUPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BACKUPToolStripMenuItem.Click
        FaiBackup()
    End Sub

    Private Sub RESTOREToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RESTOREToolStripMenuItem.Click
        FaiRestore()
    End Sub

    ' Writes what FaiRestore reads: the two ini files and one "Key=Value" line for each key it applies.
    Private Sub FaiBackup()
        Dim backupFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "dxclusterclick_backup")

        Try
            Directory.CreateDirectory(backupFolder)
            File.Copy(PercorsoIni("mode.ini"), Path.Combine(backupFolder, "mode.ini"), True)
            File.Copy(PercorsoIni("DxClusterClick_web.ini"), Path.Combine(backupFolder, "dxclusterclick_web.ini"), True)

            ' Le impostazioni attuali
            SalvaImpostazioni()
            Dim keys As New List(Of String) From {"ComPort", "BaudRate", "WindowLocationX", "WindowLocationY", "WindowWidth", "WindowHeight",
                "CmbRadio", "CmbMode", "ChkOnTop", "ChkResize", "SavedUrl", "TextBox2"}
            For numero As Integer = 1 To 19
                keys.Add("BtTitolo" & numero)
                keys.Add("BtLink" & numero)
            Next
            File.WriteAllLines(Path.Combine(backupFolder, "settings_backup.txt"), keys.Select(Function(key) key & "=" & CStr(My.Settings(key))))

            MessageBox.Show("Backup completed successfully in " & backupFolder, "Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("An error occurred during backup:" & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' The ini files of the old layout, beside the program, which this version no longer reads.
    Private Sub DELETEOLDCONFIGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DELETEOLDCONFIGToolStripMenuItem.Click
        If MessageBox.Show("Delete the OLD CONFIG files (mode.ini and DxClusterClick_web.ini) in the program folder? Please make your backup!", "DELETE OLD CONFIG", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
            Return
        End If

        Dim exeDir As String = Path.GetDirectoryName(Application.ExecutablePath)
        Dim deleted As New List(Of String)
        Try
            For Each fileName As String In {"mode.ini", "DxClusterClick_web.ini"}
                If File.Exists(Path.Combine(exeDir, fileName)) Then
                    File.Delete(Path.Combine(exeDir, fileName))
                    deleted.Add(fileName)
                End If
            Next
            MessageBox.Show(If(deleted.Count > 0, "Deleted: " & String.Join(", ", deleted), "No old config to delete."), "DELETE OLD CONFIG", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error deleting the old config: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FaiRestore()
        Dim backupFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "dxclusterclick_backup")

        ' Verifica se esiste la cartella di backup
        If Not Directory.Exists(backupFolder) Then
            MessageBox.Show("Backup folder not found.", "Restore", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' Conferma l'esecuzione del ripristino
        If MessageBox.Show("Do you want to restore the backup? Existing files will be overwritten.", "Confirm Restore", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
            Return
        End If

        Try
            ' Ripristina i file principali, dove il programma li legge
            File.Copy(Path.Combine(backupFolder, "mode.ini"), PercorsoIni("mode.ini"), True)
            File.Copy(Path.Combine(backupFolder, "dxclusterclick_web.ini"), PercorsoIni("DxClusterClick_web.ini"), True)

            ' Ripristina le impostazioni
            Dim settingsFile As String = Path.Combine(backupFolder, "settings_backup.txt")
            ' The settings file is optional. Without it, only the two ini files are restored.
            If File.Exists(settingsFile) Then
                Dim settingsContent As String() = File.ReadAllLines(settingsFile)
                For Each line As String In settingsContent
                    ' The line is split at the first "=" only, so a value may contain "=". For
                    ' example, "SavedUrl=a?x=1|b" gives key "SavedUrl" and value "a?x=1|b".
                    Dim separatorIndex As Integer = line.IndexOf("="c)
                    ' Lines with no "=", or starting with "=", are skipped.
                    If separatorIndex > 0 Then
                        Dim key As String = line.Substring(0, separatorIndex).Trim()
                        Dim value As String = line.Substring(separatorIndex + 1).Trim()

                        ' Applica i valori ripristinati
                        Select Case key
                            Case "ComPort"
                                My.Settings.ComPort = value
                            Case "BaudRate"
                                ' CInt and Boolean.Parse throw on malformed text. That ends the
                                ' loop, so later keys are not applied and the settings are not
                                ' saved.
                                My.Settings.BaudRate = CInt(value)
                            Case "WindowLocationX"
                                My.Settings.WindowLocationX = CInt(value)
                            Case "WindowLocationY"
                                My.Settings.WindowLocationY = CInt(value)
                            Case "WindowWidth"
                                My.Settings.WindowWidth = CInt(value)
                            Case "WindowHeight"
                                My.Settings.WindowHeight = CInt(value)
                            Case "CmbRadio"
                                My.Settings.CmbRadio = value
                            Case "CmbMode"
                                My.Settings.CmbMode = value
                            Case "ChkOnTop"
                                My.Settings.ChkOnTop = Boolean.Parse(value)
                            Case "ChkResize"
                                My.Settings.ChkResize = Boolean.Parse(value)
                            Case "SavedUrl"
                                ' This replaces the whole list rather than merging: CaricaImpostazioni
                                ' below fills the emptied list from the setting. An empty value
                                ' leaves the list empty.
                                ComboBox1.Items.Clear()
                                My.Settings.SavedUrl = value ' Ripristina l'elenco completo dei link
                            Case "TextBox2"
                                My.Settings.TextBox2 = value ' Ripristina il Build Number
                            Case Else
                                ' Gestione dinamica di BtTitolo## e BtLink##
                                If key.StartsWith("BtTitolo") Then
                                    ' Estrai il numero dalla chiave
                                    Dim btnNumber As Integer
                                    ' Replace strips the prefix and TryParse reads the rest. For
                                    ' example, "BtTitolo07" becomes 7 and is stored as
                                    ' "BtTitolo7". A non-numeric suffix skips the line. A number
                                    ' with no matching setting makes the My.Settings indexer
                                    ' throw, which ends the restore.
                                    If Integer.TryParse(key.Replace("BtTitolo", ""), btnNumber) Then
                                        ' Salva il valore nelle impostazioni
                                        My.Settings($"BtTitolo{btnNumber}") = value

                                        ' Aggiorna direttamente la proprietà Text del pulsante
                                        Dim controlName As String = $"BtTitolo{btnNumber}"
                                        ' The search includes nested containers. If nothing is
                                        ' found, FirstOrDefault gives Nothing, and the TypeOf
                                        ' check below is then False.
                                        Dim targetControl As Control = Controls.Find(controlName, True).FirstOrDefault()

                                        If TypeOf targetControl Is Button Then
                                            targetControl.Text = value
                                        End If
                                    End If

                                ElseIf key.StartsWith("BtLink") Then
                                    ' Estrai il numero dalla chiave
                                    Dim btnNumber As Integer
                                    If Integer.TryParse(key.Replace("BtLink", ""), btnNumber) Then
                                        ' Salva il valore nelle impostazioni
                                        My.Settings($"BtLink{btnNumber}") = value

                                        ' Aggiorna direttamente la proprietà Tag del pulsante
                                        Dim controlName As String = $"BtLink{btnNumber}"
                                        Dim targetControl As Control = Controls.Find(controlName, True).FirstOrDefault()

                                        If TypeOf targetControl Is Button Then
                                            targetControl.Tag = value
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                Next
            End If

            ' Salva le impostazioni ripristinate
            My.Settings.Save()

            ' Applica le impostazioni ripristinate alla finestra e ai controlli: the restart below
            ' closes the form, which saves them from there, so they take effect on the next start.
            RipristinaFinestra()
            isRestoring = True
            CaricaImpostazioni()
            isRestoring = False
            ' OnTop stays off while the program is not registered, as at start.
            If ConfermaSeriale = 0 Then ChkOnTop.Checked = False

            ' This is shown before Application.Restart, which closes the forms.
            MessageBox.Show("Restore completed successfully.", "Restore", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Riavvia l'applicazione
            Application.Restart()

        Catch ex As Exception
            MessageBox.Show("An error occurred during restore:" & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The cache is the "&lt;exe name&gt;.WebView2" user data folder next to the executable, which
    ''' is where WebView2 keeps it by default.
    ''' </summary>
    Private Sub DELETEWEBCACHEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DELETEWEBCACHEToolStripMenuItem.Click
        ' Percorso della directory dell'eseguibile
        Dim exeDir As String = Path.GetDirectoryName(Application.ExecutablePath)

        ' Percorso della directory target
        Dim webView2Directory As String = Path.Combine(exeDir, "DxClusterClick.exe.WebView2")

        ' Controlla se la directory esiste
        If Directory.Exists(webView2Directory) Then
            ' Calcola la dimensione della directory
            Dim directorySize As Double = GetDirectorySize(webView2Directory) / (1024 * 1024 * 1024) ' Dimensione in GB

            ' Chiedi conferma all'utente
            Dim result = MessageBox.Show($"La dimensione della directory è di {directorySize:F2} GB. Vuoi cancellarla?", "Conferma cancellazione", MessageBoxButtons.YesNo)
            If result <> DialogResult.No Then
                Try
                    ' Disconnetti il controllo WebView2
                    If webView IsNot Nothing Then
                        ' Disposing the control lets its browser processes release their files in
                        ' the data folder. While they hold them, Directory.Delete throws on files
                        ' in use.
                        webView.Dispose()
                        webView = Nothing
                    End If

                    ' Attendi che il controllo venga completamente deallocato
                    Threading.Thread.Sleep(500)

                    ' Cancella la directory e tutto il suo contenuto
                    Directory.Delete(webView2Directory, True)

                    ' Chiudi e riavvia l'applicazione
                    CloseAndRestartApplication(exeDir)
                Catch ex As Exception
                    MessageBox.Show($"Errore durante la cancellazione della directory: {ex.Message}")
                End Try
            End If
        Else
            ' Mostra un messaggio se la directory non esiste
            MessageBox.Show("La directory DxClusterClick.exe.WebView2 non esiste nella posizione dell'eseguibile.")
        End If
    End Sub

    ''' <summary>
    ''' The result is the total length in bytes of every file in all subfolders.
    ''' </summary>
    Private Function GetDirectorySize(directoryPath As String) As Long
        Dim totalSize As Long = 0

        ' Ottieni la dimensione di tutti i file nella directory e nelle sottodirectory
        For Each filePath In Directory.GetFiles(directoryPath, "*", SearchOption.AllDirectories)
            totalSize += (New FileInfo(filePath)).Length
        Next

        Return totalSize
    End Function

    Private Sub CloseAndRestartApplication(exeDir As String)
        ' Application.Exit only starts the shutdown and returns, so the new process is launched
        ' while this one is still closing.
        Application.Exit()
        ' Riavvia l'applicazione
        Process.Start(Path.Combine(exeDir, "DxClusterClick.exe"))
    End Sub

    Private Sub ChkResize_CheckedChanged(sender As Object, e As EventArgs) Handles ChkResize.CheckedChanged
        Try
            ' Update the setting immediately so it won't be lost in case of a crash
            My.Settings.ChkResize = ChkResize.Checked
            My.Settings.Save()
        Catch ex As Exception
            MessageBox.Show("Resize setting error: " & ex.Message)
        End Try

        ' Update The UI
        Call RidimensionaControlli()
        ' Update the position and size of WebView2
        Call AggiornaPosizioneWebView2()
    End Sub

    Private Sub btnTranslate_Click(sender As Object, e As EventArgs) Handles btnTranslate.Click
        Try
            ' Rileva la lingua del sistema operativo
            Dim osLanguage As String = System.Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName ' Ad esempio "it", "fr", "de"

            ' Ottieni l'URL corrente dalla ComboBox1
            Dim currentUrl As String = ComboBox1.Text.Trim()

            ' Verifica che l'URL sia valido
            If String.IsNullOrWhiteSpace(currentUrl) OrElse Not Uri.IsWellFormedUriString(currentUrl, UriKind.Absolute) Then
                MessageBox.Show("L'indirizzo da tradurre non è valido.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Costruisci l'URL per Google Translate
            Dim translateUrl As String = $"https://translate.google.com/translate?sl=auto&tl={osLanguage}&u={Uri.EscapeDataString(currentUrl)}"

            ' Carica la pagina di traduzione
            LoadWebPage(translateUrl, "Translate in to " & osLanguage)

        Catch ex As Exception
            ' Mostra un messaggio di errore in caso di problemi
            MessageBox.Show("Errore durante la traduzione dinamica: " & ex.Message)
        End Try
    End Sub

    Private Function IsInAnyScreen(bounds As Rectangle) As Boolean
        For Each scr In Screen.AllScreens
            ' A partial overlap with any working area counts as visible. The working area excludes
            ' the taskbar.
            If scr.WorkingArea.IntersectsWith(bounds) Then
                Return True ' La finestra è visibile su almeno uno schermo
            End If
        Next
        Return False ' La finestra non è visibile su nessuno schermo
    End Function

    Private Sub BANDWEBLINKUpdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BANDWEBLINKUpdateToolStripMenuItem.Click
        ' From here on, any error, including one raised inside Update_MENU or when setting the
        ' source, is skipped and execution continues with the next statement.
        On Error Resume Next
        Dim responseMESSAGE As DialogResult = MessageBox.Show("Do you want to update the configuration files (mode.ini and DxClusterClick_web.ini)? " & vbCrLf & vbCrLf & "YES = Update and restart the application" & vbCrLf & "NO = Just open the website", "Update Menu", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If responseMESSAGE = DialogResult.Yes Then
            ' Call your existing subroutine for updating
            Call Update_MENU()
        Else
            ' Show the website without updating
            webView.Source = New Uri("https://updates.example/dxclusterclick/dxclusterclick")
        End If
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from finalization, and the components are
            ' not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
