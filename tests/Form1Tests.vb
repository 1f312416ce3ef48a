''' <summary>
''' Tests drive HashX.Form1 through its controls the way a user would: they show the form, set radio
''' buttons and text boxes, click buttons, then check the result box, the clipboard and which
''' controls are enabled. ChooseFile sets up file mode without opening the file dialog.
''' ClickAndCloseMessage presses a button whose click opens a message box and reports that box's
''' title. Each test disposes its form, and the file tests delete their temporary file themselves.
''' </summary>
Public Class Form1Tests
    ''' <summary>
    ''' Expected form output for the three characters "abc", whether typed or read from a file
    ''' written without a byte order mark.
    ''' </summary>
    Private Const AbcHash As String = "DDAF35A193617ABACC417349AE20413112E6FA4E89A97EA20A9EEEE64B55D39A2192992A274FC1A836BA3C23A3FEEBBD454D4423643CE80E2A9AC94FA54CA49F"

    ' Under Mono, PerformClick does nothing on a form that is not shown.
    Private Shared Function ShownForm() As HashX.Form1
        Dim form As New HashX.Form1()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Writes the content to a new temporary file and puts the form into the same state a confirmed
    ''' open dialog would. The caller must delete the returned file.
    ''' </summary>
    Private Shared Function ChooseFile(form As HashX.Form1, content As String) As String
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, content)
        form.rbFile.Checked = True
        ' What bOpen_Click does when the dialog answers OK.
        form.ofdFile.FileName = path
        form.tbFile.Text = path
        form.bHash.Enabled = True
        Return path
    End Function

    ' Clicks the button and closes the message box that the click shows; returns the box's title.
    Private Shared Function ClickAndCloseMessage(button As Button) As String
        Dim title As String = Nothing
        ' PerformClick does not return while the message box is modal. The box's own message loop
        ' still dispatches this WinForms timer's ticks, so the tick can find the box (any open
        ' form that is not Form1) and close it. If no box appears, the title stays Nothing.
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) TypeOf f IsNot HashX.Form1)
                                        If box IsNot Nothing Then title = box.Text : box.Close()
                                    End Sub
            closer.Start()
            button.PerformClick()
        End Using
        Return title
    End Function

    <Fact>
    Public Sub HashesTypedTextAndClearsTheBox()
        Using form = ShownForm()
            form.rbText.Checked = True
            form.tbText.Text = "abc"
            form.bHash.PerformClick()
            ' After a text hash the input is cleared and the hash button disabled, so hashing
            ' again needs new input.
            Assert.Equal(AbcHash, form.tbHashResult.Text)
            Assert.Equal("", form.tbText.Text)
            Assert.False(form.bHash.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub HashesTheChosenFile()
        Using form = ShownForm()
            Dim path As String = ChooseFile(form, "abc")
            form.bHash.PerformClick()
            Assert.Equal(AbcHash, form.tbHashResult.Text)
            Assert.True(form.bCopy.Enabled)
            ' The hash is of the file's bytes, byte order mark included.
            IO.File.WriteAllText(path, "abc", New Text.UTF8Encoding(True))
            form.bHash.PerformClick()
            Assert.Equal("425B785B83DAA789E6B031CE57C8C997F083453EEA3201183BF6DF5C877B6088C1003BBA810BCC3B2A370BEAF98FCBEE4123CA193BBEBCDE69AA969E1A6B79A9", form.tbHashResult.Text)
            IO.File.Delete(path)
        End Using
    End Sub

    <Fact>
    Public Sub ReportsAFileThatCannotBeRead()
        Using form = ShownForm()
            Dim path As String = ChooseFile(form, "abc")
            ' Opening the file with FileShare.None makes the form's read fail while this handle is
            ' open. Deleting the file afterwards must produce a box with the same title.
            Using IO.File.Open(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
                Assert.Equal("ELVIFEN Failsafe", ClickAndCloseMessage(form.bHash))
            End Using
            Assert.True(form.rbText.Enabled)
            IO.File.Delete(path)
            Assert.Equal("ELVIFEN Failsafe", ClickAndCloseMessage(form.bHash))
        End Using
    End Sub

    <Fact>
    Public Sub CopiesTheShownHash()
        Using form = ShownForm()
            form.rbText.Checked = True
            form.tbText.Text = "abc"
            Clipboard.SetText("old")
            ' Nothing is hashed yet, so there is nothing to copy.
            form.bCopy.PerformClick()
            Assert.Equal("old", Clipboard.GetText())
            form.bHash.PerformClick()
            form.bCopy.PerformClick()
            Assert.Equal(AbcHash, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingToTextForgetsTheChosenFile()
        Using form = ShownForm()
            Dim path As String = ChooseFile(form, "abc")
            ' Switching to text clears the chosen path. Switching back does not restore it, so the
            ' hash click leaves the result empty.
            form.rbText.Checked = True
            Assert.Equal("", form.tbFile.Text)
            Assert.False(form.bOpen.Enabled)
            Assert.True(form.tbText.Enabled)
            form.rbFile.Checked = True
            Assert.True(form.bOpen.Enabled)
            Assert.False(form.tbText.Enabled)
            form.bHash.PerformClick()
            Assert.Equal("", form.tbHashResult.Text)
            IO.File.Delete(path)
        End Using
    End Sub

    <Fact>
    Public Sub HashesTheUtf8BytesInUppercaseHex()
        ' Called without a form. "é" is two bytes in UTF-8, so this value checks the text encoding
        ' as well as the uppercase hex format.
        Assert.Equal("9E2AD28633F24451BD4F3C1CB20586A21A44C3AEEDBDC01B9CC8FA72917EA7BD689C82B8BF1FEF89B911CF8CC46FA2C1CCC10087B2094FD4D3350ECD88526A2C", HashX.Form1.GenerateSHA512String("é"))
    End Sub
End Class
