' Handles the main form's control and timer events: a context menu that re-sends a logged command,
' wavelength colour swatches, plot options for the zg4 graph, and the timed steps of sweeps and
' data logging. Each sweep or logger tick writes device commands through SerialPortWrite and
' starts an asynchronous read with reader.BeginReadMultiSample, passing AnalogInputCallback and
' myTask. The shared string acquisitionMode picks both the prefix of the context-menu command and
' the branch that Abort takes when a run ends. Every handler catches its own exceptions and shows
' the message with its stack trace, so a failure shows a dialog and does not propagate from the
' event.
Option Strict On
Imports System.IO
Imports System.Threading
Imports System.IO.Ports
Imports System.Math
Imports ZedGraph

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ' Custom Fields

    ' Controls

    ' Controls Event Handlers
    Private Sub lstTimerEvents_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstTimerEvents.MouseDown
        ' nIndex counts the commas found so far, starting at -1 so the first comma is stored at
        ' slot 0; nDelimiters keeps the positions of the first and second commas.
        Dim nIndex As Integer
        Dim nDelimiters() As Integer = {-1, -1}
        Dim strCommand As String
        Dim strString As String

        ' Check for right-click
        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' Make sure we have items in our list
            If lstTimerEvents.Items.Count > 0 Then

                ' Create a point using our cursor's position
                Dim clickPoint As New Point()

                ' Set our custom point to current cursor position
                clickPoint.X = e.X
                ' Only right-clicks on a non-empty list get this far; the click position is
                ' relative to the list box, which is what IndexFromPoint expects.
                clickPoint.Y = e.Y

                ' Find the closest item to our cursor in the listbox
                lstTimerEvents.SelectedIndex = lstTimerEvents.IndexFromPoint(clickPoint)

                ' Clear our context menu strip incase it was populated
                conMenuStrip.Items.Clear()

                ' Make sure we didn't right click on a blank part of the listbox
                If Not (lstTimerEvents.SelectedIndex = System.Windows.Forms.ListBox.NoMatches) Then
                    ' Get indices of ","
                    nIndex = -1
                    ' The item text is expected to hold two comma-separated boundaries around the
                    ' command field, with one space after the first comma.
                    strString = lstTimerEvents.SelectedItem.ToString
                    strCommand = String.Empty
                    For i As Integer = 0 To strString.Length - 1
                        ' Scans one character at a time and records each comma's position in
                        ' order.
                        If strString.Substring(i, 1) = "," Then
                            nIndex = nIndex + 1
                            ' The second stored position marks where the command field ends.
                            nDelimiters(nIndex) = i
                        End If
                    Next

                    ' Copy out command with looping
                    strCommand = strString.Substring(nDelimiters(0) + 2, nDelimiters(1) - nDelimiters(0) - 2)

                    ' The menu is offered only in the four sweep modes, prefixed "am" for
                    ' amplitude modes and "fr" for frequency modes; DATA_LOGGER and any other mode
                    ' leave the cleared menu hidden. For example, in AMPLITUDE mode with item "x,
                    ' 50, y", the commas are at 1 and 5, Substring(3, 2) gives "50", and the menu
                    ' shows send 'am 50'.
                    Select Case acquisitionMode
                        Case "AMPLITUDE"
                            ' contextCommand keeps the full command text, and the menu item's
                            ' caption is built from it.
                            contextCommand = "am " & strCommand
                            conMenuStrip.Items.Add("send '" & contextCommand & "'")
                            ' MousePosition is in screen coordinates, which is what Show needs,
                            ' whereas e.X and e.Y are relative to the list.
                            conMenuStrip.Show(MousePosition)
                        Case "DATA_LOGGER"
                        Case "FREQUENCY"
                            contextCommand = "fr " & strCommand
                            conMenuStrip.Items.Add("send '" & contextCommand & "'")
                            conMenuStrip.Show(MousePosition)
                        Case "FULL_AMPLITUDE"
                            contextCommand = "am " & strCommand
                            conMenuStrip.Items.Add("send '" & contextCommand & "'")
                            conMenuStrip.Show(MousePosition)
                        Case "FULL_FREQUENCY"
                            contextCommand = "fr " & strCommand
                            conMenuStrip.Items.Add("send '" & contextCommand & "'")
                            conMenuStrip.Show(MousePosition)
                    End Select
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Colours channel 1's swatch for the chosen wavelength; Convert.ToInt32 on the Decimal value
    ''' rounds to the nearest even integer, so 550.5 becomes 550. It then calls AvertControlFocus.
    ''' The seven handlers that follow do the same for channels 2 to 8.
    ''' </summary>
    Private Sub numChannel1Wavelength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numChannel1Wavelength.ValueChanged
        Try
            picChannel1Wavelength.BackColor = ConvertLambda2RGB(Convert.ToInt32(Me.numChannel1Wavelength.Value))
            AvertControlFocus()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub numChannel2Wavelength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numChannel2Wavelength.ValueChanged
        Try
            picChannel2Wavelength.BackColor = ConvertLambda2RGB(Convert.ToInt32(Me.numChannel2Wavelength.Value))
            AvertControlFocus()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub numChannel3Wavelength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numChannel3Wavelength.ValueChanged
        Try
            picChannel3Wavelength.BackColor = ConvertLambda2RGB(Convert.ToInt32(Me.numChannel3Wavelength.Value))
            AvertControlFocus()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub numChannel4Wavelength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numChannel4Wavelength.ValueChanged
        Try
            picChannel4Wavelength.BackColor = ConvertLambda2RGB(Convert.ToInt32(Me.numChannel4Wavelength.Value))
            AvertControlFocus()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub numChannel5Wavelength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numChannel5Wavelength.ValueChanged
        Try
            picChannel5Wavelength.BackColor = ConvertLambda2RGB(Convert.ToInt32(Me.numChannel5Wavelength.Value))
            AvertControlFocus()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub numChannel6Wavelength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numChannel6Wavelength.ValueChanged
        Try
            picChannel6Wavelength.BackColor = ConvertLambda2RGB(Convert.ToInt32(Me.numChannel6Wavelength.Value))
            AvertControlFocus()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub numChannel7Wavelength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numChannel7Wavelength.ValueChanged
        Try
            picChannel7Wavelength.BackColor = ConvertLambda2RGB(Convert.ToInt32(Me.numChannel7Wavelength.Value))
            AvertControlFocus()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub numChannel8Wavelength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numChannel8Wavelength.ValueChanged
        Try
            picChannel8Wavelength.BackColor = ConvertLambda2RGB(Convert.ToInt32(Me.numChannel8Wavelength.Value))
            AvertControlFocus()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the new factor at once, but rescales the graph axes only when blnReady is set; a
    ''' change made before then is kept and is only used later.
    ''' </summary>
    Private Sub numPowerScalingFactor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPowerScalingFactor.ValueChanged
        Try
            Me.powerScalingFactor = Convert.ToDouble(Me.numPowerScalingFactor.Value)
            If blnReady Then
                Call ScaleZedGraphAxes()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' The null check on zg4Pane covers CheckedChanged events raised before the pane exists.
    ''' fftMode 0 selects plain FFT with a dB axis.
    ''' </summary>
    Private Sub rboFFT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rboFFT.CheckedChanged
        Try
            If Not (Me.zg4Pane Is Nothing) Then
                Me.fftMode = 0
                Me.zg4Pane.Title.Text = "FFT"
                Me.zg4Pane.YAxis.Title.Text = "Amplitude [dB]"
                ' Invalidate together with Refresh repaints the graph now instead of waiting for
                ' the next paint, so the new titles show straight away.
                Me.zg4.Invalidate()
                Me.zg4.Refresh()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' fftMode 1 selects RIN; the title shows rmsNoise as it is at this moment to three decimals
    ''' (0.12345 shows "0.123") and is not updated here when rmsNoise later changes.
    ''' </summary>
    Private Sub rboRIN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rboRIN.CheckedChanged
        Try
            If Not (Me.zg4Pane Is Nothing) Then
                Me.fftMode = 1
                Me.zg4Pane.Title.Text = "RIN (RMS Noise = " & Format(Me.rmsNoise, "0.000") & " %)"
                Me.zg4Pane.YAxis.Title.Text = "Amplitude [dB / Hz]"
                Me.zg4.Invalidate()
                Me.zg4.Refresh()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' A linear X axis shows only the major grid in black; the log handler below turns on both
    ''' grids in light gray. Neither handler repaints zg4.
    ''' </summary>
    Private Sub rboXAxisTypeLinear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rboXAxisTypeLinear.CheckedChanged
        Try
            If Not (Me.zg4Pane Is Nothing) Then
                Me.zg4Pane.XAxis.Type = AxisType.Linear
                Me.zg4Pane.XAxis.MajorGrid.IsVisible = True
                Me.zg4Pane.XAxis.MinorGrid.IsVisible = False
                Me.zg4Pane.XAxis.MajorGrid.DashOn = 1.0F
                Me.zg4Pane.XAxis.MinorGrid.DashOn = 1.0F
                Me.zg4Pane.XAxis.MajorGrid.Color = Color.Black
                Me.zg4Pane.XAxis.MinorGrid.Color = Color.Black
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub rboXAxisTypeLog_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rboXAxisTypeLog.CheckedChanged
        Try
            If Not (Me.zg4Pane Is Nothing) Then
                Me.zg4Pane.XAxis.Type = AxisType.Log
                Me.zg4Pane.XAxis.MajorGrid.IsVisible = True
                Me.zg4Pane.XAxis.MinorGrid.IsVisible = True
                Me.zg4Pane.XAxis.MajorGrid.DashOn = 0.0F
                Me.zg4Pane.XAxis.MinorGrid.DashOn = 0.0F
                Me.zg4Pane.XAxis.MajorGrid.Color = Color.LightGray
                Me.zg4Pane.XAxis.MinorGrid.Color = Color.LightGray
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is wired to an event somewhere
    ''' else.
    ''' </summary>
    Private Sub rboYAxisTypeLinear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not (Me.zg4Pane Is Nothing) Then
                Me.zg4Pane.YAxis.Type = AxisType.Linear
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Each tick sends the current amplitude and starts one read of nSamplesDefault samples.
    ''' sweepAmplitudeIndex is read but not changed here, so moving through the list depends on code
    ''' that updates it between ticks. With nSweepAmplitudes = 5, indices 0 to 4 are sent and the
    ''' tick that sees index 5 calls Abort.
    ''' </summary>
    Private Sub tmrAmplitudeSweep_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAmplitudeSweep.Tick
        Dim cmdString As String
        Try
            If sweepAmplitudeIndex < nSweepAmplitudes Then
                cmdString = "am " & sweepAmplitudes(Me.sweepAmplitudeIndex)
                Me.SerialPortWrite(cmdString, False)
                Me.reader.BeginReadMultiSample(Me.nSamplesDefault, AddressOf Me.AnalogInputCallback, Me.myTask)
            Else
                Call Abort("AMPLITUDE")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub tmrDataLoggerDuration_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDataLoggerDuration.Tick
        Try
            ' dataLoggerDuration is multiplied by 60 before it is compared with ElapsedTime, so a
            ' value of 5 gives a limit of 300; once that is reached, the next tick ends the run.
            If Me.clsDataLoggerDuration.ElapsedTime() < (dataLoggerDuration * 60) Then
                ' Disable total laser power channels
                For i As Integer = 1 To 8
                    ' Each channel is selected with "chN" and then switched off, so only one
                    ' channel is lit when the read starts.
                    Me.SerialPortWrite("ch" & i, False)
                    Me.SerialPortWrite("off", False)
                Next

                ' Enable total laser power channel
                Me.SerialPortWrite("ch" & Me.activeLineIndices(Me.activeLineIndex) + 1, False)
                Me.SerialPortWrite("on", False)

                ' Update our current wavelength label
                Me.UpdateActiveChannelLabel(Me.activeLineIndices(Me.activeLineIndex) + 1)

                ' Delay to allow laser startup transient to expire
                Thread.Sleep(3000)

                ' Acquire data
                Me.reader.BeginReadMultiSample(CInt(Me.nSamples), AddressOf Me.AnalogInputCallback, Me.myTask)

                ' Collect garbage
                GC.Collect()
            Else
                Call Abort("DATA_LOGGER")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' flashIndex toggles between 0 and 1 on each tick, so the COM-port box and the two import
    ''' buttons alternate between salmon and their normal colours while settings are not yet
    ''' updated.
    ''' </summary>
    Private Sub tmrFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFlash.Tick
        Try
            Me.flashIndex = 1 - Me.flashIndex
            If Not Me.blnSettingsUpdated Then
                If Me.flashIndex = 0 Then
                    Me.numUSBComPort.BackColor = Color.Salmon
                    Me.btnImportSettingsFromDriver.ButtonGradientColor1 = Color.Salmon
                    Me.btnImportSettingsFromDriver.ButtonGradientColor2 = Color.Salmon
                    Me.btnImportSettingsFromFile.ButtonGradientColor1 = Color.Salmon
                    Me.btnImportSettingsFromFile.ButtonGradientColor2 = Color.Salmon
                Else
                    Me.numUSBComPort.BackColor = Color.White
                    Me.btnImportSettingsFromDriver.ButtonGradientColor1 = Color.WhiteSmoke
                    Me.btnImportSettingsFromDriver.ButtonGradientColor2 = Color.LightGray
                    Me.btnImportSettingsFromFile.ButtonGradientColor1 = Color.WhiteSmoke
                    Me.btnImportSettingsFromFile.ButtonGradientColor2 = Color.LightGray
                End If
            Else
                ' Once blnSettingsUpdated is set, the normal colours are restored and the timer
                ' turns itself off, so no later tick can leave the controls salmon.
                Me.numUSBComPort.BackColor = Color.White
                Me.btnImportSettingsFromDriver.ButtonGradientColor1 = Color.WhiteSmoke
                Me.btnImportSettingsFromDriver.ButtonGradientColor2 = Color.LightGray
                Me.btnImportSettingsFromFile.ButtonGradientColor1 = Color.WhiteSmoke
                Me.btnImportSettingsFromFile.ButtonGradientColor2 = Color.LightGray
                Me.tmrFlash.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Works like the amplitude sweep but formats the frequency to three decimals, so 12.5 is sent
    ''' as "fr 12.500"; sweepFrequencyIndex is also not advanced here.
    ''' </summary>
    Private Sub tmrFrequencySweep_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFrequencySweep.Tick
        Dim cmdString As String
        Try
            If Me.sweepFrequencyIndex < Me.nSweepFrequencies Then
                cmdString = "fr " & Format(Me.sweepFrequencies(Me.sweepFrequencyIndex), "0.000")
                Me.SerialPortWrite(cmdString, False)
                Me.reader.BeginReadMultiSample(Me.nSamplesDefault, AddressOf Me.AnalogInputCallback, Me.myTask)
            Else
                Call Abort("FREQUENCY")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the amplitude sweep tick, but ending with the FULL_AMPLITUDE label so Abort
    ''' receives it.
    ''' </summary>
    Private Sub tmrFullAmplitudeSweep_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFullAmplitudeSweep.Tick
        Dim cmdString As String
        Try
            If sweepAmplitudeIndex < nSweepAmplitudes Then
                cmdString = "am " & sweepAmplitudes(Me.sweepAmplitudeIndex)
                Me.SerialPortWrite(cmdString, False)
                Me.reader.BeginReadMultiSample(Me.nSamplesDefault, AddressOf Me.AnalogInputCallback, Me.myTask)
            Else
                Call Abort("FULL_AMPLITUDE")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the frequency sweep tick, ending with the FULL_FREQUENCY label.
    ''' </summary>
    Private Sub tmrFullFrequencySweep_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFullFrequencySweep.Tick
        Dim cmdString As String
        Try
            If Me.sweepFrequencyIndex < Me.nSweepFrequencies Then
                cmdString = "fr " & Format(Me.sweepFrequencies(Me.sweepFrequencyIndex), "0.000")
                Me.SerialPortWrite(cmdString, False)
                Me.reader.BeginReadMultiSample(Me.nSamplesDefault, AddressOf Me.AnalogInputCallback, Me.myTask)
            Else
                Call Abort("FULL_FREQUENCY")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub txtCommand_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCommand.KeyPress
        Dim strCommand As String
        Try
            ' Only Enter (character 13) sends; other keys are typed into the box as usual.
            If e.KeyChar = ChrW(13) Then
                strCommand = Me.txtCommand.Text
                If strCommand.Length > 0 Then
                    ' The port name is built from the spinner, so a value of 3 opens "COM3"; the
                    ' port is opened for this one command and closed after the trailing "st",
                    ' which is sent with the flag set to True.
                    Me.serialPort.PortName = "COM" & Me.numUSBComPort.Value
                    Me.serialPort.Open()
                    Me.SerialPortWrite(strCommand, False)
                    Me.SerialPortWrite("st", True)
                    Me.serialPort.Close()
                Else
                    Call Me.UpdateStatusListBox(0, "cannot send null command")
                End If
                ' Marking the key as handled stops the text box from processing the Enter press
                ' any further.
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

    ' FFT and RIN functions
    Private Sub AcquireFFT()
        ' While blnTaskIsActive is set, each call starts another read of nSamples into
        ' AnalogInputCallback; once it is cleared, the task is disposed instead, so myTask must
        ' not be used again after that call.
        Try
            If Me.blnTaskIsActive Then
                Me.reader.BeginReadMultiSample(CInt(Me.nSamples), AddressOf Me.AnalogInputCallback, Me.myTask)
            Else
                Me.myTask.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

    ' Other Functions
    Private Sub Abort(ByVal mode As String)
        ' Branches on the acquisitionMode field and does nothing for a mode it does not list. For
        ' sweeps, the timer is stopped before "st" is sent and the port is closed, so no tick can
        ' write to the port after it closes.
        Try
            Select Case Me.acquisitionMode
                Case "AMPLITUDE"
                    Me.tmrAmplitudeSweep.Enabled = False
                    Me.SerialPortWrite("st", True)
                    Me.UpdateStatusListBox(0, "  closing serial port")
                    Me.serialPort.Close()
                    Me.btnStartAmplitudeSweep.ButtonText = "Start Amplitude Sweep"
                ' The FFT, RIN and single-shot modes keep no timer or port open here, so only
                ' their button captions are reset.
                Case "CONT_FFT"
                    Me.btnFFTContinuous.ButtonText = "Continuous"
                Case "DATA_LOGGER"
                    Me.tmrDataLoggerDuration.Enabled = False

                    ' Disable total laser power sampling
                    If Me.serialPort.IsOpen Then
                        For i As Integer = 1 To 8
                            Me.SerialPortWrite("ch" & i, False)
                            Me.SerialPortWrite("off", False)
                        Next
                        Me.UpdateStatusListBox(0, "  closing serial port")
                        Me.serialPort.Close()
                    End If

                    ' Close all order StreamWriters
                    For i As Integer = 0 To 7
                        ' Only writers that StreamWriterOpenCheck reports as open are flushed and
                        ' closed, for slots 0 to 7.
                        If StreamWriterOpenCheck(Me.sWriter(i)) Then
                            Me.sWriter(i).Flush()
                            Me.sWriter(i).Close()
                        End If
                    Next

                    ' Update button's string
                    Me.btnStartDataLogger.ButtonText = "Start Data Logger"
                Case "FREQUENCY"
                    Me.tmrFrequencySweep.Enabled = False
                    Me.SerialPortWrite("st", True)
                    Me.UpdateStatusListBox(0, "  closing serial port")
                    Me.serialPort.Close()
                    Me.btnStartFrequencySweep.ButtonText = "Start Frequency Sweep"
                Case "FULL_AMPLITUDE"
                    Me.tmrFullAmplitudeSweep.Enabled = False
                    Me.SerialPortWrite("st", True)
                    Me.UpdateStatusListBox(0, "  closing serial port")
                    Me.serialPort.Close()
                    Me.btnStartFullAmplitudeSweep.ButtonText = "Start Full Amplitude Sweep"
                Case "FULL_FREQUENCY"
                    Me.tmrFullFrequencySweep.Enabled = False
                    Me.SerialPortWrite("st", True)
                    Me.UpdateStatusListBox(0, "  closing serial port")
                    Me.serialPort.Close()
                    Me.btnStartFullFrequencySweep.ButtonText = "Start Full Frequency Sweep"
                Case "RIN"
                    Me.btnRINTest.ButtonText = "RIN Test"
                Case "SING_FFT"
                    Me.btnFFTSingleShot.ButtonText = "Single-Shot"
            End Select
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

End Class
