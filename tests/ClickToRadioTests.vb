' A double-clicked frequency in the page tunes the radio: the CAT command on the serial line, or
' the OmniRig calls, with the band's mode from mode.ini.
Public Class ClickToRadioTests
    ''' <summary>
    ''' Each cell becomes its own whitespace-delimited word in the page text, so a double-click
    ''' picks just one number. The W1AW row holds the values that fall outside the band plan or past
    ''' the radios' digit limits.
    ''' </summary>
    Private Const Spots As String = "<html><body><table>
<tr><td>IK2ABC</td><td>14074.5</td><td>JA1XYZ FT8</td></tr>
<tr><td>DL1AA</td><td>7009.0</td><td>VK2BB CW</td></tr>
<tr><td>W1AW</td><td>10000</td><td>144300.0</td><td>1000000</td><td>2400000</td></tr>
</table></body></html>"

    ''' <summary>
    ''' Order matters here: 14.070-14.099=DATA-U lies inside 14.000-14.350=USB and comes after it,
    ''' so a click on 14074.5 kHz checks that the first range listed wins. The plan has only HF and
    ''' VHF sections, so 10000 kHz falls in no range.
    ''' </summary>
    Private Const BandPlan As String = "; test plan
[HF]
7.000-7.040=CW-U
14.000-14.350=USB
14.070-14.099=DATA-U
[VHF]
144.000-146.000=FM
"

    <Fact>
    Sub FrequencyDoubleClickedInPageReachesRadio()
        Run(Sub()
                File.WriteAllText(IniFile("mode.ini"), BandPlan)
                Dim form = StartProgram()
                form.CmbMode.SelectedItem = "AUTO"
                Using radio As New Radio()
                    radio.Connect(form, "KENWOOD")
                    OpenPage(form, Spots)
                    ' 14074.5 kHz is 14,074,500 Hz, written as eleven digits after FA
                    ' (00014074500). The band plan gives USB, which this radio's command turns
                    ' into MD2.
                    DoubleClickWord(form, "14074.5")
                    Assert.Equal("FA00014074500;MD2;", radio.NextLine())
                    Assert.Equal("Last clicked freq: 14074.5 kHz / USB   [HF]", form.LblFreq2.Text)
                End Using
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub CatCommandFollowsRadioAndMode()
        Run(Sub()
                File.WriteAllText(IniFile("mode.ini"), BandPlan)
                Dim form = StartProgram()
                Using radio As New Radio()
                    radio.Connect(form, "KENWOOD")
                    OpenPage(form, Spots)
                    ' Each row is radio, mode choice, clicked word and expected line. The
                    ' frequency field has nine digits for "YAESU 9chr", eight for "YAESU 8chr" and
                    ' eleven for the rest. A mode chosen by hand replaces the band plan's mode,
                    ' and NONE sends the frequency alone.
                    For Each c In {({"YAESU 9chr", "AUTO", "14074.5", "FA014074500;MD02;"}),
                                   ({"YAESU 8chr", "AUTO", "7009.0", "FA07009000;MD03;"}),
                                   ({"ELECRAFT", "AUTO", "144300.0", "FA00144300000;MD4;"}),
                                   ({"SDR", "LSB", "7009.0", "FA00007009000;MD1;"}),
                                   ({"KENWOOD", "NONE", "14074.5", "FA00014074500;"})}
                        form.CmbRadio.SelectedItem = c(0)
                        form.CmbMode.SelectedItem = c(1)
                        DoubleClickWord(form, c(2))
                        Assert.Equal(c(3), radio.NextLine())
                    Next
                    ' Past a Yaesu's ceiling nothing goes out: the next command is the next click's.
                    form.CmbRadio.SelectedItem = "YAESU 9chr"
                    form.CmbMode.SelectedItem = "AUTO"
                    ' 1000000 kHz is 1,000,000,000 Hz, which is ten digits, one more than this
                    ' radio's nine-digit field takes.
                    DoubleClickWord(form, "1000000")
                    Assert.Equal("*** FREQ <OUT OF RANGE> ***", form.LblFreq2.Text)
                    DoubleClickWord(form, "7009.0")
                    Assert.Equal("FA007009000;MD03;", radio.NextLine())
                    ' Eight digits end below 100 MHz.
                    form.CmbRadio.SelectedItem = "YAESU 8chr"
                    ' 144300.0 kHz is 144,300,000 Hz, which needs a ninth digit the field cannot
                    ' hold.
                    DoubleClickWord(form, "144300.0")
                    Assert.Equal("*** FREQ <OUT OF RANGE> ***", form.LblFreq2.Text)
                    DoubleClickWord(form, "7009.0")
                    Assert.Equal("FA07009000;MD03;", radio.NextLine())
                End Using
                CloseProgram(form)
            End Sub)
    End Sub

    ' The first range that holds the frequency wins (USB above, not DATA-U); outside every range,
    ' HF below 30 MHz gives AM and above it V/U/SHF gives FM.
    <Fact>
    Sub BandAndModeLookupFallsBackOutsideTheRanges()
        Run(Sub()
                ' With the VHF line removed, 144300.0 kHz lies outside every range, so both rows
                ' reach the fallback.
                File.WriteAllText(IniFile("mode.ini"), BandPlan.Replace("144.000-146.000=FM", ""))
                Dim form = StartProgram()
                form.CmbMode.SelectedItem = "AUTO"
                Using radio As New Radio()
                    radio.Connect(form, "KENWOOD")
                    OpenPage(form, Spots)
                    For Each c In {({"10000", "HF", "AM", "FA00010000000;MD5;"}),
                                   ({"144300.0", "V/U/SHF", "FM", "FA00144300000;MD4;"})}
                        DoubleClickWord(form, c(0))
                        Assert.Equal(c(3), radio.NextLine())
                        ' CLICKBAND and CLICKMODE are checked against the band and mode the
                        ' fallback gives, alongside the command that was sent.
                        Assert.Equal({c(1), c(2)}, {form.CLICKBAND, form.CLICKMODE})
                    Next
                End Using
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub OmniRigRadioIsTunedThroughOmniRig()
        Run(Sub()
                File.WriteAllText(IniFile("mode.ini"), BandPlan)
                Dim form = StartProgram()
                form.CmbMode.SelectedItem = "AUTO"
                OpenPage(form, Spots)
                ' Console.Out is swapped for a StringWriter to catch what the OmniRig calls print.
                ' It is put back in Finally so that a failed assertion does not leave later tests
                ' writing into it.
                Dim printed As New StringWriter()
                Dim savedOutput = Console.Out
                Console.SetOut(printed)
                Try
                    form.CmbRadio.SelectedItem = "OMNIRIG2"
                    ' Past what OmniRig's whole hertz hold nothing is called.
                    DoubleClickWord(form, "2400000")
                    Assert.Equal("*** FREQ <OUT OF RANGE> ***", form.LblFreq2.Text)
                    DoubleClickWord(form, "7009.0")
                Finally
                    Console.SetOut(savedOutput)
                End Try
                ' Only the 7009.0 click printed anything, so the refused click made no call.
                ' Carriage returns are removed so WriteLine's line ending compares equal on any
                ' platform.
                Assert.Equal("OmniRig Rig2: SetSimplexMode 7009000" & vbLf & "OmniRig Rig2: Mode 8388608" & vbLf, printed.ToString().Replace(vbCr, ""))
                Assert.Equal("OMNIRIG CAT: <7009000> <Ref:8388608>", form.Label2.Text)
                CloseProgram(form)
            End Sub)
    End Sub
End Class
