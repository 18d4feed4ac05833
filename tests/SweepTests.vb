Imports System.IO

''' <summary>
''' Tests the sweeps, which step channel 8 through the driver and log one reading per point from the
''' sample file.
''' </summary>
Public Class SweepTests

    ''' <summary>
    ''' Five levels, 0.1 V to 0.5 V, of one sweep read (100 samples) each: the readings come out as 10
    ''' to 50 mW at the form's power scaling of 100, and then again.
    ''' </summary>
    Private Shared Sub UseLevels()
        ' The five levels run back to back, so point n reads level n mod 5 + 1. Point 11, for
        ' example, gets 0.2 V, which is 20 mW.
        UseSamples(Enumerable.Range(1, 5).SelectMany(Function(level) Enumerable.Repeat(level / 10, 100)))
    End Sub

    Private Shared Function Lines(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of String)().ToArray()
    End Function

    Private Shared Function Xs(ByVal graph As ZedGraphControl) As Double()
        ' Only the first curve is read.
        Dim points = graph.GraphPane.CurveList(0).Points
        Return Enumerable.Range(0, points.Count).Select(Function(i) points(i).X).ToArray()
    End Function

    ''' <summary>
    ''' Clicks a sweep's button and waits until the sweep has ended by itself.
    ''' </summary>
    Private Shared Sub Sweep(ByVal button As dragonGB.dragonGB)
        ' The caption is taken before the click, since it changes while the sweep runs.
        Dim caption As String = button.ButtonText
        Click(button)
        Assert.True(WaitUntil(Function() button.ButtonText = caption, 20))
    End Sub

    <Fact>
    Public Sub FrequencySweepStepsChannel8OverItsPointsAndEndsByItself()
        UseLevels()
        WithDriver(
            Sub(form)
                ' The sweep runs from 40 to 42 in steps of 0.5, which gives (42 − 40) / 0.5 = 4
                ' steps and 5 points.
                form.numFrequencySweepStop.Value = 42
                Sweep(form.btnStartFrequencySweep)
                ' Each line gives index, setting and reading, with the reading as level × 100 to
                ' six decimals.
                Assert.Equal({"0, 40.000, 10.000000", "1, 40.500, 20.000000", "2, 41.000, 30.000000", "3, 41.500, 40.000000", "4, 42.000, 50.000000"},
                             Lines(form.lstTimerEvents))
                Assert.Equal({40, 40.5, 41, 41.5, 42}, Xs(form.zg1))
                Assert.Equal(50, form.zg1.GraphPane.CurveList(0).Points(4).Y, 6)
                ' The port is closed once the sweep ends.
                Assert.False(form.serialPort.IsOpen)
                Dim sent = ReceivedSoFar()
                ' Channels 1 to 7 are turned off before the sweep starts.
                Assert.Equal(Enumerable.Range(1, 7).SelectMany(Function(ch) {"ch" & ch, "off"}), sent.Take(14))
                ' fr 40.000 appears twice: once in the setup before am 512, and once as point 0.
                Assert.Equal({"ch8", "on", "fr 40.000", "am 512", "fr 40.000", "fr 40.500", "fr 41.000", "fr 41.500", "fr 42.000", "st"}, sent.Skip(14))
            End Sub)
    End Sub

    <Fact>
    Public Sub AmplitudeSweepStepsChannel8OverItsPoints()
        UseLevels()
        WithDriver(
            Sub(form)
                ' 0 to 100 in steps of 25 gives five points.
                form.numAmplitudeSweepStop.Value = 100
                form.numAmplitudeDelta.Value = 25
                Sweep(form.btnStartAmplitudeSweep)
                Assert.Equal({"0, 0, 10.000000", "1, 25, 20.000000", "2, 50, 30.000000", "3, 75, 40.000000", "4, 100, 50.000000"},
                             Lines(form.lstTimerEvents))
                Assert.Equal({0.0, 25, 50, 75, 100}, Xs(form.zg2))
                Assert.Equal({"ch8", "on", "am 0", "am 0", "am 25", "am 50", "am 75", "am 100", "st"}, ReceivedSoFar().Skip(14))
            End Sub)
    End Sub

    <Fact>
    Public Sub FullSweepsRunOverTheirFixedRanges()
        UseLevels()
        WithDriver(
            Sub(form)
                ' The fixed range is 40 to 150; a delta of 10 gives 11 steps and 12 points.
                form.numFrequencyDelta.Value = 10
                Sweep(form.btnStartFullFrequencySweep)
                Assert.Equal(Enumerable.Range(0, 12).Select(Function(i) 40.0 + 10 * i), Xs(form.zg0))
                ' Point 11 reads level 11 mod 5 + 1 = 2, which is 20 mW.
                Assert.Equal("11, 150.000, 20.000000", Lines(form.lstTimerEvents).Last())
                Dim sent = ReceivedSoFar()
                ' The final frequency comes just before the closing st.
                Assert.Equal("fr 150.000", sent(sent.Count - 2))
                ' The start and stop controls belong to the other amplitude sweep.
                form.numAmplitudeSweepStart.Value = 100
                form.numAmplitudeSweepStop.Value = 500
                form.numAmplitudeDelta.Value = 50
                Sweep(form.btnStartFullAmplitudeSweep)
                ' 0 to 1000 in steps of 50 gives 21 points, whatever the start and stop values
                ' are.
                Assert.Equal(Enumerable.Range(0, 21).Select(Function(i) 50.0 * i), Xs(form.zg5))
                ' Point 20 reads level 20 mod 5 + 1 = 1, which is 10 mW.
                Assert.Equal("20, 1000, 10.000000", Lines(form.lstTimerEvents).Last())
            End Sub)
    End Sub

    <Fact>
    Public Sub AbortStopsEachSweepAtOnce()
        UseLevels()
        WithDriver(
            Sub(form)
                For Each button In {form.btnStartFrequencySweep, form.btnStartAmplitudeSweep, form.btnStartFullFrequencySweep, form.btnStartFullAmplitudeSweep}
                    Dim caption As String = button.ButtonText
                    Click(button)
                    ' Each sweep is aborted after its second logged point.
                    Assert.True(WaitUntil(Function() form.lstTimerEvents.Items.Count = 2))
                    Click(button)
                    ' The abort restores the caption as soon as the click is handled.
                    Assert.Equal(caption, button.ButtonText)
                    Assert.False(form.serialPort.IsOpen)
                    ' Passes if no more than one further line arrives within 0.6 s.
                    Assert.False(WaitUntil(Function() form.lstTimerEvents.Items.Count > 3, 0.6))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub PointCountRoundsSpanOverDeltaToEven()
        UseLevels()
        WithDriver(
            Sub(form)
                ' 100 / 40 = 2.5 rounds to 2: three points, the last short of the stop.
                form.numAmplitudeSweepStop.Value = 100
                form.numAmplitudeDelta.Value = 40
                Sweep(form.btnStartAmplitudeSweep)
                Assert.Equal({"0, 0, 10.000000", "1, 40, 20.000000", "2, 80, 30.000000"}, Lines(form.lstTimerEvents))
            End Sub)
    End Sub

    <Fact>
    Public Sub RightClickOnASweepLineSendsItsPoint()
        UseLevels()
        WithDriver(
            Sub(form)
                form.numFrequencySweepStop.Value = 41
                Sweep(form.btnStartFrequencySweep)
                ' Item 1 is the point at 40.500 from the 40 to 41 sweep.
                Dim line = form.lstTimerEvents.GetItemRectangle(1)
                ' Presses the right button inside that line to build the context menu.
                Raise(form.lstTimerEvents, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, line.X + 5, line.Y + 5, 0))
                Assert.Equal("send 'fr 40.500'", form.conMenuStrip.Items(0).Text)
                ' Clicking the strip sends the command shown, then st.
                Click(form.conMenuStrip)
                form.conMenuStrip.Close()
                Dim sent = ReceivedSoFar()
                Assert.Equal({"fr 40.500", "st"}, sent.Skip(sent.Count - 2))
                ' The status reply puts the new frequency in channel 8's row.
                Assert.Equal("040.500", form.txtChannel8Frequency.Text)
                form.numAmplitudeSweepStop.Value = 20
                Sweep(form.btnStartAmplitudeSweep)
                ' Item 2 of the 0 to 20 amplitude sweep is its point at 20.
                line = form.lstTimerEvents.GetItemRectangle(2)
                Raise(form.lstTimerEvents, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, line.X + 5, line.Y + 5, 0))
                Assert.Equal("send 'am 20'", form.conMenuStrip.Items(0).Text)
                ' The menu is closed without a click, so nothing more is sent.
                form.conMenuStrip.Close()
            End Sub)
    End Sub

End Class
