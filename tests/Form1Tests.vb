Public Class Form1Tests
    Private Const AbcHash As String = "DDAF35A193617ABACC417349AE20413112E6FA4E89A97EA20A9EEEE64B55D39A2192992A274FC1A836BA3C23A3FEEBBD454D4423643CE80E2A9AC94FA54CA49F"

    ' Under Mono, PerformClick does nothing on a form that is not shown.
    Private Shared Function ShownForm() As HashX.Form1
        Dim form As New HashX.Form1()
        form.Show()
        Return form
    End Function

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

    <Fact>
    Public Sub HashesTypedTextAndClearsTheBox()
        Using form = ShownForm()
            form.rbText.Checked = True
            form.tbText.Text = "abc"
            form.bHash.PerformClick()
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
            IO.File.Delete(path)
        End Using
    End Sub

    <Fact>
    Public Sub CopiesTheShownHash()
        Using form = ShownForm()
            Dim path As String = ChooseFile(form, "abc")
            form.bHash.PerformClick()
            Clipboard.SetText("old")
            form.bCopy.PerformClick()
            Assert.Equal(AbcHash, Clipboard.GetText())
            IO.File.Delete(path)
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingToTextForgetsTheChosenFile()
        Using form = ShownForm()
            Dim path As String = ChooseFile(form, "abc")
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
        Assert.Equal("9E2AD28633F24451BD4F3C1CB20586A21A44C3AEEDBDC01B9CC8FA72917EA7BD689C82B8BF1FEF89B911CF8CC46FA2C1CCC10087B2094FD4D3350ECD88526A2C", HashX.Form1.GenerateSHA512String("é"))
    End Sub
End Class
