Imports System.IO

''' <summary>
''' Tests saving and loading settings files: export from the form, import into the form and the
''' driver, and INIAccess's reading and writing on its own.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub ExportWritesTheSettingsBesideTheProgram()
        WithForm(
            Sub(form)
                form.txtSerialNumber.Text = "1234"
                form.txtTechnician.Text = "Ann"
                form.txtChannel2Frequency.Text = "100.500"
                form.txtChannel2Amplitude.Text = "0300"
                form.txtChannel2State.Text = "on"
                form.numChannel2Wavelength.Value = 650
                Click(form.btnExportSettingsToFile)
                ' The export is named after the serial number and written to
                ' Application.StartupPath.
                Dim lines = File.ReadAllLines(Path.Combine(Application.StartupPath, "1234.txt"))
                ' Values are written in lower case, as the technician and date lines show. Each
                ' section ends with a blank line, and channels left alone get their defaults.
                Assert.Equal({"[config]", "serial number=1234", "technician=ann", "date=" & form.txtDate.Text.ToLower(), "",
                              "[channel1]", "freq=000.000", "ampl=0000", "stat=off", "wave=0", "",
                              "[channel2]", "freq=100.500", "ampl=0300", "stat=on", "wave=650", "", "[channel3]"}, lines.Take(18))
                ' The last section has no blank line after it.
                Assert.Equal({"[channel8]", "freq=000.000", "ampl=0000", "stat=off", "wave=0"}, lines.Skip(lines.Length - 5))
            End Sub)
    End Sub

    <Fact>
    Public Sub ImportShowsAndSendsTheFilesSettingsOrTheDefaults()
        ' Three files: one full, one with only a serial number, and one whose wavelength is no
        ' number.
        Dim settings = Path.GetTempFileName()
        File.WriteAllLines(settings, {"[config]", "serial number=4321", "", "[channel2]", "freq=100.500", "ampl=0300", "stat=on", "wave=650"})
        Dim bare = Path.GetTempFileName()
        File.WriteAllLines(bare, {"[config]", "serial number=77"})
        Dim unreadable = Path.GetTempFileName()
        File.WriteAllLines(unreadable, {"[channel1]", "wave=650nm"})
        WithDriver(
            Sub(form)
                ' The harness timer answers the import's file dialog with this path.
                FileToOpen = settings
                Click(form.btnImportSettingsFromFile)
                Assert.Equal({"0300", "on", "100.500"}, {form.txtChannel2Amplitude.Text, form.txtChannel2State.Text, form.txtChannel2Frequency.Text})
                Assert.Equal(650, form.numChannel2Wavelength.Value)
                Assert.Equal("4321", form.txtSerialNumber.Text)
                ' Each channel is sent as ch, am, state and fr. Skip(4) passes over channel 1's
                ' four lines to reach channel 2's, followed by the ch3 select.
                Assert.Equal({"ch2", "am 0300", "on", "fr 100.500", "ch3"}, ReceivedSoFar().Skip(4).Take(5))
                Assert.True(WaitUntil(Function() Not form.tmrFlash.Enabled, 3))
                FileToOpen = bare
                Click(form.btnImportSettingsFromFile)
                ' Keys missing from the file give these defaults in the row.
                Assert.Equal({"0000", "off", "0000000"}, {form.txtChannel2Amplitude.Text, form.txtChannel2State.Text, form.txtChannel2Frequency.Text})
                Assert.Equal(0, form.numChannel2Wavelength.Value)
                Assert.Equal("77", form.txtSerialNumber.Text)
                ' A wavelength that is no number stops the import with a message and closes the
                ' port, so the next import goes through.
                FileToOpen = unreadable
                Click(form.btnImportSettingsFromFile)
                ' Exactly one dialog, for the unreadable wavelength.
                Assert.Single(Dialogs)
                Dialogs.Clear()
                FileToOpen = settings
                Click(form.btnImportSettingsFromFile)
                Assert.Equal("4321", form.txtSerialNumber.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub WritingReplacesAKeyInPlaceAndAddsWhatIsMissing()
        Dim settings = Path.GetTempFileName()
        File.WriteAllLines(settings, {"; kept", "[Channel1]", "Freq = 1", "ampl=2", "", "[channel2]", "freq=3"})
        ' The section and key match regardless of case and spaces. The line is rewritten as
        ' freq=9, and the comment line is kept.
        INIAccess.INIWrite(settings, "channel1", "freq", "9")
        ' A new key goes at the end of its section, before the blank line.
        INIAccess.INIWrite(settings, "channel1", "wave", "650")
        ' A missing section is added at the end of the file, with its key.
        INIAccess.INIWrite(settings, "channel3", "stat", "on")
        Assert.Equal({"; kept", "[Channel1]", "freq=9", "ampl=2", "wave=650", "", "[channel2]", "freq=3", "[channel3]", "stat=on"},
                     File.ReadAllLines(settings))
        Dim created = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        ' A file that does not exist is created with its section and key.
        INIAccess.INIWrite(created, "config", "technician", "ann")
        Assert.Equal({"[config]", "technician=ann"}, File.ReadAllLines(created))
    End Sub

    <Fact>
    Public Sub ReadingFindsTheKeyInItsSectionOrGivesTheDefault()
        Dim settings = Path.GetTempFileName()
        File.WriteAllLines(settings, {"[channel1]", "freq=1", "[CHANNEL2]", "  Freq  =  100.5  ", "[channel3]"})
        ' Section and key match regardless of case, and the spaces around the key and value are
        ' trimmed.
        Assert.Equal("100.5", INIAccess.INIRead(settings, "channel2", "freq", "0"))
        ' A section without the key gives the default.
        Assert.Equal("0", INIAccess.INIRead(settings, "channel3", "freq", "0"))
        Assert.Equal("off", INIAccess.INIRead(settings, "channel4", "stat", "off"))
        ' With no default given, a missing key reads as an empty string.
        Assert.Equal("", INIAccess.INIRead(settings, "channel1", "ampl"))
        ' A missing file gives the default.
        Assert.Equal("0", INIAccess.INIRead(settings & ".missing", "channel1", "freq", "0"))
    End Sub

End Class
