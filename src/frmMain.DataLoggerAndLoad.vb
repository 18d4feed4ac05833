' Drives the data-logger run and sets up the main form at load time. The start button toggles on
' its caption: starting rebuilds the zg3 curves from the checked channels and rescales its axes,
' then prepares a finite-sample DAQmx task and reader, opens one log file per active line and the
' serial port, and enables the duration timer; pressing it again hands the run to Abort.
' frmMain_Load must run first, because it creates the eight zg3 rolling lists that the start path
' clears and reuses. It also sets blnReady, which gates axis scaling in the input-source handler.
' The remaining handlers mostly just move focus away from combo boxes.
Imports System.IO
Imports NationalInstruments
Imports NationalInstruments.DAQmx

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' The caption decides the action: "Start Data Logger" begins a run and changes it to "Abort",
  ''' and any other caption ends the run. Enabling the timer is the last start step, so its ticks
  ''' begin only after the task, reader, writers and serial port exist.
  ''' </summary>
  Private Sub btnStartDataLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartDataLogger.Click

    Try


      ' TOGGLE THE BUTTON TEXT
      If btnStartDataLogger.ButtonText = "Start Data Logger" Then

        btnStartDataLogger.ButtonText = "Abort"
        ' The start time is stored as text once, so the graph title and every log header show the
        ' same moment.
        txtDate.Text = Date.Now

        clsDataLoggerDuration.Start("")
        lstStatus.Items.Clear()
        lstTimerEvents.Items.Clear()
        UpdateStatusListBox(0, "data logger")

        ' SET GLOBAL VARIABLES
        acquisitionMode = "DATA_LOGGER"
        ' Removing old curves and zeroing the counters lets activeLineIndices and wavelengths be
        ' rebuilt from position zero on every start.
        zg3.GraphPane.CurveList.Clear()
        activeLineCount = 0
        activeLineIndex = 0
        dataLoggerCycleIndex = 0

        ' draw each active line and add to active lines array
        For i = 0 To 7
          ' Only the points are cleared; the list objects built in frmMain_Load are kept, because
          ' the new curves added below plot these same instances.
          zg3RollingPointPairList(i).Clear()
        Next i
        For i = 0 To 7
          ' Each case handles one channel checkbox. When it is checked, the channel number i is
          ' appended, so position k in activeLineIndices and wavelengths belongs to the k-th
          ' checked channel. For example, with channels 2 and 5 checked (i = 1 and 4),
          ' activeLineCount = 2, activeLineIndices = {1, 4}, wavelengths(0) comes from channel 2
          ' and wavelengths(1) from channel 5.
          Select Case i

            Case 0 : If chkLogChannel1.Checked = True Then
                activeLineCount += 1
                ' ReDim Preserve grows the array by one and keeps earlier entries. The wavelengths
                ' array is not resized here, so it must already hold as many entries as there are
                ' checked channels.
                ReDim Preserve activeLineIndices(activeLineCount - 1)
                activeLineIndices(activeLineCount - 1) = i
                wavelengths(activeLineCount - 1) = numChannel1Wavelength.Value
                ' The curve is labelled with the wavelength value and coloured like the channel's
                ' swatch. It plots zg3RollingPointPairList(i), so points added to that list appear
                ' on this curve. zg3LineItem ends up referring only to the last curve added.
                zg3LineItem = zg3Pane.AddCurve(CStr(numChannel1Wavelength.Value), _
                zg3RollingPointPairList(0), picChannel1Wavelength.BackColor, ZedGraph.SymbolType.None)
              End If

            Case 1 : If chkLogChannel2.Checked = True Then
                activeLineCount += 1
                ReDim Preserve activeLineIndices(activeLineCount - 1)
                activeLineIndices(activeLineCount - 1) = i
                wavelengths(activeLineCount - 1) = numChannel2Wavelength.Value
                zg3LineItem = zg3Pane.AddCurve(CStr(numChannel2Wavelength.Value), _
                zg3RollingPointPairList(1), picChannel2Wavelength.BackColor, ZedGraph.SymbolType.None)
              End If

            Case 2 : If chkLogChannel3.Checked = True Then
                activeLineCount += 1
                ReDim Preserve activeLineIndices(activeLineCount - 1)
                activeLineIndices(activeLineCount - 1) = i
                wavelengths(activeLineCount - 1) = numChannel3Wavelength.Value
                zg3LineItem = zg3Pane.AddCurve(CStr(numChannel3Wavelength.Value), _
                zg3RollingPointPairList(2), picChannel3Wavelength.BackColor, ZedGraph.SymbolType.None)
              End If

            Case 3 : If chkLogChannel4.Checked = True Then
                activeLineCount += 1
                ReDim Preserve activeLineIndices(activeLineCount - 1)
                activeLineIndices(activeLineCount - 1) = i
                wavelengths(activeLineCount - 1) = numChannel4Wavelength.Value
                zg3LineItem = zg3Pane.AddCurve(CStr(numChannel4Wavelength.Value), _
                zg3RollingPointPairList(3), picChannel4Wavelength.BackColor, ZedGraph.SymbolType.None)
              End If

            Case 4 : If chkLogChannel5.Checked = True Then
                activeLineCount += 1
                ReDim Preserve activeLineIndices(activeLineCount - 1)
                activeLineIndices(activeLineCount - 1) = i
                wavelengths(activeLineCount - 1) = numChannel5Wavelength.Value
                zg3LineItem = zg3Pane.AddCurve(CStr(numChannel5Wavelength.Value), _
                zg3RollingPointPairList(4), picChannel5Wavelength.BackColor, ZedGraph.SymbolType.None)
              End If

            Case 5 : If chkLogChannel6.Checked = True Then
                activeLineCount += 1
                ReDim Preserve activeLineIndices(activeLineCount - 1)
                activeLineIndices(activeLineCount - 1) = i
                wavelengths(activeLineCount - 1) = numChannel6Wavelength.Value
                zg3LineItem = zg3Pane.AddCurve(CStr(numChannel6Wavelength.Value), _
                zg3RollingPointPairList(5), picChannel6Wavelength.BackColor, ZedGraph.SymbolType.None)
              End If

            Case 6 : If chkLogChannel7.Checked = True Then
                activeLineCount += 1
                ReDim Preserve activeLineIndices(activeLineCount - 1)
                activeLineIndices(activeLineCount - 1) = i
                wavelengths(activeLineCount - 1) = numChannel7Wavelength.Value
                zg3LineItem = zg3Pane.AddCurve(CStr(numChannel7Wavelength.Value), _
                zg3RollingPointPairList(6), picChannel7Wavelength.BackColor, ZedGraph.SymbolType.None)
              End If

            Case 7 : If chkLogChannel8.Checked = True Then
                activeLineCount += 1
                ReDim Preserve activeLineIndices(activeLineCount - 1)
                activeLineIndices(activeLineCount - 1) = i
                wavelengths(activeLineCount - 1) = numChannel8Wavelength.Value
                zg3LineItem = zg3Pane.AddCurve(CStr(numChannel8Wavelength.Value), _
                zg3RollingPointPairList(7), picChannel8Wavelength.BackColor, ZedGraph.SymbolType.None)
              End If

          End Select
        Next i

        ' SET GRAPH RANGES
        dataLoggerDuration = CInt(numDataLoggerDuration.Value)

        zg3.ZoomOutAll(zg3Pane)
        ' VB "/" gives a Double even though dataLoggerDuration is an Integer. For a duration of 30
        ' this gives a minor step of 0.9375 and a major step of 3.75, which is eight major
        ' divisions.
        zg3Pane.XAxis.Scale.MinorStep = dataLoggerDuration / 32
        zg3Pane.XAxis.Scale.MajorStep = dataLoggerDuration / 8
        zg3Pane.XAxis.Scale.Max = CDbl(numDataLoggerDuration.Value)

        ' The Y axis spans 0 to powerScalingFactor with 10% padding on both sides. With a factor
        ' of 1 this gives -0.1 to 1.1, a minor step of 0.055 and a major step of 0.22, both taken
        ' from Max only.
        zg3Pane.YAxis.Scale.Max = powerScalingFactor + 0.1 * powerScalingFactor
        zg3Pane.YAxis.Scale.Min = 0 - 0.1 * powerScalingFactor
        zg3Pane.YAxis.Scale.MinorStep = zg3Pane.YAxis.Scale.Max / 20
        zg3Pane.YAxis.Scale.MajorStep = zg3Pane.YAxis.Scale.Max / 5

        zg3Pane.Title.Text = _
        "Data Logger (S/N = " & txtSerialNumber.Text & _
        ", Date = " & txtDate.Text & ")"

        zg3.Refresh()

        ' This check comes after the graph reset, so with nothing checked the graph is already
        ' cleared and retitled. No task, file or port has been opened before Abort is called.
        If activeLineCount = 0 Then
          UpdateStatusListBox(0, "  no active lines to log")
          Abort("DATA_LOGGER")
          Exit Sub
        Else
          UpdateStatusListBox(0, "  configuring ascquisition card")
        End If

        ' CONFIGURE ACQUISITION CARD
        myTask = New NationalInstruments.DAQmx.Task()
        ' A single analog input, ai0 on the device chosen in cboDevice, measured in volts between
        ' rangeMin and rangeMax.
        myTask.AIChannels.CreateVoltageChannel( _
        cboDevice.SelectedItem & "/ai0", "", _
        CType(-1, AITerminalConfiguration), rangeMin, rangeMax, AIVoltageUnits.Volts)

        ' Both values are reset to their defaults on every start, replacing whatever earlier code
        ' left in these shared fields.
        nSamples = nSamplesDefault
        samplingRate = samplingRateDefault

        ' In finite mode each run of the task collects exactly nSamples samples at samplingRate
        ' and then stops. For example, 1000 samples at 10000 Hz take 0.1 s.
        myTask.Timing.ConfigureSampleClock("", samplingRate, SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, nSamples)

        ' Verify checks the configuration against the hardware now, so a bad device or range
        ' throws into the Catch before any log file is created.
        myTask.Control(TaskAction.Verify)

        ' With SynchronizeCallbacks set, the reader's asynchronous callbacks are raised on the UI
        ' thread, so they can update form controls directly.
        reader = New AnalogMultiChannelReader(myTask.Stream)
        reader.SynchronizeCallbacks = True

        ' SET LOGGING PATHS
        For i = 0 To (activeLineCount - 1)

          ' Each file goes in the startup folder and is named from the serial number and the
          ' wavelength. Opening with append = False overwrites an earlier log with the same name.
          dataLoggerPath(i) = Application.StartupPath & "\" & txtSerialNumber.Text & "-" & wavelengths(i) & ".log"

          ' OPEN APPROPRIATE PATHS/FILES
          sWriter(i) = New StreamWriter(dataLoggerPath(i), False)

          ' The header is an INI-like [config] section with lowercased text fields, followed by an
          ' empty [data] section. The writers stay open so later code can append rows to them.
          sWriter(i).WriteLine("[config]")
          sWriter(i).WriteLine("date=" & txtDate.Text.ToLower)
          sWriter(i).WriteLine("serial number=" & txtSerialNumber.Text.ToLower)
          sWriter(i).WriteLine("technician=" & txtTechnician.Text.ToLower)
          sWriter(i).WriteLine("wavelength=" & wavelengths(i))
          sWriter(i).WriteLine("")
          sWriter(i).WriteLine("[data]")

        Next i



        ' CHECK SERIAL PORT
        UpdateStatusListBox(0, "  opening serial port")

        ' INITIALIZE/OPEN SERIAL PORT
        serialPort.PortName = "COM" & numUSBComPort.Value
        ' Open is called only when the port is closed, so a port left open by earlier code is
        ' reused rather than reopened.
        If serialPort.IsOpen = False Then serialPort.Open()

        UpdateStatusListBox(0, "  acquiring")
        tmrDataLoggerDuration.Enabled = True
        clsDataLoggerLineTime.Start("")

      Else
        ' Ending a run is delegated to Abort, using the same mode name as acquisitionMode set at
        ' start.
        UpdateStatusListBox(0, "  data logger aborted")
        Abort("DATA_LOGGER")
      End If

    Catch ex As Exception

      ' Any failure in the start or abort sequence is shown with its stack trace instead of
      ' escaping the event handler.
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)

    End Try
  End Sub

  ''' <summary>
  ''' This handler, its seven siblings and cboOpticalInput's handler only call AvertControlFocus,
  ''' and none of them has a Handles clause here.
  ''' </summary>
  Private Sub cboChannel1State_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Try
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try

  End Sub

  Private Sub cboChannel2State_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Try
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try

  End Sub

  Private Sub cboChannel3State_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Try
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try
  End Sub

  Private Sub cboChannel4State_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Try
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try
  End Sub

  Private Sub cboChannel5State_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Try
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try
  End Sub

  Private Sub cboChannel6State_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Try
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try
  End Sub

  Private Sub cboChannel7State_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Try
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try
  End Sub

  Private Sub cboChannel8State_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Try
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try
  End Sub

  Private Sub cboDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDevice.SelectedIndexChanged

    Try
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try
  End Sub

  Private Sub cboOpticalInput_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Try
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try
  End Sub

  ''' <summary>
  ''' Setting SelectedIndex in frmMain_Load raises this event before the graph panes exist. blnReady
  ''' is still False then, so scaling is skipped until load finishes.
  ''' </summary>
  Private Sub cboInputSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInputSource.SelectedIndexChanged

    Try
      If blnReady = True Then
        ScaleZedGraphAxes()
      End If
      AvertControlFocus()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try

  End Sub

  ''' <summary>
  ''' Opens the port for one exchange: contextCommand, then "st" with the second flag set, then
  ''' close. Open is unconditional here, so the port must be closed when this runs, or
  ''' SerialPort.Open throws and the message box shows.
  ''' </summary>
  Private Sub conMenuStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuStrip.Click

    Try
      ' INITIALIZE/OPEN SERIAL PORT
      serialPort.PortName = "COM" & numUSBComPort.Value
      serialPort.Open()

      ' SEND COMMAND & FINISH TRANSMISSION
      SerialPortWrite(contextCommand, False)
      SerialPortWrite("st", True)

      ' CLOSE SERIAL PORT
      serialPort.Close()
    Catch ex As Exception
      MsgBox(ex.Message & vbNewLine & ex.StackTrace)
    End Try

  End Sub

  ''' <summary>
  ''' Sets the window title and default combo selections, configures the serial port as 9600 baud, 8
  ''' data bits, no parity, one stop bit and no handshake, and builds the six graph panes. It sets
  ''' blnReady only at the end.
  ''' </summary>
  Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Try

      Dim appInfo As New AssemblyInfo

      Me.Text = appInfo.Title
      ' These assignments raise SelectedIndexChanged. The input-source handler sees blnReady as
      ' False and skips scaling.
      cboDevice.SelectedIndex = 0
      cboInputSource.SelectedIndex = 0

      ' SERIAL PORT
      serialPort.BaudRate = 9600
      serialPort.DataBits = 8
      serialPort.Parity = IO.Ports.Parity.None
      serialPort.StopBits = IO.Ports.StopBits.One
      serialPort.Handshake = IO.Ports.Handshake.None

      ' INITIALIZE ZEDGRAPHS
      ' zg0 - signal viewer
      zg0Pane = zg0.GraphPane
      zg0Pane.Title.Text = "Full Frequency Sweep"
      zg0Pane.XAxis.Title.Text = "Frequency [MHz]"
      zg0Pane.YAxis.Title.Text = "Optical Power [mW]"
      zg0Pane.XAxis.MajorGrid.IsVisible = True
      zg0Pane.YAxis.MinorGrid.IsVisible = True
      ' The sweep axis has 11 major and 55 minor divisions between frequencyMin and frequencyMax.
      ' For example, 0 to 110 gives a major step of 10 and a minor step of 2.
      zg0Pane.XAxis.Scale.MinorStep = (frequencyMax - frequencyMin) / 55
      zg0Pane.XAxis.Scale.MajorStep = (frequencyMax - frequencyMin) / 11
      zg0Pane.XAxis.Scale.Max = frequencyMax
      zg0Pane.XAxis.Scale.Min = frequencyMin
      zg0Pane.YAxis.Scale.Max = 1.1
      zg0Pane.YAxis.Scale.Min = -0.1

      ' A RollingPointPairList of capacity 10000 keeps only the newest 10000 points and drops
      ' older ones as new points arrive.
      zg0RollingPointPairList = New ZedGraph.RollingPointPairList(10000)
      zg0LineItem = zg0Pane.AddCurve("Input", zg0RollingPointPairList, System.Drawing.Color.Blue, ZedGraph.SymbolType.None)

      ' zg1 - rf viewer
      zg1Pane = zg1.GraphPane
      zg1Pane.Title.Text = "Frequency Sweep"
      zg1Pane.XAxis.Title.Text = "Frequency [MHz]"
      zg1Pane.YAxis.Title.Text = "Optical Power [mW]"
      zg1Pane.XAxis.MajorGrid.IsVisible = True
      zg1Pane.YAxis.MinorGrid.IsVisible = True
      zg1Pane.YAxis.Scale.Max = 1.1
      zg1Pane.YAxis.Scale.Min = -0.1

      zg1RollingPointPairList = New ZedGraph.RollingPointPairList(10000)
      zg1LineItem = zg1Pane.AddCurve("Input", zg1RollingPointPairList, System.Drawing.Color.Blue, ZedGraph.SymbolType.None)

      ' zg2
      zg2Pane = zg2.GraphPane
      zg2Pane.Title.Text = "Amplitude Sweep"
      zg2Pane.XAxis.Title.Text = "Amplitude"
      zg2Pane.YAxis.Title.Text = "Optical Power [mW]"
      zg2Pane.XAxis.MajorGrid.IsVisible = True
      zg2Pane.YAxis.MinorGrid.IsVisible = True
      zg2Pane.YAxis.Scale.Max = 1.1
      zg2Pane.YAxis.Scale.Min = -0.1

      zg2RollingPointPairList = New ZedGraph.RollingPointPairList(10000)
      zg2LineItem = zg2Pane.AddCurve("Input", zg2RollingPointPairList, System.Drawing.Color.Blue, ZedGraph.SymbolType.None)

      ' zg3 - data logger
      zg3Pane = zg3.GraphPane
      zg3Pane.Title.Text = "Data Logger"
      zg3Pane.XAxis.Title.Text = "Time [m]"
      zg3Pane.YAxis.Title.Text = "Optical Power [mW]"
      ' These starting scale values are replaced by btnStartDataLogger_Click on each run.
      zg3Pane.XAxis.Scale.MinorStep = 24
      zg3Pane.XAxis.Scale.MajorStep = 5
      zg3Pane.XAxis.Scale.Max = 30
      zg3Pane.XAxis.Scale.Min = 0
      zg3Pane.XAxis.MajorGrid.IsVisible = True
      zg3Pane.YAxis.MinorGrid.IsVisible = True
      zg3Pane.YAxis.Scale.Max = 1.1
      zg3Pane.YAxis.Scale.Min = -0.1

      ' Only the lists are created here. Curves are added per checked channel when a run starts,
      ' which depends on all eight lists already existing.
      For i = 0 To 7
        zg3RollingPointPairList(i) = New ZedGraph.RollingPointPairList(10000)
      Next i

      ' zg4 - fft
      zg4Pane = zg4.GraphPane
      zg4Pane.Title.Text = "FFT"
      zg4Pane.XAxis.Title.Text = "Frequency [Hz]"
      zg4Pane.YAxis.Title.Text = "Amplitude [dB]"
      zg4Pane.XAxis.MajorGrid.IsVisible = True
      ' The FFT X axis scales itself to the data. Y auto-scaling is turned off, and no Y limits
      ' are set here.
      zg4Pane.XAxis.Scale.MaxAuto = True
      zg4Pane.XAxis.Scale.MinAuto = True
      zg4Pane.YAxis.MinorGrid.IsVisible = True
      zg4Pane.YAxis.Scale.MinAuto = False
      zg4Pane.YAxis.Scale.MaxAuto = False

      ' zg5 - experimental signal
      zg5Pane = zg5.GraphPane
      zg5Pane.Title.Text = "Full Amplitude Sweep"
      zg5Pane.XAxis.Title.Text = "Amplitude"
      zg5Pane.YAxis.Title.Text = "Optical Power [mW]"
      zg5Pane.XAxis.MajorGrid.IsVisible = True
      zg5Pane.YAxis.MinorGrid.IsVisible = True
      zg5Pane.YAxis.Scale.Max = 1.1
      zg5Pane.YAxis.Scale.Min = -0.1

      zg5RollingPointPairList = New ZedGraph.RollingPointPairList(10000)
      zg5LineItem = zg5Pane.AddCurve("Input", zg5RollingPointPairList, System.Drawing.Color.Blue, ZedGraph.SymbolType.None)

      ' COLOR PICTURE BOXES
      picChannel1Wavelength.BackColor = ConvertLambda2RGB(numChannel1Wavelength.Value)
      picChannel2Wavelength.BackColor = ConvertLambda2RGB(numChannel2Wavelength.Value)
      picChannel3Wavelength.BackColor = ConvertLambda2RGB(numChannel3Wavelength.Value)
      picChannel4Wavelength.BackColor = ConvertLambda2RGB(numChannel4Wavelength.Value)
      picChannel5Wavelength.BackColor = ConvertLambda2RGB(numChannel5Wavelength.Value)
      picChannel6Wavelength.BackColor = ConvertLambda2RGB(numChannel6Wavelength.Value)
      picChannel7Wavelength.BackColor = ConvertLambda2RGB(numChannel7Wavelength.Value)
      picChannel8Wavelength.BackColor = ConvertLambda2RGB(numChannel8Wavelength.Value)

      ' start timer
      tmrFlash.Enabled = True

      ' set global variable
      blnReady = True

      ' Called directly because the earlier SelectedIndexChanged skipped scaling while blnReady
      ' was still False.
      ScaleZedGraphAxes()

      AvertControlFocus()

    Catch ex As Exception

      MsgBox(ex.Message & vbNewLine & ex.StackTrace)

    End Try

  End Sub

End Class
