Imports Settings = DxClusterClick.My.MySettings

' BACKUP, RESTORE, DELETE OLD CONFIG and the online updates from the web server stand-in.
Public Class ConfigAndUpdatesTests

    <Fact>
    Sub BackupThenRestoreGivesBackFilesAndSettings()
        Run(Sub()
                ' The ini files and settings get one set of values before BACKUP and another
                ' before RESTORE, so each assertion after RESTORE shows that the first set came
                ' back.
                File.WriteAllText(IniFile("mode.ini"), "[HF]" & vbLf & "14.000-14.350=USB" & vbLf)
                File.WriteAllText(IniFile("DxClusterClick_web.ini"), "Saved=http://127.0.0.1:9/saved" & vbLf)
                Dim form = StartProgram()
                form.CmbRadio.SelectedItem = "KENWOOD"
                form.TextBox2.Text = "B1"
                form.BtTitolo7.Text = "SEVEN"
                ' BtLink7 is written straight into the settings, so its return after RESTORE shows
                ' that the settings themselves are restored, not only the form's controls.
                Settings.Default("BtLink7") = "http://127.0.0.1:9/seven"
                form.BACKUPToolStripMenuItem.PerformClick()
                Assert.Contains(Dialogs, Function(d) d.Contains("Backup completed"))

                File.WriteAllText(IniFile("mode.ini"), "[HF]" & vbLf & "14.000-14.350=AM" & vbLf)
                File.WriteAllText(IniFile("DxClusterClick_web.ini"), "Other=http://127.0.0.1:9/other" & vbLf)
                form.CmbRadio.SelectedItem = "SDR"
                form.TextBox2.Text = "C2"
                form.BtTitolo7.Text = "CHANGED"
                Settings.Default("BtLink7") = "http://127.0.0.1:9/changed"

                ' Answers holds the reply to the next question the program asks; RESTORE asks for
                ' confirmation before it acts.
                Answers.Enqueue("Yes")
                form.RESTOREToolStripMenuItem.PerformClick()
                Assert.Contains(Dialogs, Function(d) d.Contains("Restore completed successfully"))
                Assert.Contains("=USB", File.ReadAllText(IniFile("mode.ini")))
                Assert.Contains("Saved=", File.ReadAllText(IniFile("DxClusterClick_web.ini")))
                Assert.Equal({"KENWOOD", "B1", "SEVEN"}, {form.CmbRadio.Text, form.TextBox2.Text, form.BtTitolo7.Text})
                Assert.Equal({"KENWOOD", "B1", "http://127.0.0.1:9/seven"}, {Settings.Default.CmbRadio, Settings.Default.TextBox2, Settings.Default("BtLink7")})
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub DeleteOldConfigRemovesOnlyTheOldFilesBesideTheProgram()
        Run(Sub()
                Dim exeDir = Path.GetDirectoryName(Application.ExecutablePath)
                Dim form = StartProgram()
                ' The old files go beside the executable, while IniFile names the place the
                ' program now keeps them. The final check that the IniFile copies still exist
                ' holds only because the two places differ.
                For Each name In {"mode.ini", "DxClusterClick_web.ini"}
                    File.WriteAllText(Path.Combine(exeDir, name), "old")
                Next
                ' A No answer must leave the old files in place.
                Answers.Enqueue("No")
                form.DELETEOLDCONFIGToolStripMenuItem.PerformClick()
                Assert.True(File.Exists(Path.Combine(exeDir, "mode.ini")))
                Answers.Enqueue("Yes")
                form.DELETEOLDCONFIGToolStripMenuItem.PerformClick()
                Assert.Contains(Dialogs, Function(d) d.Contains("Deleted: mode.ini, DxClusterClick_web.ini"))
                Assert.False(File.Exists(Path.Combine(exeDir, "mode.ini")) OrElse File.Exists(Path.Combine(exeDir, "DxClusterClick_web.ini")))
                Assert.True(File.Exists(IniFile("mode.ini")) AndAlso File.Exists(IniFile("DxClusterClick_web.ini")))
                ' On the third run nothing old is left beside the program, so the program reports
                ' there is nothing to delete.
                Answers.Enqueue("Yes")
                form.DELETEOLDCONFIGToolStripMenuItem.PerformClick()
                Assert.Contains(Dialogs, Function(d) d.Contains("No old config to delete"))
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub OnlineUpdateWritesTheIniFilesWhereTheProgramReadsThem()
        Run(Sub()
                Using server As New WebServer()
                    ' The files are served under the paths the update downloads from. The files
                    ' read back must match exactly, line feeds included, so nothing is rewritten
                    ' on the way.
                    server.Write("dxclusterclick/dxclusterclick/mode.ini", "[HF]" & vbLf & "7.000-7.300=RTTY-U" & vbLf)
                    server.Write("dxclusterclick/dxclusterclick/DxClusterClick_web.ini", "Served=http://127.0.0.1:9/served" & vbLf)
                    Dim form = StartProgram()
                    Answers.Enqueue("Yes")
                    form.BANDWEBLINKUpdateToolStripMenuItem.PerformClick()
                    ' The download runs in the background, so the test polls for the success
                    ' dialog instead of asserting right after the click.
                    Assert.True(WaitUntil(Function() Dialogs.Any(Function(d) d.Contains("successfully downloaded"))))
                    Assert.Equal("[HF]" & vbLf & "7.000-7.300=RTTY-U" & vbLf, File.ReadAllText(IniFile("mode.ini")))
                    Assert.Equal("Served=http://127.0.0.1:9/served" & vbLf, File.ReadAllText(IniFile("DxClusterClick_web.ini")))
                    CloseProgram(form)
                End Using
            End Sub)
    End Sub

    ' A reply starting with V is a version, compared as a number with the installed one.
    <Fact>
    Sub CheckForUpdateComparesTheServersVersion()
        Run(Sub()
                Dim form = StartProgram()
                Using server As New WebServer()
                    ' Each row is the server's reply and the dialog it should bring. 2.25 is above
                    ' the installed 2.18 (the version Info shows), while 2.18 and 2.10 are not,
                    ' and a lowercase v is read as well. A reply that does not start with V shows
                    ' no dialog.
                    For Each c In {({"V2.25", "The New version [v2.25] Is now available"}),
                                   ({"v2.18", "Online version [v2.18]"}),
                                   ({"V2.10", "Online version [v2.10]"}),
                                   ({"<html>2.99</html>", Nothing})}
                        server.Write("dxclusterclick/ver.htm", c(0))
                        ' Dialogs is cleared for each row so that each assertion sees only that
                        ' check's dialogs.
                        Dialogs.Clear()
                        form.CheckUPDATEToolStripMenuItem.PerformClick()
                        Assert.True(WaitUntil(Function() Not form.Label1.Visible))
                        ' A condition that is never true just waits out the timeout, giving a late
                        ' dialog time to appear before the no-dialog row asserts that none came.
                        WaitUntil(Function() False, 0.5)
                        If c(1) Is Nothing Then Assert.Empty(Dialogs) Else Assert.Contains(Dialogs, Function(d) d.Contains(c(1)))
                    Next
                End Using
                ' Once the server is disposed the request has nothing to reach, and that must end
                ' in the connection error dialog.
                Dialogs.Clear()
                form.CheckUPDATEToolStripMenuItem.PerformClick()
                Assert.True(WaitUntil(Function() Dialogs.Any(Function(d) d.Contains("Error Connecting to Internet WebServer"))))
                CloseProgram(form)
            End Sub)
    End Sub
End Class
