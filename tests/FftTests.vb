Imports System.Reflection

''' <summary>
''' Tests the FFT pane in two ways: full runs that acquire records from the file named by
''' DAQ_SAMPLES, and direct calls of the private CalculateFFT on hand-built records.
''' </summary>
Public Class FftTests

    ' 0.5 V of DC under a 2 V sine of 5 kHz, sampled at the form's default 100 kS/s.
    Private Shared ReadOnly Sine As IEnumerable(Of Double) =
        Enumerable.Range(0, 1000).Select(Function(n) 0.5 + 2 * Math.Sin(2 * Math.PI * 5000 * n / 100000))

    <Fact>
    Public Sub SingleShotPlotsTheSpectrumAndListsTheSineFirst()
        ' Points DAQ_SAMPLES at the sine file before the form exists, so every acquisition in the
        ' test reads it.
        UseSamples(Sine)
        WithForm(
            Sub(form)
                Click(form.btnFFTSingleShot)
                ' The caption changes while a run is going and comes back when the run ends, so
                ' its return marks completion.
                Assert.True(WaitUntil(Function() form.btnFFTSingleShot.ButtonText = "Single-Shot"))
                ' One plotted point per sample of the 1000-sample record.
                Assert.Equal(1000, form.zg4.GraphPane.CurveList(0).Points.Count)
                Assert.Equal(23, form.lstFFTPeaks.Items.Count)
                ' Peaks are shown relative to the strongest one. The sine's two bins of amplitude
                ' 1 give 0.00 dB. DC of 0.5 V has power 0.25, and 10·log10(0.25) gives -6.02.
                Assert.Equal("5000.00 (0.00)", form.lstFFTPeaks.Items(0))
                Assert.Equal("0.00 (-6.02)", form.lstFFTPeaks.Items(1))
            End Sub)
    End Sub

    <Fact>
    Public Sub ContinuousKeepsUpdatingUntilAbort()
        UseSamples(Sine)
        WithForm(
            Sub(form)
                Click(form.btnFFTContinuous)
                ' The caption switches to Abort as soon as the click is handled, before any record
                ' arrives.
                Assert.Equal("Abort", form.btnFFTContinuous.ButtonText)
                Assert.True(WaitUntil(Function() form.zg4.GraphPane.CurveList.Count = 1))
                Dim first = form.zg4.GraphPane.CurveList(0)
                ' Each update installs a new curve object, so a change of reference shows that a
                ' later record was plotted.
                Assert.True(WaitUntil(Function() form.zg4.GraphPane.CurveList(0) IsNot first))
                Click(form.btnFFTContinuous)
                Assert.Equal("Continuous", form.btnFFTContinuous.ButtonText)
                ' Pumps messages for half a second so that anything queued before the abort is
                ' drawn before last is taken.
                WaitUntil(Function() False, 0.5)
                Dim last = form.zg4.GraphPane.CurveList(0)
                ' Half a second more with the same curve shows that the updates have stopped.
                Assert.False(WaitUntil(Function() form.zg4.GraphPane.CurveList(0) IsNot last, 0.5))
            End Sub)
    End Sub

    <Fact>
    Public Sub RinTestAveragesFourRecordsAndShowsTheRmsNoise()
        UseSamples(Sine)
        WithForm(
            Sub(form)
                Click(form.btnRINTest)
                ' Allows up to 90 s, since the test acquires four records.
                Assert.True(WaitUntil(Function() form.btnRINTest.ButtonText = "RIN Test", 90))
                Assert.True(form.rboRIN.Checked)
                Assert.Equal(AxisType.Log, form.zg4.GraphPane.XAxis.Type)
                Assert.Contains("    acquired raw data set (4 of 4)", form.lstStatus.Items.Cast(Of String))
                ' DC power 0.25 against 2 in the sine's two bins.
                Assert.Equal("RIN (RMS Noise = 282.843 %)", form.zg4.GraphPane.Title.Text)
                ' Matches 10·log10(2 / 2.25): the sine's two bins of power 1 each, against the
                ' total of 2.25 including the DC.
                Assert.Equal("5000.00 (-0.51)", form.lstFFTPeaks.Items(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub SingleShotWithoutSampleFileShowsTheCardMessage()
        ' With no sample file named, acquisition fails and reports it in a dialog.
        Environment.SetEnvironmentVariable("DAQ_SAMPLES", Nothing)
        WithForm(
            Sub(form)
                Click(form.btnFFTSingleShot)
                ' The harness timer closes the dialog and records its text, so the test waits for
                ' that text to appear.
                Assert.True(WaitUntil(Function() Dialogs.Count > 0))
                Assert.Contains("DAQ_SAMPLES names no sample file", Dialogs(0))
                ' Clears the list, otherwise WithForm fails the test on a leftover dialog.
                Dialogs.Clear()
            End Sub)
    End Sub

    <Fact>
    Public Sub FftModeAndAxisTypeRestyleTheFftGraph()
        WithForm(
            Sub(form)
                Dim pane = form.zg4.GraphPane
                form.rboRIN.Checked = True
                ' With no record yet, the RMS noise shows as zero.
                Assert.Equal("RIN (RMS Noise = 0.000 %)", pane.Title.Text)
                Assert.Equal("Amplitude [dB / Hz]", pane.YAxis.Title.Text)
                form.rboFFT.Checked = True
                Assert.Equal("FFT", pane.Title.Text)
                Assert.Equal("Amplitude [dB]", pane.YAxis.Title.Text)
                ' A log axis turns on the minor grid, and going back to linear turns it off.
                form.rboXAxisTypeLog.Checked = True
                Assert.Equal(AxisType.Log, pane.XAxis.Type)
                Assert.True(pane.XAxis.MinorGrid.IsVisible)
                form.rboXAxisTypeLinear.Checked = True
                Assert.Equal(AxisType.Linear, pane.XAxis.Type)
                Assert.False(pane.XAxis.MinorGrid.IsVisible)
            End Sub)
    End Sub

    ''' <summary>
    ''' Runs CalculateFFT in the given mode over samples taken at 8 S/s; returns the record's arrays
    ''' freq, magn and thresh, which the method fills in place.
    ''' </summary>
    Private Shared Function Calculate(ByVal form As frmMain, ByVal mode As Integer, ByVal samples As Double()) As Double()()
        ' These are set on the form, not on the record. That is why 8 samples at 8 S/s give bins 1
        ' Hz apart.
        SetPrivateField(form, "fftMode", mode)
        SetPrivateField(form, "nSamples", CLng(samples.Length))
        SetPrivateField(form, "samplingRate", 8.0)
        ' Held as ValueType, so that setting its fields changes this record and not a copy.
        Dim record As ValueType = CType(Activator.CreateInstance(GetType(frmMain).GetNestedType("Spectral", BindingFlags.NonPublic)), ValueType)
        ' Calculate keeps its own references to the three arrays, so it can hand back what the
        ' method wrote into them.
        Dim results = {New Double(samples.Length - 1) {}, New Double(samples.Length - 1) {}, New Double(samples.Length - 1) {}}
        record.GetType().GetField("freq").SetValue(record, results(0))
        record.GetType().GetField("magn").SetValue(record, results(1))
        record.GetType().GetField("thresh").SetValue(record, results(2))
        record.GetType().GetField("x").SetValue(record, samples)
        ' The boxed record is passed as it is, so the arrays set above are the ones that get
        ' filled.
        CallPrivate(form, "CalculateFFT", record)
        Return results
    End Function

    <Fact>
    Public Sub CalculateFftGivesPowerInDecibelsPerBin()
        WithForm(
            Sub(form)
                ' A 1 V cosine at 2 Hz over 8 samples at 8 S/s: half its amplitude in bins 2 and 6.
                Dim samples = Enumerable.Range(0, 8).Select(Function(j) Math.Cos(2 * Math.PI * 2 * j / 8)).ToArray()
                ' Mode 0 is the plain FFT; the RIN test below uses mode 1.
                Dim results = Calculate(form, 0, samples)
                Dim magn = results(1)
                ' Bin spacing is samplingRate / nSamples = 8 / 8 = 1 Hz, so the frequencies run
                ' from 0 to 7.
                Assert.Equal({0.0, 1, 2, 3, 4, 5, 6, 7}, results(0))
                ' Half of 1 V in each bin gives power 0.25, and 10·log10(0.25) = -6.0206 to four
                ' places.
                Assert.Equal(-6.0206, magn(2), 4)
                Assert.Equal(-6.0206, magn(6), 4)
                ' An empty bin holds only rounding residue, so only an upper bound is checked.
                Assert.True(magn(1) < -200)
                Assert.Equal(-40.5, results(2)(3))
            End Sub)
    End Sub

    <Fact>
    Public Sub CalculateFftInRinModeGivesNoiseRelativeToTotalPower()
        WithForm(
            Sub(form)
                ' 1 V of DC with a 0.1 V ripple: each ripple bin holds 0.0025 of the DC's power 1.
                Dim samples = Enumerable.Range(0, 8).Select(Function(j) 1 + 0.1 * Math.Cos(2 * Math.PI * j / 8)).ToArray()
                Dim magn = Calculate(form, 1, samples)(1)
                ' 7.071 % is the square root of 0.005 / 1, the ripple's power over the DC's.
                Assert.Equal("RIN (RMS Noise = 7.071 %)", form.zg4.GraphPane.Title.Text)
                ' In RIN mode each bin is divided by the total power 1.005, the DC's 1 plus the
                ' ripple's 0.005, so the DC bin gives 1 / 1.005.
                Assert.Equal(10 * Math.Log10(1 / 1.005), magn(0), 6)
                ' Bin 1 holds both ripple bins, 2 × 0.0025 = 0.005, over the same total.
                Assert.Equal(10 * Math.Log10(0.005 / 1.005), magn(1), 6)
            End Sub)
    End Sub

End Class
