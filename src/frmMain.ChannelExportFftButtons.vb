' Sends on, off and mod commands to eight channels over a serial port, saves the form's settings
' to an INI-style text file, and starts or aborts FFT acquisitions on a DAQmx device. Each channel
' handler names the port from numUSBComPort, opens it, writes a channel selector, a command word
' and "st" through SerialPortWrite, then closes it again within the same click. The export handler
' writes empty section headers, closes its writer, and then fills the keys through
' INIAccess.INIWrite. The FFT handlers set shared frmMain fields (myTask, reader, nSamples,
' samplingRate, spec, acquisitionMode, blnTaskIsActive) before calling AcquireFFT. The button
' caption decides whether a click starts an acquisition or aborts it.
Option Explicit On

Imports System.IO.Ports
Imports dragonGB
Imports ZedGraph
Imports ZedGraph.ZedGraphControl
Imports NationalInstruments.DAQmx
Imports Microsoft.Win32


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "channel-1"
    ''' <summary>
    ''' Sends the channel 1 "off" command. The port is opened and closed inside this one click, so
    ''' no connection is held between button presses.
    ''' </summary>
    Private Sub btnChannel1Off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel1Off.Click
        Try
            ' The port name is rebuilt from the numeric control on every click, e.g. a value of 4
            ' gives "COM4". A change to the control takes effect on the next press without any
            ' reconnect step.
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            ' The order is fixed: channel selector, then command word, then "st". The flag is True
            ' for the first and last writes and False for the middle one. Every channel handler in
            ' this file keeps that same three-write sequence.
            SerialPortWrite("ch1", True)
            SerialPortWrite("off", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            ' A failure to open or write, such as a port number with no device behind it, shows
            ' the message and stack trace in a box instead of leaving the event handler.
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as the channel 1 off handler, with "mod" as the middle word.
    ''' </summary>
    Private Sub btnChannel1Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel1Mod.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch1", True)
            ' Only the middle word differs between the on, off and mod handlers of a channel.
            SerialPortWrite("mod", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub


#End Region


#Region "channel-2"
    ''' <summary>
    ''' Selects "ch2" and sends "on". Channel 2 follows the same open, three writes, close pattern
    ''' as channel 1.
    ''' </summary>
    Private Sub btnChannel2On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel2On.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch2", True)
            SerialPortWrite("on", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 2 off: the selector "ch2" is followed by "off" and then "st".
    ''' </summary>
    Private Sub btnChannel2Off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel2Off.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch2", True)
            SerialPortWrite("off", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 2 mod: the selector, then "mod", then "st" on a freshly opened port.
    ''' </summary>
    Private Sub btnChannel2Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel2Mod.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch2", True)
            SerialPortWrite("mod", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

#End Region


#Region "channel-3"
    ''' <summary>
    ''' Channel 3 on: the selector string "ch3" is the only thing that ties these handlers to a
    ''' channel, so a copied handler must have its selector changed too.
    ''' </summary>
    Private Sub btnChannel3On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel3On.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch3", True)
            SerialPortWrite("on", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 3 off, using the port number the control shows at the moment of the click.
    ''' </summary>
    Private Sub btnChannel3Off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel3Off.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch3", True)
            SerialPortWrite("off", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 3 mod: "ch3", then "mod", then "st".
    ''' </summary>
    Private Sub btnChannel3Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel3Mod.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch3", True)
            SerialPortWrite("mod", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

#End Region


#Region "channel-4"
    ''' <summary>
    ''' Channel 4 on. The Catch reports the error but does not retry, so the user must press the
    ''' button again.
    ''' </summary>
    Private Sub btnChannel4On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel4On.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch4", True)
            SerialPortWrite("on", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 4 off: the same three writes with "ch4" and "off".
    ''' </summary>
    Private Sub btnChannel4Off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel4Off.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch4", True)
            SerialPortWrite("off", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 4 mod: the same three writes with "ch4" and "mod".
    ''' </summary>
    Private Sub btnChannel4Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel4Mod.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch4", True)
            SerialPortWrite("mod", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

#End Region


#Region "channel-5"
    ''' <summary>
    ''' Channel 5 on. Each handler creates its own PortName and Open call, so clicks on different
    ''' channels never share an open connection.
    ''' </summary>
    Private Sub btnChannel5On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel5On.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch5", True)
            SerialPortWrite("on", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 5 off: "ch5", "off", "st".
    ''' </summary>
    Private Sub btnChannel5Off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel5Off.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch5", True)
            SerialPortWrite("off", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 5 mod: "ch5", "mod", "st".
    ''' </summary>
    Private Sub btnChannel5Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel5Mod.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch5", True)
            SerialPortWrite("mod", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

#End Region


#Region "channel-6"
    ''' <summary>
    ''' Channel 6 on, following the same selector, command and "st" order.
    ''' </summary>
    Private Sub btnChannel6On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel6On.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch6", True)
            SerialPortWrite("on", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 6 off: "ch6", "off", "st".
    ''' </summary>
    Private Sub btnChannel6Off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel6Off.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch6", True)
            SerialPortWrite("off", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 6 mod: "ch6", "mod", "st".
    ''' </summary>
    Private Sub btnChannel6Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel6Mod.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch6", True)
            SerialPortWrite("mod", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

#End Region


#Region "channel-7"
    ''' <summary>
    ''' Channel 7 on, built from the same template with selector "ch7".
    ''' </summary>
    Private Sub btnChannel7On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel7On.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch7", True)
            SerialPortWrite("on", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 7 off: "ch7", "off", "st".
    ''' </summary>
    Private Sub btnChannel7Off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel7Off.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch7", True)
            SerialPortWrite("off", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 7 mod: "ch7", "mod", "st".
    ''' </summary>
    Private Sub btnChannel7Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel7Mod.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch7", True)
            SerialPortWrite("mod", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

#End Region


#Region "channel-8"
    ''' <summary>
    ''' Channel 8 on, the last channel handled in this file, with selector "ch8".
    ''' </summary>
    Private Sub btnChannel8On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel8On.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch8", True)
            SerialPortWrite("on", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 8 off: "ch8", "off", "st".
    ''' </summary>
    Private Sub btnChannel8Off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel8Off.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch8", True)
            SerialPortWrite("off", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 8 mod: "ch8", "mod", "st".
    ''' </summary>
    Private Sub btnChannel8Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannel8Mod.Click
        Try
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch8", True)
            SerialPortWrite("mod", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Saves the serial number, technician and date, plus each channel's frequency, amplitude,
    ''' state and wavelength, into a file beside the executable that is named after the serial
    ''' number.
    ''' </summary>
    Private Sub btnExportSettingsToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportSettingsToFile.Click

        Try
            ' The date box is refreshed first, so the exported "date" key records when the export
            ' ran, formatted by the current culture.
            txtDate.Text = Date.Now
            ' The path is StartupPath, a backslash, the serial number text and ".txt". For
            ' example, serial "SN42" gives "<StartupPath>\SN42.txt".
            Dim filePath As String = System.Windows.Forms.Application.StartupPath + "\" + txtSerialNumber.Text + ".txt"
            ' The append argument is False, so an earlier export for the same serial number is
            ' overwritten rather than extended.
            sWriter(0) = New System.IO.StreamWriter(filePath, False)

            ' Every section header, config and then channel1 to channel8, is written with blank
            ' lines between them. The file therefore holds all nine sections before any key is
            ' added.
            sWriter(0).WriteLine("[config]")
            sWriter(0).WriteLine("")
            sWriter(0).WriteLine("[channel1]")
            sWriter(0).WriteLine("")
            sWriter(0).WriteLine("[channel2]")
            sWriter(0).WriteLine("")
            sWriter(0).WriteLine("[channel3]")
            sWriter(0).WriteLine("")
            sWriter(0).WriteLine("[channel4]")
            sWriter(0).WriteLine("")
            sWriter(0).WriteLine("[channel5]")
            sWriter(0).WriteLine("")
            sWriter(0).WriteLine("[channel6]")
            sWriter(0).WriteLine("")
            sWriter(0).WriteLine("[channel7]")
            sWriter(0).WriteLine("")
            sWriter(0).WriteLine("[channel8]")

            ' Flush and Close run before the INIAccess.INIWrite calls below, so this writer no
            ' longer holds the file when those calls work on the same path.
            sWriter(0).Flush()
            sWriter(0).Close()

            ' Config values are lowercased before writing, e.g. serial "AB12" is stored as "ab12".
            ' The file name built above keeps the original case.
            INIAccess.INIWrite(filePath, "config", "serial number", txtSerialNumber.Text.ToLower)
            INIAccess.INIWrite(filePath, "config", "technician", txtTechnician.Text.ToLower)
            INIAccess.INIWrite(filePath, "config", "date", txtDate.Text.ToLower)

            ' Channel frequency, amplitude and state are written exactly as typed. The wavelength
            ' comes from the numeric control's Value rather than a text box.
            INIAccess.INIWrite(filePath, "channel1", "freq", txtChannel1Frequency.Text)
            INIAccess.INIWrite(filePath, "channel1", "ampl", txtChannel1Amplitude.Text)
            INIAccess.INIWrite(filePath, "channel1", "stat", txtChannel1State.Text)
            INIAccess.INIWrite(filePath, "channel1", "wave", numChannel1Wavelength.Value)

            INIAccess.INIWrite(filePath, "channel2", "freq", txtChannel2Frequency.Text)
            INIAccess.INIWrite(filePath, "channel2", "ampl", txtChannel2Amplitude.Text)
            INIAccess.INIWrite(filePath, "channel2", "stat", txtChannel2State.Text)
            INIAccess.INIWrite(filePath, "channel2", "wave", numChannel2Wavelength.Value)

            INIAccess.INIWrite(filePath, "channel3", "freq", txtChannel3Frequency.Text)
            INIAccess.INIWrite(filePath, "channel3", "ampl", txtChannel3Amplitude.Text)
            INIAccess.INIWrite(filePath, "channel3", "stat", txtChannel3State.Text)
            INIAccess.INIWrite(filePath, "channel3", "wave", numChannel3Wavelength.Value)

            INIAccess.INIWrite(filePath, "channel4", "freq", txtChannel4Frequency.Text)
            INIAccess.INIWrite(filePath, "channel4", "ampl", txtChannel4Amplitude.Text)
            INIAccess.INIWrite(filePath, "channel4", "stat", txtChannel4State.Text)
            INIAccess.INIWrite(filePath, "channel4", "wave", numChannel4Wavelength.Value)

            INIAccess.INIWrite(filePath, "channel5", "freq", txtChannel5Frequency.Text)
            INIAccess.INIWrite(filePath, "channel5", "ampl", txtChannel5Amplitude.Text)
            INIAccess.INIWrite(filePath, "channel5", "stat", txtChannel5State.Text)
            INIAccess.INIWrite(filePath, "channel5", "wave", numChannel5Wavelength.Value)

            INIAccess.INIWrite(filePath, "channel6", "freq", txtChannel6Frequency.Text)
            INIAccess.INIWrite(filePath, "channel6", "ampl", txtChannel6Amplitude.Text)
            INIAccess.INIWrite(filePath, "channel6", "stat", txtChannel6State.Text)
            INIAccess.INIWrite(filePath, "channel6", "wave", numChannel6Wavelength.Value)

            INIAccess.INIWrite(filePath, "channel7", "freq", txtChannel7Frequency.Text)
            INIAccess.INIWrite(filePath, "channel7", "ampl", txtChannel7Amplitude.Text)
            INIAccess.INIWrite(filePath, "channel7", "stat", txtChannel7State.Text)
            INIAccess.INIWrite(filePath, "channel7", "wave", numChannel7Wavelength.Value)

            INIAccess.INIWrite(filePath, "channel8", "freq", txtChannel8Frequency.Text)
            INIAccess.INIWrite(filePath, "channel8", "ampl", txtChannel8Amplitude.Text)
            INIAccess.INIWrite(filePath, "channel8", "stat", txtChannel8State.Text)
            INIAccess.INIWrite(filePath, "channel8", "wave", numChannel8Wavelength.Value)

        Catch ex As Exception
            ' An exception at any step stops the export where it is, so the file keeps only the
            ' sections and keys written up to that point.
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Starts or aborts a continuous FFT. The caption serves as the state: "Continuous" means idle
    ''' and "Abort" means an acquisition is running.
    ''' </summary>
    Private Sub btnFFTContinuous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFFTContinuous.Click
        Try
            If btnFFTContinuous.ButtonText = "Continuous" Then
                ' The caption changes before any hardware setup, so a second click while acquiring
                ' takes the Else branch.
                btnFFTContinuous.ButtonText = "Abort"
                txtDate.Text = Date.Now
                lstStatus.Items.Clear()

                UpdateStatusListBox(0, "continuous fft")
                ' The mode string goes into a shared field, and the same string is passed to Abort
                ' in the other branch, so both paths name the same acquisition.
                acquisitionMode = "CONT_FFT"

                UpdateStatusListBox(0, "  configuring ascquisition card")
                ' A new DAQmx Task is created on every start and stored in myTask, replacing the
                ' previous reference.
                myTask = New NationalInstruments.DAQmx.Task
                ' Only analog input ai0 of the device selected in cboDevice is read, e.g. "Dev1"
                ' gives "Dev1/ai0". The voltage limits come from the rangeMin and rangeMax fields.
                myTask.AIChannels.CreateVoltageChannel(cboDevice.SelectedItem & "/ai0", "", _
                                                    CType(-1, NationalInstruments.DAQmx.AITerminalConfiguration), rangeMin, rangeMax, _
                                                    NationalInstruments.DAQmx.AIVoltageUnits.Volts)
                ' Sample count and rate are copied from the controls into fields at start. Later
                ' edits to the controls do not change the running configuration.
                nSamples = numNumSamplesFFT.Value
                samplingRate = numSamplingRateFFT.Value
                ' FiniteSamples makes each acquisition take exactly nSamples at samplingRate. For
                ' example, 2048 samples at 20000 Hz span 0.1024 s.
                myTask.Timing.ConfigureSampleClock("", samplingRate, NationalInstruments.DAQmx.SampleClockActiveEdge.Rising, NationalInstruments.DAQmx.SampleQuantityMode.FiniteSamples, nSamples)
                ' Verify has DAQmx check the channel and timing settings now. A bad device, range
                ' or rate therefore throws here, inside the Try, before any read starts.
                myTask.Control(NationalInstruments.DAQmx.TaskAction.Verify)
                reader = New NationalInstruments.DAQmx.AnalogMultiChannelReader(myTask.Stream)
                ' With SynchronizeCallbacks True, DAQmx raises the reader's asynchronous callbacks
                ' on the thread that owns the form, so those callbacks can update controls
                ' directly.
                reader.SynchronizeCallbacks = True

                ' ReDim without Preserve leaves spec with one element and discards any earlier
                ' spectrum.
                ReDim spec(0)
                ' New Double(nSamples - 1) {} allocates nSamples elements indexed from zero, e.g.
                ' 1024 samples give indices 0 to 1023. All four arrays share that length.
                spec(0).freq = New Double((nSamples) - 1) {}
                spec(0).magn = New Double((nSamples) - 1) {}
                spec(0).thresh = New Double((nSamples) - 1) {}
                spec(0).x = New Double((nSamples) - 1) {}

                UpdateStatusListBox(0, "  acquiring")
                ' The active flag is raised before AcquireFFT is called. The abort branch lowers
                ' it before calling Abort, so code reading the flag sees the change before either
                ' call runs.
                blnTaskIsActive = True
                AcquireFFT()
            Else
                UpdateStatusListBox(0, "  continuous fft aborted")
                blnTaskIsActive = False
                Abort("CONT_FFT")
            End If
        Catch ex As Exception
            ' After an error the caption returns to "Continuous", so the next click starts a fresh
            ' attempt instead of trying to abort.
            btnFFTContinuous.ButtonText = "Continuous"
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' The single-shot counterpart uses the same task, reader and spectrum setup. Only the
    ''' captions, the status text and the mode string "SING_FFT" differ.
    ''' </summary>
    Private Sub btnFFTSingleShot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFFTSingleShot.Click
        Try
            If btnFFTSingleShot.ButtonText = "Single-Shot" Then
                ' As with the continuous button, the caption flip is what routes the next click to
                ' the abort branch.
                btnFFTSingleShot.ButtonText = "Abort"
                txtDate.Text = Date.Now
                lstStatus.Items.Clear()

                UpdateStatusListBox(0, "single-shot fft")
                acquisitionMode = "SING_FFT"

                UpdateStatusListBox(0, "  configuring ascquisition card")
                ' Each single-shot start also creates a new task with the same ai0 channel,
                ' voltage limits and finite sample clock.
                myTask = New NationalInstruments.DAQmx.Task
                myTask.AIChannels.CreateVoltageChannel(cboDevice.SelectedItem & "/ai0", "", _
                                                    CType(-1, NationalInstruments.DAQmx.AITerminalConfiguration), rangeMin, rangeMax, _
                                                    NationalInstruments.DAQmx.AIVoltageUnits.Volts)
                nSamples = numNumSamplesFFT.Value
                samplingRate = numSamplingRateFFT.Value
                myTask.Timing.ConfigureSampleClock("", samplingRate, NationalInstruments.DAQmx.SampleClockActiveEdge.Rising, NationalInstruments.DAQmx.SampleQuantityMode.FiniteSamples, nSamples)
                myTask.Control(NationalInstruments.DAQmx.TaskAction.Verify)
                reader = New NationalInstruments.DAQmx.AnalogMultiChannelReader(myTask.Stream)
                reader.SynchronizeCallbacks = True

                ' The spectrum buffers are reset to one entry of nSamples points before acquiring,
                ' as in continuous mode.
                ReDim spec(0)
                spec(0).freq = New Double((nSamples) - 1) {}
                spec(0).magn = New Double((nSamples) - 1) {}
                spec(0).thresh = New Double((nSamples) - 1) {}
                spec(0).x = New Double((nSamples) - 1) {}

                UpdateStatusListBox(0, "  acquiring")
                blnTaskIsActive = True
                AcquireFFT()
            Else
                UpdateStatusListBox(0, "  single-shot fft aborted")
                blnTaskIsActive = False
                ' Abort receives "SING_FFT", the same string stored in acquisitionMode when this
                ' run started.
                Abort("SING_FFT")
            End If
        Catch ex As Exception
            ' Resetting the caption on error keeps the button usable for another single-shot
            ' attempt.
            btnFFTSingleShot.ButtonText = "Single-Shot"
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try

    End Sub

End Class
