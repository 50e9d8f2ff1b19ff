' REGISTER, the serial check at start and the blacklist. No test makes a valid serial: every run
' stays unregistered.
Public Class RegistrationTests
    Private ReadOnly RegFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "dxclick", "reg.srv")

    ' MENU > REGISTER: SAVE wants every field, then writes name and call upper-cased and the serial
    ' as typed to <Documents>/dxclick/reg.srv.
    <Fact>
    Sub RegisterSavesNameCallAndSerial()
        Run(Sub()
                File.Delete(RegFile)
                Dim form = StartProgram()
                Dim register = Global.DxClusterClick.My.MyProject.Forms.Form2
                register.TxtNome.Text = "mario rossi"
                register.TxtCall.Text = ""
                register.TxtSeriale.Text = "1234-abcd"
                Answers.Enqueue("SAVE") : Answers.Enqueue("OK") : Answers.Enqueue("EXIT")
                form.REGISTERToolStripMenuItem.PerformClick()
                Assert.Contains(Dialogs, Function(d) d.Contains("All fields must be filled!"))
                Assert.False(File.Exists(RegFile))
                register.TxtCall.Text = "ik2abc"
                Answers.Enqueue("SAVE") : Answers.Enqueue("OK") : Answers.Enqueue("EXIT")
                form.REGISTERToolStripMenuItem.PerformClick()
                Assert.Contains(Dialogs, Function(d) d.Contains("Serial key successfully saved!"))
                Assert.Equal({"MARIO ROSSI", "IK2ABC", "1234-abcd"}, File.ReadAllLines(RegFile))
                Assert.Contains(Dialogs, Function(d) d.StartsWith("NotSupportedException") AndAlso d.Contains("Restart"))
                File.Delete(RegFile)
                CloseProgram(form)
            End Sub)
    End Sub

    ' A reg.srv whose serial is wrong is refused at start: the file goes, REGISTER opens, and the
    ' program stays unregistered with the nag's timer running.
    <Fact>
    Sub WrongSerialIsRefusedAtStart()
        Run(Sub()
                Directory.CreateDirectory(Path.GetDirectoryName(RegFile))
                File.WriteAllLines(RegFile, {"Mario Rossi", "ik2abc", "0123456789abcdef"})
                Dim form = StartProgram()
                Dim refused = AtStart.FindIndex(Function(d) d.Contains("Your serial number is not valid!"))
                Assert.True(refused >= 0)
                Assert.StartsWith("REGISTER:", AtStart(refused + 1))
                Assert.False(File.Exists(RegFile))
                Assert.EndsWith("**** UNREGISTERED ****", form.Text)
                Assert.True(form.Timer1.Enabled)
                CloseProgram(form)
            End Sub)
    End Sub

    ' Timer2's tick looks for "NAME/CALL" of reg.srv in the served blacklist: a listed one is told
    ' it is banned and the nag's timer runs again; any other is told nothing.
    <Fact>
    Sub BlacklistTellsOnlyAListedNameAndCall()
        Run(Sub()
                Using server As New WebServer()
                    server.Write("dxclusterclick/lista.txt", File.ReadAllText(StubPath("webserver/dxclusterclick/lista.txt")))
                    For Each listed In {True, False}
                        Directory.CreateDirectory(Path.GetDirectoryName(RegFile))
                        File.WriteAllLines(RegFile, {"John Doe", If(listed, "n0call", "n1call"), "0"})
                        Dim form = StartProgram()
                        form.Timer1.Stop()
                        Raise(form.Timer2, "OnTick", EventArgs.Empty)
                        Assert.Equal(listed, Dialogs.Any(Function(d) d.Contains("Sorry dear JOHN DOE N0CALL") AndAlso d.Contains("banned")))
                        Assert.Equal(listed, Dialogs.Count > 0)
                        Assert.Equal(listed, form.Timer1.Enabled)
                        CloseProgram(form)
                    Next
                End Using
            End Sub)
    End Sub
End Class
