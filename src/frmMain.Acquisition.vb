' Takes each finished DAQmx analog read for the main form, averages the sample block into one
' reading, scales it when the source is optical power, and sends it down the path chosen by
' acquisitionMode: a point on a sweep plot, a data-logger entry, or an FFT/RIN spectrum on the zg4
' pane with its strongest bins listed. CalculateFFT fills the shared Spectral arrays that the
' callback then plots and sorts. Continuous FFT and unfinished RIN runs call AcquireFFT again from
' inside the callback to start the next block, while single FFT and the final RIN pass end with
' Abort. Other helpers turn a wavelength into a display colour, size the Y axes from the input
' source, and parse a serial status reply into current settings. Each routine catches its own
' exceptions and shows them in a message box instead of passing them on.
Option Explicit On

Imports Microsoft.VisualBasic

Imports NationalInstruments.DAQmx

Imports ZedGraph

Imports System.Math

Imports System.Threading

Imports System.IO.Ports

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "DAQmx Acquisitions - frmMain"

    ''' <summary>
    ''' Completion callback for the asynchronous multi-sample read; ar must come from the matching
    ''' begin call on reader. dblRawData is indexed (channel, sample), and each call handles exactly
    ''' one block of nSamples per channel.
    ''' </summary>
    Private Sub AnalogInputCallback(ByVal ar As System.IAsyncResult)

        Dim dblRawData(,) As Double
        Dim numOfSeries As Integer

        ' As a local Double, meanData starts at zero on every callback.
        Dim meanData As Double
        Dim currentData As Double

        Dim i As Integer
        Dim j As Integer

        Dim xd As Double()
        Dim yd_magn As Double()
        Dim ppl_magn As PointPairList

        Dim zpp_thresh As PointPairList

        Try

            'Read in new data

            dblRawData = reader.EndReadMultiSample(ar)

            ' The loop bound comes from the task, so every configured AI channel is summed; after
            ' the loop currentData holds the value left from the last channel.
            numOfSeries = (myTask.AIChannels.Count)

            For i = 0 To numOfSeries - 1

                For j = 0 To nSamples - 1

                    meanData += dblRawData(i, j)

                Next

                ' Block mean, e.g. 1000 samples summing to 2500 give 2.5.
                meanData /= nSamples

                currentData = meanData

            Next

            'Scale data if necessary

            If cboInputSource.SelectedIndex = 0 Then

                ' Index 0 is the optical power source (ScaleZedGraphAxes labels it in mW), so only
                ' that source is multiplied by powerScalingFactor.
                currentData *= powerScalingFactor

            End If

            'Do processing

            Select Case acquisitionMode

                ' One callback adds one sweep point; the guard ignores readings once all
                ' nSweepAmplitudes points are in.
                Case "AMPLITUDE"

                    If sweepAmplitudeIndex < nSweepAmplitudes Then

                        UpdateRawDataListBox(0, sweepAmplitudeIndex & ", " & sweepAmplitudes(sweepAmplitudeIndex) & ", " & Format(currentData, "0.000000"))
                        ' X is the axis minimum plus index times step, e.g. minimum 0, step 0.5
                        ' and index 4 put the point at 2.0.
                        zg2RollingPointPairList.Add(zg2Pane.XAxis.Scale.Min + sweepAmplitudeIndex * numAmplitudeDelta.Value, currentData)
                        zg2.Refresh()

                        sweepAmplitudeIndex += 1

                    End If

                ' Only channel 0 is transformed in the FFT modes, whatever the channel count.
                Case "CONT_FFT"

                    'Load Data and Do Calculations
                    For i = 0 To nSamples - 1
                        spec(0).x(i) = dblRawData(0, i)
                    Next

                    CalculateFFT(spec(0))

                    ' Bin index of the plotted upper frequency: 1000 samples give 500, and 1001
                    ' give Ceiling(500.5) = 501.
                    spec(0).cutf = Ceiling(nSamples / 2)

                    'Plot Fourier Transform Data
                    zg4.GraphPane.CurveList.Clear()

                    ppl_magn = New PointPairList(spec(0).freq, spec(0).magn)
                    zg4Pane.AddCurve("", ppl_magn, Color.Blue, SymbolType.None)

                    If fftMode = 1 Then

                        zpp_thresh = New PointPairList(spec(0).freq, spec(0).thresh)
                        zg4Pane.AddCurve("", zpp_thresh, Color.Red, SymbolType.None)

                    End If

                    ' The X axis ends at the cutoff bin's frequency, and Y is fixed to a -200 to 0
                    ' dB window.
                    zg4Pane.XAxis.Scale.Max = spec(0).freq(spec(0).cutf)
                    zg4Pane.YAxis.Scale.Max = 0
                    zg4Pane.YAxis.Scale.Min = -200
                    zg4.AxisChange()

                    zg4.Invalidate()
                    zg4.Refresh()

                    ' Sorting works on copies, so spec(0).freq and spec(0).magn keep their bin
                    ' order.
                    ReDim xd(nSamples - 1)
                    ReDim yd_magn(nSamples - 1)

                    Array.Copy(spec(0).freq, 0, xd, 0, nSamples)
                    Array.Copy(spec(0).magn, 0, yd_magn, 0, nSamples)

                    ' Keeps indices 0 to cutf, i.e. cutf + 1 bins; with 1000 samples that is bins
                    ' 0 to 500.
                    ReDim Preserve xd(spec(0).cutf)
                    ReDim Preserve yd_magn(spec(0).cutf)

                    'Preserve magnitudes and frequencies in descending order of peak intensity
                    Array.Sort(yd_magn, xd, 0, yd_magn.Length)
                    ' Array.Sort orders by magnitude ascending and carries the frequencies along,
                    ' so reversing both arrays leaves them paired in descending order.
                    Array.Reverse(xd)
                    Array.Reverse(yd_magn)

                    'List top 23 peaks in descending order of intensity in form: frequency (intensity)
                    lstFFTPeaks.Items.Clear()

                    ' Reads indices 0 to 22, so at least 23 kept bins (cutf of 22 or more) are
                    ' needed.
                    For i = 0 To 22
                        lstFFTPeaks.Items.Add(Format(xd(i), "0.00") & " (" & Format(yd_magn(i), "0.00") & ")")
                    Next

                    ' Starts the next block, which makes this mode loop until stopped elsewhere.
                    AcquireFFT()

                ' Each callback logs one reading for the line at activeLineIndex and then decides
                ' whether that line's dwell time is over.
                Case "DATA_LOGGER"

                    UpdateRawDataListBox(0, dataLoggerCycleIndex & ", " & wavelengths(activeLineIndex) & ", " & Format(currentData, "0.000000"))
                    ' activeLineIndices maps the rotation position to a plot series; X is the axis
                    ' minimum plus the logger's elapsed time divided by 60.
                    zg3RollingPointPairList(activeLineIndices(activeLineIndex)).Add(zg3Pane.XAxis.Scale.Min + (clsDataLoggerDuration.ElapsedTime / 60), currentData)
                    zg3.Refresh()

                    If StreamWriterOpenCheck(sWriter(activeLineIndex)) = True Then sWriter(activeLineIndex).Write(Format(currentData, "0.000000") & vbCrLf)

                    ' After the dwell time the rotation moves on and wraps, e.g. three lines run
                    ' 0, 1, 2, 0; restarting the timer makes the next dwell count from the switch.
                    If clsDataLoggerLineTime.ElapsedTime >= numTimePerLine.Value Then

                        activeLineIndex += 1

                        If activeLineIndex > activeLineIndices.Length - 1 Then activeLineIndex = 0

                        clsDataLoggerLineTime.Done()
                        clsDataLoggerLineTime.Start("")

                    End If

                    ' This flush runs after the possible switch, so it targets the writer of the
                    ' line now active.
                    If StreamWriterOpenCheck(sWriter(activeLineIndex)) = True Then sWriter(activeLineIndex).Flush()

                    dataLoggerCycleIndex += 1

                ' Same flow as the amplitude sweep, but plotted on zg1 and labelled with the swept
                ' frequency.
                Case "FREQUENCY"

                    If sweepFrequencyIndex < nSweepFrequencies Then

                        UpdateRawDataListBox(0, sweepFrequencyIndex & ", " & Format(sweepFrequencies(sweepFrequencyIndex), "0.000") & ", " & Format(currentData, "0.000000"))
                        zg1RollingPointPairList.Add(zg1Pane.XAxis.Scale.Min + sweepFrequencyIndex * numFrequencyDelta.Value, currentData)
                        zg1.Refresh()

                        sweepFrequencyIndex += 1

                    End If

                ' Amplitude sweep plotted on zg5 instead of zg2.
                Case "FULL_AMPLITUDE"

                    If sweepAmplitudeIndex < nSweepAmplitudes Then

                        UpdateRawDataListBox(0, sweepAmplitudeIndex & ", " & sweepAmplitudes(sweepAmplitudeIndex) & ", " & Format(currentData, "0.000000"))
                        zg5RollingPointPairList.Add(zg5Pane.XAxis.Scale.Min + sweepAmplitudeIndex * numAmplitudeDelta.Value, currentData)
                        zg5.Refresh()

                        sweepAmplitudeIndex += 1

                    End If

                ' Frequency sweep plotted on zg0 instead of zg1.
                Case "FULL_FREQUENCY"

                    If sweepFrequencyIndex < nSweepFrequencies Then

                        UpdateRawDataListBox(0, sweepFrequencyIndex & ", " & Format(sweepFrequencies(sweepFrequencyIndex), "0.000") & ", " & Format(currentData, "0.000000"))
                        zg0RollingPointPairList.Add(zg0Pane.XAxis.Scale.Min + sweepFrequencyIndex * numFrequencyDelta.Value, currentData)
                        zg0.Refresh()

                        sweepFrequencyIndex += 1

                    End If

                ' The status line shows rinCount + 1 of rinCountMax, so rinCount counts raw sets
                ' from zero and each set goes into its own spec slot.
                Case "RIN"

                    rinCount += 1

                    'Load data and do FFT
                    For i = 0 To nSamples - 1
                        spec(rinCount).x(i) = dblRawData(0, i)
                    Next

                    UpdateStatusListBox(0, "    acquired raw data set (" & rinCount + 1 & " of " & rinCountMax & ")")

                    ' More sets are acquired until rinCount reaches rinCountMax - 1; then slots 0
                    ' to rinCountMax - 1 are averaged into slot rinCountMax, so spec needs
                    ' rinCountMax + 1 entries (e.g. 4 sets use spec(0) to spec(4)).
                    If rinCount <> rinCountMax - 1 Then

                        AcquireFFT()

                    Else

                        'Averages Data
                        UpdateStatusListBox(0, "  calculating rin")

                        ' Averaging is done sample by sample in the time domain, so the final
                        ' spectrum comes from a single FFT of the mean signal.
                        For i = 0 To nSamples - 1
                            spec(rinCountMax).x(i) = 0

                            For j = 0 To rinCountMax - 1
                                spec(rinCountMax).x(i) += spec(j).x(i)
                            Next

                            spec(rinCountMax).x(i) /= rinCountMax
                        Next

                        CalculateFFT(spec(rinCountMax))

                        spec(rinCountMax).cutf = Ceiling(nSamples / 2)

                        zg4.GraphPane.CurveList.Clear()

                        ppl_magn = New PointPairList(spec(rinCountMax).freq, spec(rinCountMax).magn)
                        zg4Pane.AddCurve("", ppl_magn, Color.Blue, SymbolType.None)

                        If fftMode = 1 Then

                            zpp_thresh = New PointPairList(spec(rinCountMax).freq, spec(rinCountMax).thresh)
                            zg4Pane.AddCurve("", zpp_thresh, Color.Red, SymbolType.None)

                        End If

                        zg4Pane.XAxis.Scale.Max = spec(rinCountMax).freq(spec(rinCountMax).cutf)
                        zg4Pane.YAxis.Scale.Max = 0
                        zg4Pane.YAxis.Scale.Min = -200
                        zg4.AxisChange()

                        zg4.Invalidate()
                        zg4.Refresh()

                        ReDim xd(nSamples - 1)
                        ReDim yd_magn(nSamples - 1)

                        Array.Copy(spec(rinCountMax).freq, 0, xd, 0, nSamples)
                        Array.Copy(spec(rinCountMax).magn, 0, yd_magn, 0, nSamples)

                        ReDim Preserve xd(spec(rinCountMax).cutf)
                        ReDim Preserve yd_magn(spec(rinCountMax).cutf)

                        'Preserve magnitudes and frequencies in descending order of peak intensity
                        Array.Sort(yd_magn, xd, 0, yd_magn.Length)
                        Array.Reverse(xd)
                        Array.Reverse(yd_magn)

                        'List top 23 peaks in descending order of intensity in form: frequency (intensity)
                        lstFFTPeaks.Items.Clear()

                        For i = 0 To 22
                            lstFFTPeaks.Items.Add(Format(xd(i), "0.00") & " (" & Format(yd_magn(i), "0.00") & ")")
                        Next

                        ' Ends the run once the averaged spectrum and its peak list are shown.
                        Abort("RIN")

                    End If

                ' One block, one spectrum, the same plot and peak steps as the continuous mode,
                ' then the run is stopped.
                Case "SING_FFT"

                    'Load Data and Do Calculations
                    For i = 0 To nSamples - 1
                        spec(0).x(i) = dblRawData(0, i)
                    Next

                    CalculateFFT(spec(0))

                    spec(0).cutf = Ceiling(nSamples / 2)

                    'Plot Fourier Transform Data
                    zg4.GraphPane.CurveList.Clear()

                    ppl_magn = New PointPairList(spec(0).freq, spec(0).magn)
                    zg4Pane.AddCurve("", ppl_magn, Color.Blue, SymbolType.None)

                    If fftMode = 1 Then

                        zpp_thresh = New PointPairList(spec(0).freq, spec(0).thresh)
                        zg4Pane.AddCurve("", zpp_thresh, Color.Red, SymbolType.None)

                    End If

                    zg4Pane.XAxis.Scale.Max = spec(0).freq(spec(0).cutf)
                    zg4Pane.YAxis.Scale.Max = 0
                    zg4Pane.YAxis.Scale.Min = -200
                    zg4.AxisChange()

                    zg4.Invalidate()
                    zg4.Refresh()

                    ReDim xd(nSamples - 1)
                    ReDim yd_magn(nSamples - 1)

                    Array.Copy(spec(0).freq, 0, xd, 0, nSamples)
                    Array.Copy(spec(0).magn, 0, yd_magn, 0, nSamples)

                    ReDim Preserve xd(spec(0).cutf)
                    ReDim Preserve yd_magn(spec(0).cutf)

                    'Preserve magnitudes and frequencies in descending order of peak intensity
                    Array.Sort(yd_magn, xd, 0, yd_magn.Length)
                    Array.Reverse(xd)
                    Array.Reverse(yd_magn)

                    'List top 23 peaks in descending order of intensity in form: frequency (intensity)
                    lstFFTPeaks.Items.Clear()

                    For i = 0 To 22
                        lstFFTPeaks.Items.Add(Format(xd(i), "0.00") & " (" & Format(yd_magn(i), "0.00") & ")")
                    Next

                    Abort("SING_FFT")

            End Select

        Catch ex As Exception
            ' Nothing is rethrown; if the failure happens before AcquireFFT, no further read is
            ' started.
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Sub

#End Region

#Region "General Application - frmMain"

    ''' <summary>
    ''' Gamma-corrects a 0 to 1 channel value times an intensity into 0 to 255: 1 with factor 1
    ''' gives 255, and 0.5 with factor 1 gives Round(255 * 0.5^0.8) = 146. A zero channel returns 0
    ''' without calling Pow.
    ''' </summary>
    Private Function AdjustColor(ByVal dblColor As Double, ByVal dblFactor As Double) As Double

        Dim dblGamma As Double
        Dim dblMax As Double

        Try

            dblGamma = 0.8
            dblMax = 255

            If dblColor = 0.0 Then

                Return 0.0

            Else

                Return Round(dblMax * Math.Pow(dblColor * dblFactor, dblGamma))

            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Function

    ''' <summary>
    ''' Moves focus to the status label so no input control keeps the keyboard focus.
    ''' </summary>
    Private Sub AvertControlFocus()

        Try

            lblStatus.Select()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Real FFT of data.x into pt, then fills data.freq, data.magn and data.thresh for the first
    ''' nSamples bins. Mode 0 gives plain power in dB; mode 1 gives power relative to the total and
    ''' also sets rmsNoise and the zg4 title.
    ''' </summary>
    Private Sub CalculateFFT(ByRef data As Spectral)

        Try

            Dim pt() As alglib.complex

            ReDim pt(-1)

            XAlglib.fftr1d(data.x, pt)

            Select Case fftMode

                Case 0

                    For i As Integer = 0 To nSamples - 1

                        ' Dividing by nSamples normalizes the amplitudes before the power is
                        ' taken.
                        pt(i).x /= nSamples
                        pt(i).y /= nSamples

                        ' Bin spacing is samplingRate / nSamples, e.g. 1000 samples at 10000 Hz
                        ' give 10 Hz steps, so bin 5 is 50 Hz.
                        data.freq(i) = i / (nSamples / samplingRate)
                        ' A bin with zero power gives Log10(0), which is negative infinity for a
                        ' Double rather than an error.
                        data.magn(i) = 10 * Math.Log10(pt(i).x * pt(i).x + pt(i).y * pt(i).y)
                        data.thresh(i) = thresh

                    Next

                Case 1

                    Dim pt_norm() As Double
                    Dim pt_norm_sum As Double

                    ReDim pt_norm(nSamples - 1)
                    pt_norm_sum = 0

                    For i As Integer = 0 To nSamples - 1

                        ' Per-bin power normalized by nSamples squared; the sum is the total power
                        ' including DC.
                        pt_norm(i) = (pt(i).x * pt(i).x + pt(i).y * pt(i).y) / (nSamples * nSamples)
                        pt_norm_sum += pt_norm(i)

                    Next

                    ' Non-DC power relative to DC power as a percentage, e.g. DC 1.0 and other
                    ' bins summing to 0.0001 give Sqrt(0.0001) * 100 = 1 %.
                    rmsNoise = Sqrt((pt_norm_sum - pt_norm(0)) / pt_norm(0)) * 100

                    zg4Pane.Title.Text = "RIN (RMS Noise = " & Format(rmsNoise, "0.000") & " %)"
                    zg4.Invalidate()
                    zg4.Refresh()

                    'Count DC terms once and AC terms twice
                    For i As Integer = 0 To nSamples - 1

                        If i = 0 Then

                            ' Each bin becomes its share of the total power in dB, e.g. a DC share
                            ' of 0.5 gives about -3.01 dB.
                            pt_norm(i) = 10 * Math.Log10(pt_norm(i) / (pt_norm_sum))

                        Else

                            pt_norm(i) = 10 * Math.Log10(pt_norm(i) * 2 / (pt_norm_sum))

                        End If

                        data.freq(i) = i / (nSamples / samplingRate)
                        data.magn(i) = pt_norm(i)
                        data.thresh(i) = thresh

                    Next

            End Select

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Piecewise-linear spectrum colour for 380 to 780 nm, dimmed near both ends and
    ''' gamma-corrected by AdjustColor; any wavelength outside that range gives black.
    ''' </summary>
    Private Function ConvertLambda2RGB(ByVal intLambda As Integer) As Color

        Dim dblBlue As Double
        Dim dblGreen As Double
        Dim dblRed As Double
        Dim dblIntensity As Double

        Try

            'Convert wavelengths in color of spectrum

            dblBlue = 0
            dblGreen = 0
            dblRed = 0
            dblIntensity = 0

            If intLambda >= 380 And intLambda <= 439 Then

                dblBlue = 1
                dblGreen = 0
                dblRed = (-(intLambda - 440)) / (440 - 380)

            ElseIf intLambda >= 440 And intLambda <= 489 Then

                dblBlue = 1
                dblGreen = (intLambda - 440) / (490 - 440)
                dblRed = 0

            ElseIf intLambda >= 490 And intLambda <= 509 Then

                dblBlue = (-(intLambda - 510)) / (510 - 490)
                dblGreen = 1
                dblRed = 0

            ElseIf intLambda >= 510 And intLambda <= 579 Then

                dblBlue = 0
                dblGreen = 1
                dblRed = (intLambda - 510) / (580 - 510)

            ElseIf intLambda >= 580 And intLambda <= 644 Then

                dblBlue = 0
                dblGreen = (-(intLambda - 645)) / (645 - 580)
                dblRed = 1

            ElseIf intLambda >= 645 And intLambda <= 780 Then

                dblBlue = 0
                dblGreen = 0
                dblRed = 1

            Else

                dblBlue = 0
                dblGreen = 0
                dblRed = 0

            End If

            'Let the intensity fall off near the vision limits

            If intLambda >= 380 And intLambda <= 419 Then

                ' Rises from 0.3 at 380 nm to 0.9825 at 419 nm, reaching 1 from 420 nm.
                dblIntensity = 0.3 + 0.7 * (intLambda - 380) / (420 - 380)

            ElseIf intLambda >= 420 And intLambda <= 700 Then

                dblIntensity = 1

            ElseIf intLambda >= 701 And intLambda <= 780 Then ' 701 increment from 700

                ' Falls from about 0.99 at 701 nm to 0.3 at 780 nm.
                dblIntensity = 0.3 + 0.7 * (780 - intLambda) / (780 - 700)

            Else

                dblIntensity = 0

            End If

            ' Example: 750 nm gives red 1 and intensity 0.3 + 0.7 * 30 / 80 = 0.5625, so red
            ' becomes Round(255 * 0.5625^0.8) = 161 and the colour is (161, 0, 0).
            dblBlue = AdjustColor(dblBlue, dblIntensity)
            dblGreen = AdjustColor(dblGreen, dblIntensity)
            dblRed = AdjustColor(dblRed, dblIntensity)

            ' Set color

            Return Color.FromArgb(dblRed, dblGreen, dblBlue)

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Function

    ''' <summary>
    ''' Gives the four sweep plots (zg0, zg1, zg2, zg5) the same Y range, ticks and title from the
    ''' input source; the logger and FFT panes are left alone.
    ''' </summary>
    Private Sub ScaleZedGraphAxes()

        Try

            Dim maximum As Double = 0
            Dim label As String = String.Empty

            Select Case cboInputSource.SelectedIndex

                Case 0

                    ' Only the optical power source allows the scaling factor to be edited.
                    numPowerScalingFactor.Enabled = True
                    ' The top follows the scaling factor, e.g. a factor of 5 gives a maximum of
                    ' 5.1, minor steps of 0.255 and major steps of 1.02.
                    maximum = powerScalingFactor + 0.1
                    label = "Optical Power [mW]"

                Case 1

                    numPowerScalingFactor.Enabled = False
                    ' Voltage plots run to 10.1, giving minor steps of 0.505 and major steps of
                    ' 2.02.
                    maximum = 10.1
                    label = "Photodiode Voltage [V]"

            End Select

            ' With any other selection, maximum stays 0 and the label stays empty, so both step
            ' sizes become 0.
            zg0Pane.YAxis.Scale.Max = maximum
            zg0Pane.YAxis.Scale.Min = -0.1
            zg0Pane.YAxis.Scale.MinorStep = zg0Pane.YAxis.Scale.Max / 20
            zg0Pane.YAxis.Scale.MajorStep = zg0Pane.YAxis.Scale.Max / 5
            zg0Pane.YAxis.Title.Text = label

            zg1Pane.YAxis.Scale.Max = maximum
            zg1Pane.YAxis.Scale.Min = -0.1
            zg1Pane.YAxis.Scale.MinorStep = zg1Pane.YAxis.Scale.Max / 20
            zg1Pane.YAxis.Scale.MajorStep = zg1Pane.YAxis.Scale.Max / 5
            zg1Pane.YAxis.Title.Text = label

            zg2Pane.YAxis.Scale.Max = maximum
            zg2Pane.YAxis.Scale.Min = -0.1
            zg2Pane.YAxis.Scale.MinorStep = zg2Pane.YAxis.Scale.Max / 20
            zg2Pane.YAxis.Scale.MajorStep = zg2Pane.YAxis.Scale.Max / 5
            zg2Pane.YAxis.Title.Text = label

            zg5Pane.YAxis.Scale.Max = maximum
            zg5Pane.YAxis.Scale.Min = -0.1
            zg5Pane.YAxis.Scale.MinorStep = zg5Pane.YAxis.Scale.Max / 20
            zg5Pane.YAxis.Scale.MajorStep = zg5Pane.YAxis.Scale.Max / 5
            zg5Pane.YAxis.Title.Text = label

            zg0.Refresh()
            zg1.Refresh()
            zg2.Refresh()
            zg5.Refresh()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Sub

