Imports System.IO

Public Class DataLoggerTests

    <Fact>
    Public Sub DataLoggerReadsTheCheckedLinesInTurnUntilItsDurationIsUp()
        ' Three readings of 100 samples: 10, 20 and 30 mW at the power scaling of 100.
        UseSamples(Enumerable.Range(1, 3).SelectMany(Function(level) Enumerable.Repeat(level / 10, 100)))
        WithDriver(
            Sub(form)
                form.txtSerialNumber.Text = "55"
                form.chkLogChannel2.Checked = True
                form.chkLogChannel8.Checked = True
                form.numChannel2Wavelength.Value = 650
                form.numChannel8Wavelength.Value = 780
                Click(form.btnStartDataLogger)
                ' Three log entries mean three readings have been taken; the wait fails the test
                ' if they don't appear within its limit of 40.
                Assert.True(WaitUntil(Function() form.lstTimerEvents.Items.Count = 3, 40))
                ' The duration is up at the next tick.
                SetPrivateField(form, "dataLoggerDuration", 0)
                Assert.True(WaitUntil(Function() form.btnStartDataLogger.ButtonText = "Start Data Logger", 10))
                ' Readings go through the checked lines in turn: 2, then 8, then 2 again. The
                ' sample levels 0.1, 0.2 and 0.3 times the scaling of 100 give 10, 20 and 30 at
                ' wavelengths 650, 780 and 650.
                Assert.Equal({"0, 650, 10.000000", "1, 780, 20.000000", "2, 650, 30.000000"}, form.lstTimerEvents.Items.Cast(Of String))
                Dim curves = form.zg3.GraphPane.CurveList
                Assert.Equal({"650", "780"}, curves.Select(Function(c) c.Label.Text))
                ' The curves follow the order of the checked lines, and the line read twice gets
                ' two points.
                Assert.Equal({2, 1}, curves.Select(Function(c) c.Points.Count))
                Assert.Equal(form.picChannel2Wavelength.BackColor, curves(0).Color)
                Dim header = {"[config]", "date=" & form.txtDate.Text.ToLower(), "serial number=55", "technician=user"}
                ' Each line's file, named serial-wavelength, holds the shared header, its own
                ' wavelength, a blank line and only its own readings.
                Assert.Equal(header.Concat({"wavelength=650", "", "[data]", "10.000000", "30.000000"}),
                             File.ReadAllLines(Path.Combine(Application.StartupPath, "55-650.log")))
                Assert.Equal(header.Concat({"wavelength=780", "", "[data]", "20.000000"}),
                             File.ReadAllLines(Path.Combine(Application.StartupPath, "55-780.log")))
                Dim sent = ReceivedSoFar()
                ' Before logging, every channel is switched off one by one in 16 commands, and
                ' then channel 2, the first checked line, is switched on.
                Assert.Equal(Enumerable.Range(1, 8).SelectMany(Function(ch) {"ch" & ch, "off"}).Concat({"ch2", "on"}), sent.Take(18))
                ' Once the duration is up, the last 16 commands switch every channel off again.
                Assert.Equal(Enumerable.Range(1, 8).SelectMany(Function(ch) {"ch" & ch, "off"}), sent.Skip(sent.Count - 16))
                Click(form.btnImportSettingsFromDriver)
                Assert.Equal({"off", "off"}, {form.txtChannel2State.Text, form.txtChannel8State.Text})
            End Sub)
    End Sub

    <Fact>
    Public Sub DataLoggerWithNoLineCheckedOnlyReportsIt()
        WithForm(
            Sub(form)
                Click(form.btnStartDataLogger)
                ' The start stops at once: a status line is added, but the caption stays and the
                ' duration timer never starts.
                Assert.Equal("  no active lines to log", form.lstStatus.Items(form.lstStatus.Items.Count - 1))
                Assert.Equal("Start Data Logger", form.btnStartDataLogger.ButtonText)
                Assert.False(form.tmrDataLoggerDuration.Enabled)
            End Sub)
    End Sub

End Class
