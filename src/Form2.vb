' Collects a name, call and serial key, saves them as three ASCII lines to reg.srv in a dxclick
' folder under the user's Documents, then restarts the application. On load, if Form1 reports a
' confirmed serial, the stored name and call are shown, the serial is masked and saving is
' disabled until the serial box is edited. Name and call are upper-cased as typed.
Imports System.IO
Imports System.Text

Public Class Form2
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Process.Start("https://shop.example/dxclusterclick/serial.htm")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' Verify Fields
            If String.IsNullOrWhiteSpace(TxtNome.Text) OrElse
               String.IsNullOrWhiteSpace(TxtCall.Text) OrElse
               String.IsNullOrWhiteSpace(TxtSeriale.Text) Then
                MessageBox.Show("All fields must be filled!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Defines the complete path of the file
            Dim PercorsoCartella As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "dxclick")
            ' For example Documents\dxclick\reg.srv.
            Dim PercorsoFile As String = Path.Combine(PercorsoCartella, "reg.srv")

            ' Check if folder exists, otherwise create it
            If Not Directory.Exists(PercorsoCartella) Then
                ' StreamWriter does not create missing folders, so the folder must exist before
                ' the write below.
                Directory.CreateDirectory(PercorsoCartella)
            End If

            ' Check if file exists and ask for overwrite
            If File.Exists(PercorsoFile) Then
                Dim risposta = MessageBox.Show("The file already exists. Do you want to overwrite it?", "Confirmation",
                                               MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' Declining returns before Application.Restart, leaving the existing file and the
                ' running application untouched.
                If risposta = DialogResult.No Then Return
            End If

            ' Write to file in ASCII format
            Using sw As New StreamWriter(PercorsoFile, False, Encoding.ASCII)
                ' Lines are written as name, call, serial; the False argument replaces any
                ' existing content instead of appending, and the serial keeps its original case.
                sw.WriteLine(UCase(TxtNome.Text))
                sw.WriteLine(UCase(TxtCall.Text))
                sw.WriteLine(TxtSeriale.Text)
            End Using

            MessageBox.Show("Serial key successfully saved!", "Success registered", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("An error occurred while saving file: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached after a successful save and after a caught error, but not after the empty-field
        ' or declined-overwrite returns.
        Application.Restart()
    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click
        Button1_Click(sender, e)
    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Form1.ConfermaSeriale = 1 Then
            TxtNome.Text = Form1.SerNome
            TxtCall.Text = Form1.SerCall
            TxtSeriale.Text = "****************************"
            ' Assigning the mask above raises TxtSeriale.TextChanged, which enables Button2, so
            ' disabling must come after it.
            Button2.Enabled = False
        End If
    End Sub

    ' Convert TextBox text to uppercase
    Private Sub TextBox_Maiuscolo(sender As Object, e As EventArgs) Handles TxtNome.TextChanged, TxtCall.TextChanged
        Dim txt As TextBox = DirectCast(sender, TextBox)
        txt.Text = txt.Text.ToUpper()
        txt.SelectionStart = txt.Text.Length ' Mantiene il cursore nella posizione finale
    End Sub

    Private Sub TxtSeriale_TextChanged(sender As Object, e As EventArgs) Handles TxtSeriale.TextChanged
        ' Any edit to the serial, including replacing the mask, allows saving again.
        Button2.Enabled = True
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
