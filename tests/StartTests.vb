''' <summary>
''' Checks the window as it opens: its title, the six graph titles, the schematic picture, the icon,
''' and the import buttons and COM port box flashing. The flash alternates between Salmon and
''' WhiteSmoke, so the test waits up to 3 s for each colour in turn.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub WindowOpensWithGraphsPictureIconAndFlashingImportButtons()
        WithForm(
            Sub(form)
                Assert.Equal("AuroraControl", form.Text)
                Dim titles = {form.zg0, form.zg1, form.zg2, form.zg3, form.zg4, form.zg5}.Select(Function(g) g.GraphPane.Title.Text)
                Assert.Equal({"Full Frequency Sweep", "Frequency Sweep", "Amplitude Sweep", "Data Logger", "FFT", "Full Amplitude Sweep"}, titles)
                Assert.NotNull(form.picSchematic.Image)
                Assert.NotNull(form.Icon)
                Assert.True(WaitUntil(Function() form.btnImportSettingsFromDriver.ButtonGradientColor1 = Color.Salmon, 3))
                ' While flashing, both import buttons and the port box are Salmon at the same
                ' moment.
                Assert.Equal(Color.Salmon, form.btnImportSettingsFromFile.ButtonGradientColor2)
                Assert.Equal(Color.Salmon, form.numUSBComPort.BackColor)
                Assert.True(WaitUntil(Function() form.btnImportSettingsFromDriver.ButtonGradientColor1 = Color.WhiteSmoke, 3))
            End Sub)
    End Sub

End Class
