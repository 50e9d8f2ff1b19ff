' The WEBLINK menu comes from DxClusterClick_web.ini; mode.ini and that file get their defaults
' when missing.
Public Class IniFilesTests

    <Fact>
    Sub WeblinkMenuIsFilledFromIniAndOpensItsPages()
        Run(Sub()
                Dim url = "http://127.0.0.1:9/club"
                ' The ini mixes blank lines, lines starting with ";" or "#", spaces around "=" and
                ' a line with no "=", so only Club and Search should become menu items, in file
                ' order.
                File.WriteAllText(IniFile("DxClusterClick_web.ini"), "; comment" & vbLf & vbLf & "# comment" & vbLf &
                                  "Club=" & url & vbLf & "Search = https://search.example/?q=dx" & vbLf & "no link here" & vbLf)
                Dim form = StartProgram()
                Dim items = form.WEBLINKToolStripMenuItem.DropDownItems
                Assert.Equal({"Club", "Search"}, items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
                items(0).PerformClick()
                ' Only the browser's Source and the navigate box are checked, so the page at this
                ' address need not answer.
                Assert.True(WaitUntil(Function() Browser(form).Source.AbsoluteUri = url))
                Assert.Equal(url, form.ComboBox1.Text)
                CloseProgram(form)
            End Sub)
    End Sub

    <Fact>
    Sub MissingIniFilesGetTheirDefaults()
        Run(Sub()
                ' Both files go before the start, so the menu and the AUTO modes below come from
                ' the defaults the program writes.
                File.Delete(IniFile("mode.ini"))
                File.Delete(IniFile("DxClusterClick_web.ini"))
                Dim form = StartProgram()
                Assert.Contains("DxSummit", form.WEBLINKToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
                OpenPage(form, "<p>7074 14200.0 145500</p>")
                form.CmbRadio.SelectedItem = "OMNIRIG1"
                form.CmbMode.SelectedItem = "AUTO"
                ' Each pair is a clicked word and the mode and band AUTO shows for it; the label
                ' repeats the word as clicked, followed by kHz.
                For Each c In {({"7074", "DATA-U   [HF]"}), ({"14200.0", "USB   [HF]"}), ({"145500", "FM   [VHF]"})}
                    DoubleClickWord(form, c(0))
                    Assert.Equal("Last clicked freq: " & c(0) & " kHz / " & c(1), form.LblFreq2.Text)
                Next
                CloseProgram(form)
            End Sub)
    End Sub
End Class
