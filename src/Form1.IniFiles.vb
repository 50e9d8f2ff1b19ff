Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Band plan written to mode.ini when it is missing or reset: "min-max=MODE" in MHz, both ends
    ' inclusive, the first range that holds the frequency wins (GetBandModeByFrequency).
    Private Const ModeIniDefault As String = "; mode.ini - Configuration File
; min-max=MODE, frequencies in MHz. The first range holding the clicked frequency gives the mode.
; Modes: CW-U, CW-L, DATA-U, DATA-L, RTTY-U, RTTY-L, PSK, USB, LSB, AM, FM
[HF]
1.800-1.838=CW-U
1.838-1.845=DATA-U
1.845-2.000=LSB
3.500-3.570=CW-U
3.570-3.600=DATA-U
3.600-4.000=LSB
5.250-5.450=USB
7.000-7.040=CW-U
7.040-7.060=DATA-U
7.070-7.080=DATA-U
7.060-7.300=LSB
10.100-10.130=CW-U
10.130-10.150=DATA-U
14.000-14.070=CW-U
14.070-14.099=DATA-U
14.099-14.350=USB
18.068-18.095=CW-U
18.095-18.110=DATA-U
18.110-18.168=USB
21.000-21.070=CW-U
21.070-21.110=DATA-U
21.110-21.450=USB
24.890-24.915=CW-U
24.915-24.930=DATA-U
24.930-24.990=USB
28.000-28.070=CW-U
28.070-28.190=DATA-U
28.190-29.500=USB
29.500-29.700=FM
[VHF]
50.000-50.100=CW-U
50.100-50.300=USB
50.300-50.400=DATA-U
50.400-54.000=FM
144.000-144.150=CW-U
144.170-144.180=DATA-U
144.150-144.500=USB
144.500-148.000=FM
[UHF]
432.000-432.100=CW-U
432.100-432.400=USB
430.000-440.000=FM
"

    ' WEBLINK menu written to DxClusterClick_web.ini when it is missing or reset: "Title=URL".
    Private Const WebIniDefault As String = "; DxClusterClick_web.ini - WEBLINK menu: one link a line, Title=URL
DxSummit=http://www.dxsummit.fi
DX Fun Cluster=https://www.dxfuncluster.com
DxWatch=https://www.dxwatch.com
PSK Reporter=https://www.pskreporter.info/pskmap.html
QRZ.com=https://www.qrz.com
ClubLog=https://clublog.org
425 DX News=https://www.425dxn.org/
DX-World=https://www.dx-world.net/
"

    ' <Documents>/dxclusterclick, where the program reads its ini files.
    Private Function PercorsoIni(fileName As String) As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "dxclusterclick", fileName)
    End Function

    Private Sub ScriviIniDefault(fileName As String, content As String)
        Directory.CreateDirectory(Path.GetDirectoryName(PercorsoIni(fileName)))
        File.WriteAllText(PercorsoIni(fileName), content)
    End Sub

    ' mode.ini must exist for ChiamaModo: a missing file gets the default band plan.
    Private Sub ControlloModeIni()
        Try
            If Not File.Exists(PercorsoIni("mode.ini")) Then ScriviIniDefault("mode.ini", ModeIniDefault)
        Catch ex As Exception
            MessageBox.Show("Error mode.ini: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Fills the WEBLINK menu from DxClusterClick_web.ini, one item a "Title=URL" line; a missing
    ' file gets the default links first.
    Private Sub PopulateWebLinksMenu()
        Try
            If Not File.Exists(PercorsoIni("DxClusterClick_web.ini")) Then ScriviIniDefault("DxClusterClick_web.ini", WebIniDefault)
            WEBLINKToolStripMenuItem.DropDownItems.Clear()
            For Each line As String In File.ReadAllLines(PercorsoIni("DxClusterClick_web.ini"))
                line = line.Trim()
                If String.IsNullOrEmpty(line) OrElse line.StartsWith(";") OrElse line.StartsWith("#") Then
                    Continue For
                End If
                ' Split at the first "=" only, so a URL may hold "=".
                Dim separatorIndex As Integer = line.IndexOf("="c)
                If separatorIndex > 0 Then
                    Dim title As String = line.Substring(0, separatorIndex).Trim()
                    Dim url As String = line.Substring(separatorIndex + 1).Trim()
                    WEBLINKToolStripMenuItem.DropDownItems.Add(title, Nothing, Sub() LoadWebPage(url, title))
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Error WEBLINK menu: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' After a Yes, writes the default over the ini file; True when confirmed.
    Private Function ResetIniFile(fileName As String, content As String) As Boolean
        If MessageBox.Show("Reset the " & fileName & " file to DEFAULT?", "RESET <" & fileName & ">", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return False
        End If
        Try
            ScriviIniDefault(fileName, content)
        Catch ex As Exception
            MessageBox.Show("Error " & fileName & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return True
    End Function

    Private Sub RESETModeIniToDefaultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RESETModeIniToDefaultToolStripMenuItem.Click
        ResetIniFile("mode.ini", ModeIniDefault)
    End Sub

    Private Sub RESETWEBLINKToDefaultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RESETWEBLINKToDefaultToolStripMenuItem.Click
        If ResetIniFile("DxClusterClick_web.ini", WebIniDefault) Then PopulateWebLinksMenu()
    End Sub

End Class
