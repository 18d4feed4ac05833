' Button handlers that copy channel settings into the driver over the serial port and that start
' or abort a RIN test and four kinds of sweep. The two import handlers open serialPort on the COM
' number from numUSBComPort, write command strings through SerialPortWrite for channels 1 to 8,
' close the port and set blnSettingsUpdated. Each acquisition handler toggles on its button
' caption. The first click builds a DAQmx Task on ai0 of the selected device with a finite sample
' clock and replaces the shared myTask and reader. It then fills the sweep or spectrum arrays,
' resets a graph, turns channels 1 to 7 off, drives channel 8, and starts a timer or calls
' AcquireFFT. The second click calls Abort with the same mode string that was stored in
' acquisitionMode.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports ZedGraph
Imports dragonGL
Imports NationalInstruments.DAQmx
Imports alglib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "importing settings using both existing code and legacy USB file format"

    ''' <summary>
    ''' Queries each of the eight channels in turn. Every "st" write follows the "chN" write that
    ''' selects that channel, so reordering the pairs would query the wrong channel. Only the st
    ''' writes pass True as the second argument to SerialPortWrite.
    ''' </summary>
    Private Sub btnImportSettingsFromDriver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportSettingsFromDriver.Click
        Try
            lstStatus.Items.Clear()
            UpdateStatusListBox(0, "  opening serial port")
            ' The port name is built from the numeric control, so a value of 3 gives "COM3". The
            ' port is opened only when it is not already open.
            serialPort.PortName = "COM" & numUSBComPort.Value
            If Not serialPort.IsOpen Then serialPort.Open()
            SerialPortWrite("ch1", False)
            SerialPortWrite("st", True)
            SerialPortWrite("ch2", False)
            SerialPortWrite("st", True)
            SerialPortWrite("ch3", False)
            SerialPortWrite("st", True)
            SerialPortWrite("ch4", False)
            SerialPortWrite("st", True)
            SerialPortWrite("ch5", False)
            SerialPortWrite("st", True)
            SerialPortWrite("ch6", False)
            SerialPortWrite("st", True)
            SerialPortWrite("ch7", False)
            SerialPortWrite("st", True)
            SerialPortWrite("ch8", False)
            SerialPortWrite("st", True)
            UpdateStatusListBox(0, "  closing serial port")
            serialPort.Close()
            ' Reached only when every write succeeded. An exception jumps to the message box and
            ' leaves blnSettingsUpdated unchanged.
            blnSettingsUpdated = True
        Catch ex As Exception
            MsgBox(ex.Message & Chr(13) & Chr(10) & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Reads an INI-style text file with sections channel1 to channel8 and a config section. For
    ''' each channel it shows the values in the GUI, then sends them to the driver. Cancelling the
    ''' dialog does nothing, and the port is not opened.
    ''' </summary>
    Private Sub btnImportSettingsFromFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportSettingsFromFile.Click
        Try
            'allow user to select a settings file from the hard drive
            Dim fileDialog As New OpenFileDialog
            fileDialog.Filter = "Settings File|*.txt"
            fileDialog.Title = "Select an Aurora settings file"
            If fileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                lstStatus.Items.Clear()
                UpdateStatusListBox(0, "  opening serial port")
                serialPort.PortName = "COM" & numUSBComPort.Value
                If Not serialPort.IsOpen Then serialPort.Open()

                ' strPhase is never assigned from the file, so it stays empty for every channel
                ' passed to UpdateCurrentSettings.
                Dim strFile As String = fileDialog.FileName
                Dim strAmplitude As String = String.Empty
                Dim strStatus As String = String.Empty
                Dim strFrequency As String = String.Empty
                Dim strWavelength As String = String.Empty
                Dim strSerialNumber As String = String.Empty
                Dim strPhase As String = String.Empty

                'OK, first cycle through each channel and read out the settings.
                For ch As Integer = 1 To 8
                    'Now we can read each parameter from the INI file
                    strAmplitude = INIAccess.INIRead(strFile, "channel" & ch, "ampl", "0")
                    ' A missing key falls back to its default, so a channel section with no stat
                    ' entry sends "off" to the driver, and missing ampl or freq entries send "am
                    ' 0" and "fr 0".
                    strStatus = INIAccess.INIRead(strFile, "channel" & ch, "stat", "off")
                    strFrequency = INIAccess.INIRead(strFile, "channel" & ch, "freq", "0")
                    ' A non-numeric wave value makes CInt below throw. The import then stops in
                    ' the catch, which closes the port, and channels already written keep their
                    ' new settings.
                    strWavelength = INIAccess.INIRead(strFile, "channel" & ch, "wave", "0")

                    'Then we bring each parameter up in the GUI
                    UpdateCurrentSettings(strAmplitude, CStr(ch), strStatus, strFrequency, strPhase, CInt(strWavelength))
                    ' The channel must be selected before the am, status and fr writes, because
                    ' those three commands carry no channel number of their own.
                    SerialPortWrite("ch" & ch, False)
                    'n03x comm protocol
                    SerialPortWrite("am " & strAmplitude, False)
                    ' The stat value is written verbatim as a command, so the file must hold a
                    ' word the driver accepts, such as the "on" and "off" used by the sweeps.
                    SerialPortWrite(strStatus, False)
                    SerialPortWrite("fr " & strFrequency, False)
                Next ch

                ' Read after the channel loop, so an error in any channel leaves the serial number
                ' box unchanged.
                strSerialNumber = INIAccess.INIRead(strFile, "config", "serial number", "0")
                txtSerialNumber.Text = strSerialNumber

                UpdateStatusListBox(0, "  closing serial port")
                serialPort.Close()
                blnSettingsUpdated = True
            End If
        Catch ex As Exception
            ' Closes the port on any failure, including one raised before the port was opened or
            ' while a channel was half written.
            serialPort.Close()
            MsgBox(ex.Message & Chr(13) & Chr(10) & ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "rin experiment control"

    ''' <summary>
    ''' The caption doubles as the run state: "RIN Test" means idle and "Abort" means running. The
    ''' caption change comes first, so a later exception is the only path here that restores it.
    ''' </summary>
    Private Sub btnRINTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRINTest.Click
        Try
            If btnRINTest.ButtonText = "RIN Test" Then
                btnRINTest.ButtonText = "Abort"
                ' Date.Now is converted to text with the current culture's default format.
                txtDate.Text = Date.Now
                lstStatus.Items.Clear()
                UpdateStatusListBox(0, "rin test")
                acquisitionMode = "RIN"
                ' Selecting these radio buttons switches the display to the logarithmic x axis and
                ' the RIN view before any data arrives.
                rboXAxisTypeLog.Checked = True
                rboRIN.Checked = True
                UpdateStatusListBox(0, "  configuring ascquisition card")
                myTask = New Task
                myTask.AIChannels.CreateVoltageChannel(cboDevice.SelectedItem & "/ai0", "", _
                                                        CType(-1, AITerminalConfiguration), rangeMin, rangeMax, _
                                                        AIVoltageUnits.Volts)

                ' Writing the controls and then reading them back keeps the GUI and the task
                ' settings identical. 1,000,000 samples at 100,000 Hz is a 10 second record. A
                ' control whose Minimum or Maximum excludes these values throws here, and the
                ' catch restores the caption.
                numSamplingRateFFT.Value = 100000
                numNumSamplesFFT.Value = 1000000
                samplingRate = Decimal.ToDouble(numSamplingRateFFT.Value)
                nSamples = CLng(numNumSamplesFFT.Value)
                myTask.Timing.ConfigureSampleClock("", samplingRate, _
                                                        SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, _
                                                        nSamples)
                ' Verify checks the channel and timing together, so a bad device name or an
                ' unsupported rate fails here, before any buffers are allocated.
                myTask.Control(TaskAction.Verify)
                reader = New AnalogMultiChannelReader(myTask.Stream)
                ' With SynchronizeCallbacks set, the reader's asynchronous callbacks are raised on
                ' the thread that created it, here the UI thread, so they can touch controls
                ' directly.
                reader.SynchronizeCallbacks = True
                'lets redim a few arrays
                ReDim spec(rinCountMax)
                'each spectrogram is 1000000 pt array of 100000 summed absFFT arrays
                'lets feed those arrays into the spec array
                Dim i As Integer
                ' Builds rinCountMax + 1 entries, each holding four arrays of nSamples elements.
                ' At 1,000,000 samples that is four million-element arrays per entry, so memory
                ' grows linearly with rinCountMax.
                For i = 0 To rinCountMax
                    ReDim spec(i).freq(nSamples - 1)
                    ReDim spec(i).magn(nSamples - 1)
                    ReDim spec(i).thresh(nSamples - 1)
                    ReDim spec(i).x(nSamples - 1)
                Next i
                ' Starts one below index 0 of spec.
                rinCount = -1
                UpdateStatusListBox(0, "  acquiring")
                ' The flag is raised before AcquireFFT is called and is cleared before Abort on
                ' the abort path.
                blnTaskIsActive = True
                AcquireFFT()
            Else
                UpdateStatusListBox(0, "  rin test aborted")
                blnTaskIsActive = False
                ' The mode string passed here matches the value stored in acquisitionMode when the
                ' test started.
                Abort("RIN")
            End If
        Catch ex As Exception
            btnRINTest.ButtonText = "RIN Test"
            MsgBox(ex.Message & Chr(13) & Chr(10) & ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "amplitude sweep control"

    ''' <summary>
    ''' Same caption toggle as the RIN test. The sweep runs on channel 8 between the start and stop
    ''' controls, in steps of numAmplitudeDelta.
    ''' </summary>
    Private Sub btnStartAmplitudeSweep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartAmplitudeSweep.Click
        Try
            Dim j As Integer
            If btnStartAmplitudeSweep.ButtonText = "Start Amplitude Sweep" Then

                btnStartAmplitudeSweep.ButtonText = "Abort"
                lstStatus.Items.Clear()
                lstTimerEvents.Items.Clear()
                UpdateStatusListBox(0, "amplitude sweep")
                acquisitionMode = "AMPLITUDE"

                'set up the acquisition and get a data array of length nSamples
                UpdateStatusListBox(0, "  configuring ascquisition card")
                myTask = New Task
                myTask.AIChannels.CreateVoltageChannel(cboDevice.SelectedItem & "/ai0", _
                                                       "", CType(-1, AITerminalConfiguration), rangeMin, rangeMax, _
                                                       AIVoltageUnits.Volts)
                ' The sweeps use the default sample count and rate, not the FFT controls that the
                ' RIN test overwrites.
                nSamples = nSamplesDefault
                samplingRate = samplingRateDefault
                myTask.Timing.ConfigureSampleClock("", samplingRate, _
                                                        SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, _
                                                        nSamples)
                myTask.Control(TaskAction.Verify)
                reader = New AnalogMultiChannelReader(myTask.Stream)
                reader.SynchronizeCallbacks = True

                'compute the sweep amplitudes
                UpdateStatusListBox(0, "  calculating amplitudes")
                amplitudeSpan = (numAmplitudeSweepStop.Value - numAmplitudeSweepStart.Value)
                ' The count includes both end points. For start 0, stop 1000 and delta 100, the
                ' span is 1000, 1000/100 = 10, and the count is 11 points: 0, 100, ..., 1000.
                ' Math.Round uses banker's rounding, so a ratio of 2.5 gives 2, making 3 points.
                nSweepAmplitudes = Math.Round((amplitudeSpan / numAmplitudeDelta.Value)) + 1
                ' The array is sized with nSweepAmplitudes as its upper bound, so it has one more
                ' slot than the loop fills.
                ReDim sweepAmplitudes(nSweepAmplitudes)
                For j = 0 To nSweepAmplitudes - 1
                    ' CInt also rounds half to even. With start 0 and delta 0.5, j = 1 gives
                    ' CInt(0.5) = 0 and j = 3 gives CInt(1.5) = 2.
                    sweepAmplitudes(j) = CInt((numAmplitudeSweepStart.Value + (j * numAmplitudeDelta.Value)))
                Next j
                ' Reset so that the command below sends the first amplitude of the list.
                sweepAmplitudeIndex = 0
                'reset zedgraph
                zg2RollingPointPairList.Clear()
                zg2.ZoomOutAll(zg2Pane)

                'show gridlines on the xaxis and set the gridsteps to optimal frequencies
                zg2Pane.XAxis.Scale.MinorStep = (amplitudeSpan / 32)
                zg2Pane.XAxis.Scale.MajorStep = (amplitudeSpan / 8)
                zg2Pane.XAxis.Scale.Max = numAmplitudeSweepStop.Value
                zg2Pane.XAxis.Scale.Min = numAmplitudeSweepStart.Value
                zg2.Refresh()

                'set up the amplitude driver
                UpdateStatusListBox(0, "  opening serial port")
                serialPort.PortName = "COM" & numUSBComPort.Value
                If Not serialPort.IsOpen Then serialPort.Open()
                'switch all channels off
                UpdateStatusListBox(0, "  initializing driver")
                ' Each "off" follows its own channel selection, leaving channel 8 as the only
                ' channel switched on.
                For j = 1 To 7
                    SerialPortWrite("ch" & CStr(j), False)
                    SerialPortWrite("off", False)
                Next j
                'set the sweep channel and amplitudes
                SerialPortWrite("ch8", False)
                SerialPortWrite("on", False)
                ' The integer amplitude is appended as text, so an amplitude of 100 sends "am
                ' 100".
                SerialPortWrite("am " & sweepAmplitudes(sweepAmplitudeIndex), False)
                ' Blocks the UI thread for one second, so the first timer tick comes at least a
                ' second after the first amplitude is set.
                Thread.Sleep(1000)

                'start the timer, which starts the acquisition
                UpdateStatusListBox(0, "  acquiring")
                tmrAmplitudeSweep.Enabled = True

            Else
                UpdateStatusListBox(0, "  amplitude sweep aborted")
                Abort("AMPLITUDE")
            End If
        Catch ex As Exception
            btnStartAmplitudeSweep.ButtonText = "Start Amplitude Sweep"
            MsgBox(ex.Message & Chr(13) & Chr(10) & ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "frequency sweep control"

    ''' <summary>
    ''' Mirrors the amplitude sweep but steps the frequency of channel 8. The frequency values are
    ''' kept as decimals rather than rounded to integers.
    ''' </summary>
    Private Sub btnStartFrequencySweep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartFrequencySweep.Click
        Try
            Dim j As Integer
            If btnStartFrequencySweep.ButtonText = "Start Frequency Sweep" Then

                btnStartFrequencySweep.ButtonText = "Abort"
                lstStatus.Items.Clear()
                lstTimerEvents.Items.Clear()
                UpdateStatusListBox(0, "frequency sweep")
                acquisitionMode = "FREQUENCY"


                'set up the acquisition
                UpdateStatusListBox(0, "  configuring ascquisition card")
                myTask = New Task
                myTask.AIChannels.CreateVoltageChannel(cboDevice.SelectedItem & "/ai0", _
                                                       "", CType(-1, AITerminalConfiguration), rangeMin, rangeMax, _
                                                       AIVoltageUnits.Volts)
                nSamples = nSamplesDefault
                samplingRate = samplingRateDefault
                myTask.Timing.ConfigureSampleClock("", samplingRate, _
                                                        SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, _
                                                        nSamples)
                myTask.Control(TaskAction.Verify)
                reader = New AnalogMultiChannelReader(myTask.Stream)
                reader.SynchronizeCallbacks = True

                'compute the sweep frequencies
                UpdateStatusListBox(0, "  calculating frequencies")
                frequencySpan = (numFrequencySweepStop.Value - numFrequencySweepStart.Value)
                ' Same end-inclusive count with banker's rounding. For start 1, stop 2 and delta
                ' 0.25, the count is 4 + 1 = 5 points: 1, 1.25, 1.5, 1.75 and 2.
                nSweepFrequencies = Math.Round((frequencySpan / numFrequencyDelta.Value)) + 1
                ReDim sweepFrequencies(nSweepFrequencies)
                For j = 0 To nSweepFrequencies - 1
                    ' Each value is computed from the start rather than accumulated, so rounding
                    ' does not build up across steps.
                    sweepFrequencies(j) = (numFrequencySweepStart.Value + (j * numFrequencyDelta.Value))
                Next j
                sweepFrequencyIndex = 0
                'reset zedgraphs
                zg1RollingPointPairList.Clear()
                zg1.ZoomOutAll(zg1Pane)

                'show gridlines on the xaxis and set the gridsteps to optimal frequencies
                zg1Pane.XAxis.Scale.MinorStep = (frequencySpan / 32)
                zg1Pane.XAxis.Scale.MajorStep = (frequencySpan / 8)
                zg1Pane.XAxis.Scale.Max = numFrequencySweepStop.Value
                zg1Pane.XAxis.Scale.Min = numFrequencySweepStart.Value
                zg1.Refresh()

                'set up the amplitude driver
                UpdateStatusListBox(0, "  opening serial port")
                serialPort.PortName = "COM" & numUSBComPort.Value
                If Not serialPort.IsOpen Then serialPort.Open()
                'switch all channels off
                UpdateStatusListBox(0, "  initializing driver")
                For j = 1 To 7
                    SerialPortWrite("ch" & CStr(j), False)
                    SerialPortWrite("off", False)
                Next j
                'set the sweep channel
                SerialPortWrite("ch8", False)
                SerialPortWrite("on", False)
                ' The "0.000" format fixes three decimals, so 1.5 is sent as "fr 1.500".
                SerialPortWrite("fr " & Format(sweepFrequencies(sweepFrequencyIndex), "0.000"), False)
                ' When checked, the amplitude is set to 512 after the frequency. Otherwise channel
                ' 8 keeps whatever amplitude it already had.
                If chkUseMidscaleAmplitude.Checked Then
                    SerialPortWrite("am 512", False)
                End If

                'start the timer, which starts the acquisition
                Thread.Sleep(1000)
                UpdateStatusListBox(0, "  acquiring")
                tmrFrequencySweep.Enabled = True

            Else
                UpdateStatusListBox(0, "  frequency sweep aborted")
                Abort("FREQUENCY")
            End If
        Catch ex As Exception
            btnStartFrequencySweep.ButtonText = "Start Frequency Sweep"
            MsgBox(ex.Message & Chr(13) & Chr(10) & ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "amplitude full sweep control"

    ''' <summary>
    ''' Like the amplitude sweep, but the range comes from the amplitudeMin and amplitudeMax fields,
    ''' and the results go to zg5 instead of zg2.
    ''' </summary>
    Private Sub btnStartFullAmplitudeSweep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartFullAmplitudeSweep.Click
        Try
            Dim j As Integer
            If btnStartFullAmplitudeSweep.ButtonText = "Start Full Amplitude Sweep" Then

                btnStartFullAmplitudeSweep.ButtonText = "Abort"
                lstStatus.Items.Clear()
                lstTimerEvents.Items.Clear()
                UpdateStatusListBox(0, "full amplitude sweep")
                acquisitionMode = "FULL_AMPLITUDE"

                'set up the acquisition and get a data array of length nSamples
                UpdateStatusListBox(0, "  configuring ascquisition card")
                myTask = New Task
                myTask.AIChannels.CreateVoltageChannel(cboDevice.SelectedItem & "/ai0", _
                                                       "", CType(-1, AITerminalConfiguration), rangeMin, rangeMax, _
                                                       AIVoltageUnits.Volts)
                nSamples = nSamplesDefault
                samplingRate = samplingRateDefault
                myTask.Timing.ConfigureSampleClock("", samplingRate, _
                                                        SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, _
                                                        nSamples)
                myTask.Control(TaskAction.Verify)
                reader = New AnalogMultiChannelReader(myTask.Stream)
                reader.SynchronizeCallbacks = True

                'compute the sweep amplitudes
                UpdateStatusListBox(0, "  calculating amplitudes")
                amplitudeSpan = (amplitudeMax - amplitudeMin)
                ' The count and the first value both come from amplitudeMin and amplitudeMax, not
                ' from the start and stop controls.
                nSweepAmplitudes = Math.Round((amplitudeSpan / numAmplitudeDelta.Value)) + 1
                ReDim sweepAmplitudes(nSweepAmplitudes)
                For j = 0 To nSweepAmplitudes - 1
                    ' Uses the same CInt rounding as the plain sweep. With amplitudeMin 0 and
                    ' delta 2.5, j = 1 gives CInt(2.5) = 2.
                    sweepAmplitudes(j) = CInt((amplitudeMin + (j * numAmplitudeDelta.Value)))
                Next j
                sweepAmplitudeIndex = 0
                'reset zedgraph
                zg5RollingPointPairList.Clear()
                zg5.ZoomOutAll(zg5Pane)

                'show gridlines on the xaxis and set the gridsteps to optimal frequencies
                zg5Pane.XAxis.Scale.MinorStep = (amplitudeSpan / 32)
                zg5Pane.XAxis.Scale.MajorStep = (amplitudeSpan / 8)
                ' The axis bounds follow the same fields as the sweep values, so the plot and the
                ' data range stay aligned.
                zg5Pane.XAxis.Scale.Max = amplitudeMax
                zg5Pane.XAxis.Scale.Min = amplitudeMin
                zg5.Refresh()

                'set up the amplitude driver
                UpdateStatusListBox(0, "  opening serial port")
                serialPort.PortName = "COM" & numUSBComPort.Value
                If Not serialPort.IsOpen Then serialPort.Open()
                'switch all channels off
                UpdateStatusListBox(0, "  initializing driver")
                For j = 1 To 7
                    SerialPortWrite("ch" & CStr(j), False)
                    SerialPortWrite("off", False)
                Next j
                'set the sweep channel and amplitudes
                SerialPortWrite("ch8", False)
                SerialPortWrite("on", False)
                SerialPortWrite("am " & sweepAmplitudes(sweepAmplitudeIndex), False)
                ' The same one-second blocking wait before the timer is enabled.
                Thread.Sleep(1000)

                'start the timer, which starts the acquisition
                UpdateStatusListBox(0, "  acquiring")
                tmrFullAmplitudeSweep.Enabled = True

            Else
                UpdateStatusListBox(0, "  full amplitude sweep aborted")
                Abort("FULL_AMPLITUDE")
            End If
        Catch ex As Exception
            btnStartFullAmplitudeSweep.ButtonText = "Start Full Amplitude Sweep"
            MsgBox(ex.Message & Chr(13) & Chr(10) & ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "frequency full sweep control"

    ''' <summary>
    ''' Like the frequency sweep, but the range comes from the frequencyMin and frequencyMax fields,
    ''' and the points are plotted on zg0.
    ''' </summary>
    Private Sub btnStartFullFrequencySweep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartFullFrequencySweep.Click
        Try
            Dim j As Integer
            If btnStartFullFrequencySweep.ButtonText = "Start Full Frequency Sweep" Then

                btnStartFullFrequencySweep.ButtonText = "Abort"
                lstStatus.Items.Clear()
                lstTimerEvents.Items.Clear()
                UpdateStatusListBox(0, "full frequency sweep")
                acquisitionMode = "FULL_FREQUENCY"


                'set up the acquisition
                UpdateStatusListBox(0, "  configuring ascquisition card")
                myTask = New Task
                myTask.AIChannels.CreateVoltageChannel(cboDevice.SelectedItem & "/ai0", _
                                                       "", CType(-1, AITerminalConfiguration), rangeMin, rangeMax, _
                                                       AIVoltageUnits.Volts)
                nSamples = nSamplesDefault
                samplingRate = samplingRateDefault
                myTask.Timing.ConfigureSampleClock("", samplingRate, _
                                                        SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, _
                                                        nSamples)
                myTask.Control(TaskAction.Verify)
                reader = New AnalogMultiChannelReader(myTask.Stream)
                reader.SynchronizeCallbacks = True

                UpdateStatusListBox(0, "  calculating frequencies")
                frequencySpan = (frequencyMax - frequencyMin)
                nSweepFrequencies = Math.Round((frequencySpan / numFrequencyDelta.Value)) + 1
                ReDim sweepFrequencies(nSweepFrequencies)
                For j = 0 To nSweepFrequencies - 1
                    ' CDbl converts the decimal step before it is added to frequencyMin.
                    sweepFrequencies(j) = (frequencyMin + CDbl(j * numFrequencyDelta.Value))
                Next j
                sweepFrequencyIndex = 0
                'reset zedgraphs
                zg0RollingPointPairList.Clear()
                zg0.ZoomOutAll(zg0Pane)
                ' Only a zoom reset and refresh are done here. The zg0 axis steps and limits are
                ' left as they were set elsewhere, not fitted to this sweep.
                zg0.Refresh()

                'set up the amplitude driver

                UpdateStatusListBox(0, "  opening serial port")
                serialPort.PortName = "COM" & numUSBComPort.Value
                If Not serialPort.IsOpen Then serialPort.Open()
                'switch all channels off
                UpdateStatusListBox(0, "  initializing driver")
                For j = 1 To 7
                    SerialPortWrite("ch" & CStr(j), False)
                    SerialPortWrite("off", False)
                Next j

                'set the sweep channel
                SerialPortWrite("ch8", False)
                SerialPortWrite("on", False)
                ' The first frequency is sent with three decimals before the timer starts, so the
                ' first tick measures frequencyMin.
                SerialPortWrite("fr " & Format(sweepFrequencies(sweepFrequencyIndex), "0.000"), False)
                If chkUseMidscaleAmplitude.Checked Then
                    SerialPortWrite("am 512", False)
                End If

                'start the timer, which starts the acquisition
                Thread.Sleep(1000)
                UpdateStatusListBox(0, "  acquiring")
                ' The timer is enabled only after the one-second wait, so every earlier failure is
                ' reported before any acquisition begins.
                tmrFullFrequencySweep.Enabled = True

            Else
                UpdateStatusListBox(0, "  full frequency sweep aborted")
                ' Passes the mode name stored in acquisitionMode for this sweep.
                Abort("FULL_FREQUENCY")
            End If
        Catch ex As Exception
            ' Only the caption is restored here. A task or serial port opened before the failure
            ' is left as it was.
            btnStartFullFrequencySweep.ButtonText = "Start Full Frequency Sweep"
            MsgBox(ex.Message & Chr(13) & Chr(10) & ex.StackTrace)
        End Try
    End Sub

#End Region

End Class