#End Region

#Region "Serial Port - frmMain"

    ''' <summary>
    ''' Reads the reply to a command sent elsewhere; only "st" replies are parsed, and "ts" reads
    ''' nothing, so its bytes stay in the port buffer.
    ''' </summary>
    Private Sub SerialPortRead(ByVal command As String)

        Dim intBufferByte As Byte
        Dim strBuffer As String
        Dim intNumOfBytes As Integer

        Dim am_val As String
        Dim ch_num As String
        Dim ch_name As String
        Dim fr_val As String
        Dim ph_val As String

        Dim q As Integer

        Try

            ' Blocks the calling thread for 100 ms before the byte count is taken, so only a reply
            ' that arrives within that time is read.
            Thread.Sleep(100)

            strBuffer = String.Empty

            If serialPort.IsOpen = True Then

                ' The count is a snapshot, and any bytes that arrive later are left for a later
                ' read.
                intNumOfBytes = serialPort.BytesToRead

                If intNumOfBytes > 0 Then

                    Select Case command

                        Case "st"

                            am_val = String.Empty
                            ch_num = String.Empty
                            ch_name = String.Empty
                            fr_val = String.Empty
                            ph_val = String.Empty

                            For intCounter As Integer = 0 To intNumOfBytes - 1

                                intBufferByte = serialPort.ReadByte

                                Select Case Chr(intBufferByte)

                                    ' NUL and LF are dropped, and CR ends a line, so both CRLF and
                                    ' bare CR endings work.
                                    Case Chr(0), Chr(10)

                                    Case Chr(13)

                                        ' A line is matched by its first two characters; a line
                                        ' shorter than two characters throws here, and the handler
                                        ' then skips the rest of the reply and
                                        ' UpdateCurrentSettings.
                                        Select Case strBuffer.Substring(0, 2)

                                            Case "Am" : am_val = strBuffer.Substring(4, strBuffer.Length - 4)
                                            ' The channel number is the single character at index
                                            ' 3, and the name runs from index 7 up to the first
                                            ' ")".
                                            Case "Ch" : q = strBuffer.IndexOf(")") : ch_num = strBuffer.Substring(3, 1) : ch_name = strBuffer.Substring(7, q - 7)
                                            Case "Fr" : fr_val = strBuffer.Substring(5, strBuffer.Length - 5)
                                            Case "Ph" : ph_val = strBuffer.Substring(6, strBuffer.Length - 6)

                                        End Select

                                        strBuffer = String.Empty

                                    Case Else

                                        strBuffer += Chr(intBufferByte)

                                End Select

                            Next

                            ' Fields missing from the reply are passed as empty strings.
                            UpdateCurrentSettings(am_val, ch_num, ch_name, fr_val, ph_val, -1)

                        Case "ts"

                    End Select

                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try

    End Sub

#End Region

End Class
