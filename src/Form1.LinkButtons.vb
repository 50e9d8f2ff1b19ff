' Handles the nineteen title buttons and refreshes two configuration files. A left click sends the
' WebView2 to the button's stored link and records that link in ComboBox1. A right click asks for
' a new title and link, saves both to My.Settings and relabels the button. Each stored value that
' is blank or whitespace falls back to its setting's default value. After a click,
' AggiornaPosizioneWebView2 runs, and Update_MENU separately downloads the files and restarts the
' application.
Imports System.IO
Imports System.Net.Http

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Left click opens the button's link, right click edits its title and link.
    Private Sub BtTitolo_MouseDown(sender As Object, e As MouseEventArgs) Handles BtTitolo1.MouseDown, BtTitolo2.MouseDown, BtTitolo3.MouseDown, BtTitolo4.MouseDown, BtTitolo5.MouseDown, BtTitolo6.MouseDown, BtTitolo7.MouseDown, BtTitolo8.MouseDown, BtTitolo9.MouseDown, BtTitolo10.MouseDown,
            BtTitolo11.MouseDown, BtTitolo12.MouseDown, BtTitolo13.MouseDown, BtTitolo14.MouseDown, BtTitolo15.MouseDown, BtTitolo16.MouseDown, BtTitolo17.MouseDown, BtTitolo18.MouseDown, BtTitolo19.MouseDown
        ' The button number comes from the control name, so "BtTitolo12" becomes "12" and then 12;
        ' CInt throws if anything other than digits remains after the prefix is removed.
        GestisciBottone(e, CInt(CType(sender, Button).Name.Replace("BtTitolo", "")))
    End Sub

    'Dynamic button click handler
    Private Async Sub GestisciBottone(e As MouseEventArgs, numero As Integer)

        ' Centralized value reading
        Dim titoloKey = "BtTitolo" & numero
        Dim linkKey = "BtLink" & numero
        ' When the saved title or link is blank or whitespace, the setting's DefaultValue is used,
        ' so an empty stored value never reaches navigation or the edit prompt.
        Dim titoloAttuale As String = CStr(If(Not String.IsNullOrWhiteSpace(CStr(My.Settings(titoloKey))), My.Settings(titoloKey), CStr(My.Settings.Properties(titoloKey).DefaultValue)))
        Dim link As String = CStr(If(Not String.IsNullOrWhiteSpace(CStr(My.Settings(linkKey))), My.Settings(linkKey), CStr(My.Settings.Properties(linkKey).DefaultValue)))

        If e.Button = MouseButtons.Left Then
            ' Whitespace-only links are already replaced by the default, so this only catches a
            ' default that is itself empty.
            If String.IsNullOrEmpty(link) Then
                MessageBox.Show("No link configured.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Try
                    ' If the WebView2 core is not initialised yet, the left click does nothing and
                    ' shows no message.
                    If webView IsNot Nothing AndAlso webView.CoreWebView2 IsNot Nothing Then
                        ' Clear webview before navigating
                        webView.CoreWebView2.Navigate("about:blank")
                        ' Navigate returns without waiting for the page to load, so both 300 ms
                        ' pauses are fixed waits, not load events.
                        Await Task.Delay(300) ' small pause for clean, optional

                        ' Apply navigation
                        webView.CoreWebView2.Navigate(link)

                        ' Small resize/reflow after page load
                        Await Task.Delay(300)
                        ' A synthetic resize event makes the new page recompute its layout.
                        Await webView.CoreWebView2.ExecuteScriptAsync("window.dispatchEvent(new Event('resize'));")

                        'update comboBox1
                        If Not link.StartsWith("about:blank", StringComparison.OrdinalIgnoreCase) Then
                            ' An Async Sub started from a UI event resumes on the UI thread, so
                            ' this is normally False; both branches add the link only if an equal
                            ' string is missing, then select it.
                            If Me.ComboBox1.InvokeRequired Then
                                Me.ComboBox1.Invoke(Sub()
                                                        If Not Me.ComboBox1.Items.Contains(link) Then
                                                            Me.ComboBox1.Items.Add(link)
                                                        End If
                                                        Me.ComboBox1.Text = link
                                                    End Sub)
                            Else
                                If Not Me.ComboBox1.Items.Contains(link) Then
                                    Me.ComboBox1.Items.Add(link)
                                End If
                                Me.ComboBox1.Text = link
                            End If
                        End If

                    End If
                Catch ex As Exception
                    ' Navigation and script errors are shown here rather than escaping the Async
                    ' Sub, where they would be unhandled.
                    MessageBox.Show("Link error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

        ElseIf e.Button = MouseButtons.Right Then
            ' --- EDIT CONFIGURATION ---

            ' Show the TITLE InputBox
            ChkOnTop.Checked = False
            Dim titoloInput As String

            ' Reload webview
            Try
                webView.Reload()
            Catch ex As Exception
                MessageBox.Show("Reload WebView error: " & ex.Message)
            End Try

            ' InputBox returns an empty string on Cancel, so cancelling and leaving the box blank
            ' both restore the default title below.
            titoloInput = InputBox("Enter the TITLE for the dynamic button " & numero & vbCrLf & vbCrLf & "(Leave blank/cancel for default.)", "Edit TITLE", titoloAttuale, -1, -1)

            If String.IsNullOrWhiteSpace(titoloInput) Then
                titoloInput = CStr(My.Settings.Properties(titoloKey).DefaultValue)
            End If

            ' Show the LINK InputBox
            Dim linkInput = InputBox("Enter the LINK for the dynamic button " & numero & vbCrLf & vbCrLf & "(http/https, blank/cancel = default)", "Edit LINK", ComboBox1.Text, -1, -1)

            If String.IsNullOrWhiteSpace(linkInput) Then
                linkInput = CStr(My.Settings.Properties(linkKey).DefaultValue)
            End If

            ' The check is a prefix match, so "about:blank#x" is also rejected; in that case
            ' neither the title nor the link is saved.
            If Not linkInput.StartsWith("about:blank", StringComparison.OrdinalIgnoreCase) Then
                ' Save to settings
                My.Settings(titoloKey) = titoloInput
                My.Settings(linkKey) = linkInput
                My.Settings.Save()
            Else
                MessageBox.Show("Il link non può essere 'about:blank'.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                AggiornaPosizioneWebView2()
                Exit Sub
            End If

            ' Update the button title immediately on GUI
            Dim btName = "BtTitolo" & numero.ToString()
            Dim bt As Control = Nothing
            ' Controls.Find with True searches nested containers, so the button is found even
            ' inside panels.
            If Me.InvokeRequired Then
                Me.Invoke(Sub()
                              bt = Me.Controls.Find(btName, True).FirstOrDefault()
                              If TypeOf bt Is Button Then
                                  bt.Text = titoloInput
                              End If
                          End Sub)
            Else
                bt = Me.Controls.Find(btName, True).FirstOrDefault()
                If TypeOf bt Is Button Then
                    bt.Text = titoloInput
                End If
            End If

            MessageBox.Show("New dynamic button " & numero & " updated and saved!", "Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        AggiornaPosizioneWebView2()
    End Sub


    Private Async Sub Update_MENU()
        Dim baseUrl As String = "https://updates.example/dxclusterclick/dxclusterclick/"
        Dim fileNames = {"mode.ini", "DxClusterClick_web.ini"}

        ' Personal is the user's Documents folder; this step runs outside the Try, so a failure
        ' here escapes the Async Sub.
        Dim dirPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "dxclusterclick")
        If Not Directory.Exists(dirPath) Then
            Directory.CreateDirectory(dirPath)
        End If

        Try
            Using client As New HttpClient()
                ' The files are fetched one after another, and each is overwritten as soon as it
                ' arrives; if a later download fails, the earlier file stays replaced and no
                ' restart happens.
                For Each fileName As String In fileNames
                    Dim fileUrl As String = baseUrl & fileName
                    Dim filePath As String = Path.Combine(dirPath, fileName)
                    Dim fileBytes As Byte() = Await client.GetByteArrayAsync(fileUrl)
                    File.WriteAllBytes(filePath, fileBytes)
                Next
            End Using
            MessageBox.Show("Files have been successfully downloaded and updated!", "Update Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The restart happens only after every file has been written, so the new files are
            ' read on the next start.
            Application.Restart()
        Catch ex As Exception
            MessageBox.Show("Error occurred while downloading the files:" & vbCrLf & ex.Message, "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
