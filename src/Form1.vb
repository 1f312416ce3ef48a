''' <summary>
''' Hashes either typed text or a chosen file with SHA-512 and shows the digest as uppercase hex.
''' The radio-button handlers switch which input controls are active. tbText_TextChanged copies the
''' box into hashText and gates bHash and bCopy, while bOpen_Click stores the chosen path in
''' ofdFile. bHash_Click then picks a branch from rbText or rbFile, locks the input controls, passes
''' a string or the file's bytes to GenerateSHA512String, writes tbHashResult and restores the
''' controls. bCopy_Click copies that result to the clipboard.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Holds the text to hash: it is set from tbText whenever the box is non-empty and reset to ""
    ''' after each text hash.
    ''' </summary>
    Dim hashText As String

    ''' <summary>
    ''' Returns 128 uppercase hex characters: each of the 64 hash bytes becomes two digits, so 0x0A
    ''' gives "0A".
    ''' </summary>
    Public Shared Function GenerateSHA512String(input) As String
        Dim sha512 As Security.Cryptography.SHA512 = Security.Cryptography.SHA512.Create()
        ' input is untyped, so a Byte() array is hashed as it is and anything else goes through
        ' UTF8.GetBytes; the file branch relies on the first case and the text branch on the
        ' second.
        Dim bytes As Byte() = If(TypeOf input Is Byte(), input, System.Text.Encoding.UTF8.GetBytes(input))
        Dim hash As Byte() = sha512.ComputeHash(bytes)
        ' The instance is released as soon as the digest exists, since only the byte array is
        ' needed afterwards.
        sha512.Dispose()

        Dim stringBuilder As New System.Text.StringBuilder()
        For i As Integer = 0 To hash.Length - 1
            stringBuilder.Append(hash(i).ToString("X2"))
        Next
        Return stringBuilder.ToString()
    End Function

    Private Sub rbFile_CheckedChanged(sender As Object, e As EventArgs) Handles rbFile.CheckedChanged
        If rbFile.Checked = True Then
            tbText.Enabled = False
            tbFile.Enabled = True
            bOpen.Enabled = True
        End If
    End Sub

    Private Sub rbText_CheckedChanged(sender As Object, e As EventArgs) Handles rbText.CheckedChanged
        If rbText.Checked = True Then
            ' Clearing FileName keeps the file branch of bHash_Click from hashing a file chosen
            ' before switching to text.
            ofdFile.FileName = ""
            tbFile.Text = ""
            tbText.Enabled = True
            tbFile.Enabled = False
            bOpen.Enabled = False
        End If
    End Sub

    Private Sub bOpen_Click(sender As Object, e As EventArgs) Handles bOpen.Click
        ' Cancelling the dialog disables hashing and copying and leaves tbFile unchanged.
        If ofdFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            bHash.Enabled = True
            tbFile.Text = ofdFile.FileName
        Else
            bHash.Enabled = False
            bCopy.Enabled = False
        End If
    End Sub

    Private Sub bHash_Click(sender As Object, e As EventArgs) Handles bHash.Click
        If rbText.Checked = True Then
            rbFile.Enabled = False
            rbText.Enabled = False
            tbText.Enabled = False
            bHash.Enabled = False
            bCopy.Enabled = False
            ' hashText starts as Nothing, which VB's = treats as equal to "", so clicking with
            ' nothing typed shows this message.
            If hashText = "" Then
                MessageBox.Show("Please enter Text before continuing.", "ELVIFEN Failsafe", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' This limit counts characters, while the file branch counts bytes.
                If hashText.Length > 200000000 Then
                    MessageBox.Show("Our built-in failsafe app has detected that this amount of text is too large to handle. If you want to risk losing all you non-saved work, then please e-mail us: support@hashapp.example", "ELVIFEN Failsafe", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    tbHashResult.Text = GenerateSHA512String(hashText)
                End If
            End If
            bHash.Enabled = True
            rbFile.Enabled = True
            rbText.Enabled = True
            tbText.Enabled = True
            hashText = ""
            ' Clearing the box raises tbText_TextChanged, which disables bHash and bCopy, so bCopy
            ' is enabled after it to copy the new hash.
            tbText.Text = ""
            bCopy.Enabled = True
        ElseIf rbFile.Checked = True And ofdFile.FileName <> "" Then
            Try
                ' FileLen reports bytes, so files over 200,000,000 bytes are refused before any
                ' read. A missing or locked file throws here or in ReadAllBytes and lands in the
                ' outer Catch.
                If FileLen(ofdFile.FileName) > 200000000 Then
                    MessageBox.Show("Our built-in failsafe app has detected that this file is too large to handle. If you want to risk losing all you non-saved work, then please e-mail us: support@hashapp.example", "ELVIFEN Failsafe", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    bHash.Enabled = False
                    rbFile.Enabled = False
                    rbText.Enabled = False
                    tbFile.Enabled = False
                    bCopy.Enabled = False
                    ' The Finally re-enables the controls even when reading or hashing throws, and
                    ' this happens before the outer Catch shows the error.
                    Try
                        tbHashResult.Text = GenerateSHA512String(IO.File.ReadAllBytes(ofdFile.FileName))
                    Finally
                        bHash.Enabled = True
                        rbFile.Enabled = True
                        rbText.Enabled = True
                        tbFile.Enabled = True
                        bCopy.Enabled = True
                    End Try
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ELVIFEN Failsafe", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub tbText_TextChanged(sender As Object, e As EventArgs) Handles tbText.TextChanged
        ' An empty box disables both buttons but leaves hashText holding its previous value.
        If tbText.Text = "" Then
            bHash.Enabled = False
            bCopy.Enabled = False
        Else
            hashText = tbText.Text
            bHash.Enabled = True
            bCopy.Enabled = True
        End If
    End Sub

    Private Sub llELVIFEN_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llELVIFEN.LinkClicked
        Process.Start("https://hashapp-home.example")
    End Sub

    Private Sub bCopy_Click(sender As Object, e As EventArgs) Handles bCopy.Click
        ' Clipboard.SetText throws on an empty string, so nothing is copied until a hash has been
        ' shown.
        If tbHashResult.Text <> "" Then My.Computer.Clipboard.SetText(tbHashResult.Text)
    End Sub
End Class
