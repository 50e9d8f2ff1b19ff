Imports Settings = DxClusterClick.My.MySettings

' The buttons, menu items and choices of Form1, each doing what its label says.
Public Class ControlsTests
    ''' <summary>
    ''' dup keeps a copy of descriptor 1 so standard output can be put back later. dup2 makes
    ''' descriptor 1 point at another file, which catches whatever is written to the process's
    ''' standard output at that level.
    ''' </summary>
    Private Declare Function dup Lib "libc" (fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (fd As Integer, fd2 As Integer) As Integer

    ''' <summary>
    ''' The browser's first child control is the text box holding the loaded page's text with its
    ''' tags removed, so this returns what the page shows.
    ''' </summary>
    Private Function PageOf(form As Form1) As String
        Return Browser(form).Controls(0).Text
    End Function

    <Fact>
    Sub NavigationButtonsAndZoom()
        Run(Sub()
                Dim form = StartProgram()
                OpenPage(form, "<p>first</p>")
                OpenPage(form, "<p>second</p>")
                ' GO passes through about:blank, one more page to go back and forward over.
                form.btnBack.PerformClick()
                form.btnBack.PerformClick()
                ' Loading is asynchronous, so the text is polled instead of read at once.
                Assert.True(WaitUntil(Function() PageOf(form) = "first"))
                form.btnForward.PerformClick()
                form.btnForward.PerformClick()
                Assert.True(WaitUntil(Function() PageOf(form) = "second"))
                ' Changing the HTML served at the current path and then clicking refresh shows
                ' that the page is fetched again and not kept from before.
                Pages(Browser(form).Source.AbsolutePath) = "<p>changed</p>"
                form.btnRefresh.PerformClick()
                Assert.True(WaitUntil(Function() PageOf(form) = "changed"))
                form.btnZoomIn.PerformClick()
                ' Each zoom step moves 0.1 from 1.0: one step in gives 1.1 and two steps out give
                ' 0.9. Comparing to three decimals absorbs floating-point rounding.
                Assert.Equal(1.1, Browser(form).ZoomFactor, 3)
                form.btnZoomOut.PerformClick()
                form.btnZoomOut.PerformClick()
                Assert.Equal(0.9, Browser(form).ZoomFactor, 3)
                form.btnClear.PerformClick()
                Assert.Equal("", form.ComboBox1.Text)
                CloseProgram(form)
            End Sub)
    End Sub

    ' GO and Enter give a typed address without http:// or https:// the scheme that "Force links
    ' http://" chooses.
    <Fact>
    Sub TypedAddressWithoutSchemeGetsOne()
        Run(Sub()
                Dim form = StartProgram()
                Dim url = Serve("<p>typed</p>")
                form.CheckBox1.Checked = True
                form.ComboBox1.Text = url.Replace("http://", "")
                ' Enter is raised through the protected OnKeyDown, so the same handler runs as for
                ' a key pressed in the box.
                Raise(form.ComboBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.True(WaitUntil(Function() PageOf(form) = "typed"))
                Assert.Equal(url, form.ComboBox1.Text)
                form.CheckBox1.Checked = False
                form.ComboBox1.Text = "127.0.0.1:9/page"
                form.btnGo.PerformClick()
                Assert.True(WaitUntil(Function() Browser(form).Source.AbsoluteUri = "https://127.0.0.1:9/page"))
                CloseProgram(form)
            End Sub)
    End Sub

    ' An address GO refused is not saved as the last page: the next start opens the page shown
    ' before it and goes on to the registration notice, the dialog and the nag's timer.
    <Fact>
    Sub RefusedAddressIsNotWhatTheNextStartOpens()
        Run(Sub()
                Dim form = StartProgram()
                OpenPage(form, "<p>shown</p>")
                Dim shown = Browser(form).Source
                ' The space makes the text an address the program refuses, as the dialog checked
                ' next shows.
                form.ComboBox1.Text = "a b"
                form.btnGo.PerformClick()
                Assert.Contains(Dialogs, Function(d) d.Contains("URL non valido"))
                CloseProgram(form)
                ' A second start reads what closing saved, so it shows whether the refused address
                ' was stored as the last page. AtStart holds the dialogs shown during that start.
                form = StartProgram()
                Assert.Contains(AtStart, Function(d) d.Contains("APP NOT REGISTERED"))
                Assert.Contains(AtStart, Function(d) d.StartsWith("REGISTER:"))
                Assert.Equal(shown, Browser(form).Source)
                Assert.True(form.Timer1.Enabled)
                CloseProgram(form)
            End Sub)
    End Sub

    ' TRANSLATE opens the page shown through the translation address, into the user interface's
    ' language; an address that is not well formed is refused.
    <Fact>
    Sub TranslateOpensThePageShownTranslated()
        Run(Sub()
                Dim form = StartProgram()
                OpenPage(form, "<p>da tradurre</p>")
                Dim page = Browser(form).Source
                ' An empty history: Mono's ComboBox loses its index when about:blank is dropped from
                ' the list as an entry is selected (MONO-NOTES), and the saved history may hold it.
                form.ComboBox1.Items.Clear()
                form.ComboBox1.Text = "a b"
                ' With the invalid address in the box, TRANSLATE must refuse and leave the browser
                ' on the same page.
                form.btnTranslate.PerformClick()
                Assert.Contains(Dialogs, Function(d) d.Contains("L'indirizzo da tradurre non è valido."))
                Assert.Equal(page, Browser(form).Source)
                form.ComboBox1.Text = page.AbsoluteUri
                Dim language = Threading.Thread.CurrentThread.CurrentUICulture
                ' The UI culture is set to Italian so the target language is known in advance. It
                ' is restored in Finally so that later tests keep their own culture.
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("it-IT")
                Try
                    form.btnTranslate.PerformClick()
                Finally
                    Threading.Thread.CurrentThread.CurrentUICulture = language
                End Try
                ' tl carries the two-letter language, it, and u carries the page address
                ' percent-encoded, with : written as %3A and / as %2F.
                Dim translated = "https://translate.google.com/translate?sl=auto&tl=it&u=http%3A%2F%2F127.0.0.1%3A47813" & page.AbsolutePath.Replace("/", "%2F")
                Assert.Equal({translated, translated}, {Browser(form).Source.AbsoluteUri, form.ComboBox1.Text})
                CloseProgram(form)
            End Sub)
    End Sub

    ' A left click on the form's own background hands the window drag to Windows: the user32 stand-in
    ' prints the calls on standard output, read here from a file.
    <Fact>
    Sub LeftClickOnBackgroundStartsTheWindowDrag()
        Run(Sub()
                Dim form = StartProgram()
                Dim printed = Path.GetTempFileName()
                Using output = File.OpenWrite(printed)
                    Dim saved = dup(1)
                    ' The file's handle number replaces descriptor 1. Finally restores the saved
                    ' copy, so later output goes back to the real standard output even if the
                    ' event throws.
                    dup2(output.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
                    Try
                        Raise(form, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                    Finally
                        dup2(saved, 1)
                    End Try
                End Using
                ' The expected text includes the form's own handle, which checks that the message
                ' goes to this window.
                Assert.Equal("user32: ReleaseCapture" & vbLf & "user32: SendMessage " & form.Handle.ToInt64() & " &H112 &HF012 0" & vbLf, File.ReadAllText(printed))
                ' The form must still be showing after the drag calls.
                Assert.True(form.Visible)
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub LinkButtonOpensItsLinkAndRightClickEditsIt()
        Run(Sub()
                ' BtLink5 is set before the form starts, so it is the link the button holds when
                ' it loads.
                Settings.Default("BtLink5") = "http://127.0.0.1:9/five"
                Dim form = StartProgram()
                Raise(form.BtTitolo5, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Assert.True(WaitUntil(Function() Browser(form).Source.AbsoluteUri = "http://127.0.0.1:9/five"))
                ' The right click asks two questions, title first and then link, answered in this
                ' order from the queue.
                Answers.Enqueue("MYCLUB")
                Answers.Enqueue("http://127.0.0.1:9/club")
                Raise(form.BtTitolo5, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                Assert.True(WaitUntil(Function() Dialogs.Any(Function(d) d.Contains("button 5 updated"))))
                Assert.Equal("MYCLUB", form.BtTitolo5.Text)
                ' Both values must be written back to the settings, not only to the button.
                Assert.Equal({"MYCLUB", "http://127.0.0.1:9/club"}, {Settings.Default("BtTitolo5"), Settings.Default("BtLink5")})
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub MenuItemsOpenHistoryShowVersionAndRestart()
        Run(Sub()
                Dim form = StartProgram()
                form.HistoryToolStripMenuItem.PerformClick()
                Assert.Equal("https://www.hamsoftware.example/dxclusterclick/history.htm", Browser(form).Source.AbsoluteUri)
                form.InfoToolStripMenuItem.PerformClick()
                Assert.Contains(Dialogs, Function(d) d.Contains("DxClusterClick v2.18"))
                ' Here, in the tests' own application domain, Restart refuses to start the runner again.
                Dim refused = Assert.Throws(Of NotSupportedException)(Sub() form.RESTARTAPPToolStripMenuItem.PerformClick())
                Assert.Contains("Restart", refused.Message)
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub EditWeblinkOpensItsFileInNotepad()
        Run(Sub()
                ' A fresh temporary folder holds a shell script named notepad.exe that writes its
                ' first argument into the file "opened". chmod makes the script runnable.
                Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
                Dim opened = Path.Combine(folder, "opened")
                File.WriteAllText(Path.Combine(folder, "notepad.exe"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
                Process.Start("chmod", "+x " & Path.Combine(folder, "notepad.exe")).WaitForExit()
                Dim savedPath = Environment.GetEnvironmentVariable("PATH")
                ' Putting the folder first on PATH makes the script the notepad the program
                ' starts. PATH is restored in Finally so later tests see the original search path.
                Environment.SetEnvironmentVariable("PATH", folder & ":" & savedPath)
                Dim form = StartProgram()
                Try
                    form.EDITWEBLINKToolStripMenuItem.PerformClick()
                    Assert.True(WaitUntil(Function() File.Exists(opened)))
                Finally
                    Environment.SetEnvironmentVariable("PATH", savedPath)
                End Try
                ' Trim drops the newline that echo adds, leaving only the path the program passed.
                Assert.Equal(IniFile("DxClusterClick_web.ini"), File.ReadAllText(opened).Trim())
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub ResetsWriteTheDefaultsOnlyWhenConfirmed()
        Run(Sub()
                File.WriteAllText(IniFile("mode.ini"), "[HF]" & vbLf & "14.000-14.350=AM" & vbLf)
                File.WriteAllText(IniFile("DxClusterClick_web.ini"), "Mine=http://127.0.0.1:9/mine" & vbLf)
                Dim form = StartProgram()
                ' A No answer must leave the user's file alone. A Yes writes the default plan,
                ' recognised by one of its lines.
                Answers.Enqueue("No")
                form.RESETModeIniToDefaultToolStripMenuItem.PerformClick()
                Assert.Contains("=AM", File.ReadAllText(IniFile("mode.ini")))
                Answers.Enqueue("Yes")
                form.RESETModeIniToDefaultToolStripMenuItem.PerformClick()
                Assert.Contains("14.099-14.350=USB", File.ReadAllText(IniFile("mode.ini")))
                Answers.Enqueue("Yes")
                form.RESETWEBLINKToDefaultToolStripMenuItem.PerformClick()
                ' The WEBLINK menu titles show that the reset takes effect at once: a default
                ' title is present and the user's entry is gone.
                Dim titles = form.WEBLINKToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text)
                Assert.Contains("DxSummit", titles)
                Assert.DoesNotContain("Mine", titles)
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub ComChoiceIsRefusedUnderOmniRigAndClosesThePortOtherwise()
        Run(Sub()
                Dim form = StartProgram()
                Using radio As New Radio()
                    radio.Connect(form, "KENWOOD")
                    form.cmbBaudRate.SelectedItem = "9600"
                    ' Choosing a baud rate only marks the label red with the pending port and
                    ' rate. btnConfiguraCOM applies them, turns the label lime and saves the rate.
                    Assert.Equal(Drawing.Color.Red, form.LblComBaud.ForeColor)
                    Assert.Equal("(" & radio.Port & "/9600)", form.LblComBaud.Text)
                    form.btnConfiguraCOM.PerformClick()
                    Assert.Equal(Drawing.Color.Lime, form.LblComBaud.ForeColor)
                    Assert.Equal(9600, Settings.Default.BaudRate)

                    form.CmbRadio.SelectedItem = "OMNIRIG1"
                    Dialogs.Clear()
                    ' Under OmniRig the COM choice is refused: a dialog appears, and both the baud
                    ' choice and the port stay as they were.
                    form.cmbBaudRate.SelectedItem = "4800"
                    Assert.Contains(Dialogs, Function(d) d.Contains("NOT IN USE WITH OMNIRIG"))
                    Assert.Equal("9600", form.cmbBaudRate.SelectedItem)
                    Assert.Equal(radio.Port, form.cmbComPort.SelectedItem)
                End Using
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub OnTopStaysOffWhileUnregistered()
        Run(Sub()
                Dim form = StartProgram()
                Assert.False(form.TopMost)
                ' OnClick is raised directly. While unregistered, the check box ends unchecked,
                ' TopMost and the setting stay off, and a REGISTER dialog is shown.
                Raise(form.ChkOnTop, "OnClick", EventArgs.Empty)
                Assert.False(form.ChkOnTop.Checked)
                Assert.False(form.TopMost)
                Assert.False(Settings.Default.ChkOnTop)
                Assert.Contains(Dialogs, Function(d) d.Contains("REGISTER"))
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub ClosingReleasesOmniRig()
        Run(Sub()
                Dim form = StartProgram()
                form.CmbRadio.SelectedItem = "OMNIRIG1"
                ' ActiveRig and _OmniRigEngine are private fields read through PrivateField.
                ' Choosing an OmniRig radio sets the rig, and closing the form must set both back
                ' to Nothing.
                Assert.NotNull(PrivateField(form, "ActiveRig"))
                form.Close()
                Assert.Null(PrivateField(form, "ActiveRig"))
                Assert.Null(PrivateField(form, "_OmniRigEngine"))
                CloseProgram(form)
            End Sub)
    End Sub
    ' Closing saves the settings; read back, they are as they were, those at their default too.
    <Fact>
    Sub SettingsAreSavedOnClosingAndReadBack()
        Run(Sub()
                Dim form = StartProgram()
                form.TextBox2.Text = "A5"
                CloseProgram(form)
                ' Reload drops the values held in memory and reads the saved file again, so the
                ' assertions see what closing wrote.
                Settings.Default.Reload()
                Assert.Equal("A5", Settings.Default.TextBox2)
                ' BtLink19 and WindowIsMaximized stay at their defaults; MySettings' saving
                ' handler writes each value again so that these are not read back empty.
                Assert.Equal(Settings.Default.Properties("BtLink19").DefaultValue, Settings.Default.BtLink19)
                ' DefaultValue is an Object, so both sides go through CStr and compare as text.
                Assert.Equal(CStr(Settings.Default.Properties("WindowIsMaximized").DefaultValue), CStr(Settings.Default.WindowIsMaximized))
            End Sub)
    End Sub
End Class
