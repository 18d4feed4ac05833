Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.zg1 = New ZedGraph.ZedGraphControl
        Me.lstStatus = New System.Windows.Forms.ListBox
        Me.lblStatus = New dragonGL.dragonGL
        Me.serialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.txtCommand = New System.Windows.Forms.TextBox
        Me.tmrFrequencySweep = New System.Windows.Forms.Timer(Me.components)
        Me.numFrequencySweepStart = New System.Windows.Forms.NumericUpDown
        Me.numFrequencySweepStop = New System.Windows.Forms.NumericUpDown
        Me.lblFrequencySweepStart = New dragonGL.dragonGL
        Me.lblFrequencySweepStop = New dragonGL.dragonGL
        Me.lblFrequencySweep = New dragonGL.dragonGL
        Me.lblAmplitudeSweep = New dragonGL.dragonGL
        Me.lblAmplitudeSweepStop = New dragonGL.dragonGL
        Me.lblAmplitudeSweepStart = New dragonGL.dragonGL
        Me.numAmplitudeSweepStop = New System.Windows.Forms.NumericUpDown
        Me.numAmplitudeSweepStart = New System.Windows.Forms.NumericUpDown
        Me.btnStartFrequencySweep = New dragonGB.dragonGB
        Me.btnStartAmplitudeSweep = New dragonGB.dragonGB
        Me.tmrAmplitudeSweep = New System.Windows.Forms.Timer(Me.components)
        Me.lblFrequencyDelta = New dragonGL.dragonGL
        Me.numFrequencyDelta = New System.Windows.Forms.NumericUpDown
        Me.lblAmplitudeDelta = New dragonGL.dragonGL
        Me.numAmplitudeDelta = New System.Windows.Forms.NumericUpDown
        Me.zg2 = New ZedGraph.ZedGraphControl
        Me.lblDevice = New dragonGL.dragonGL
        Me.cboDevice = New System.Windows.Forms.ComboBox
        Me.lblUSBComPort = New dragonGL.dragonGL
        Me.numUSBComPort = New System.Windows.Forms.NumericUpDown
        Me.lstTimerEvents = New System.Windows.Forms.ListBox
        Me.lblTimerEvents = New dragonGL.dragonGL
        Me.picSchematic = New System.Windows.Forms.PictureBox
        Me.zg0 = New ZedGraph.ZedGraphControl
        Me.btnStartFullFrequencySweep = New dragonGB.dragonGB
        Me.tmrFullFrequencySweep = New System.Windows.Forms.Timer(Me.components)
        Me.zg3 = New ZedGraph.ZedGraphControl
        Me.lblChannel1 = New dragonGL.dragonGL
        Me.lblAmplitude = New dragonGL.dragonGL
        Me.lblFrequency = New dragonGL.dragonGL
        Me.lblChannel2 = New dragonGL.dragonGL
        Me.lblChannel3 = New dragonGL.dragonGL
        Me.lblChannel4 = New dragonGL.dragonGL
        Me.lblChannel5 = New dragonGL.dragonGL
        Me.lblChannel6 = New dragonGL.dragonGL
        Me.lblChannel7 = New dragonGL.dragonGL
        Me.lblChannel8 = New dragonGL.dragonGL
        Me.grpCurrentSettings = New System.Windows.Forms.GroupBox
        Me.pnlLink = New System.Windows.Forms.Panel
        Me.pnlDataLogger = New System.Windows.Forms.Panel
        Me.numDataLoggerDuration = New System.Windows.Forms.NumericUpDown
        Me.lblDataLoggerDuration = New dragonGL.dragonGL
        Me.numTimePerLine = New System.Windows.Forms.NumericUpDown
        Me.lblTimePerLine = New dragonGL.dragonGL
        Me.btnStartDataLogger = New dragonGB.dragonGB
        Me.pnlLog = New System.Windows.Forms.Panel
        Me.lblLog = New dragonGL.dragonGL
        Me.chkLogChannel1 = New System.Windows.Forms.CheckBox
        Me.chkLogChannel8 = New System.Windows.Forms.CheckBox
        Me.chkLogChannel7 = New System.Windows.Forms.CheckBox
        Me.chkLogChannel2 = New System.Windows.Forms.CheckBox
        Me.chkLogChannel6 = New System.Windows.Forms.CheckBox
        Me.chkLogChannel5 = New System.Windows.Forms.CheckBox
        Me.chkLogChannel3 = New System.Windows.Forms.CheckBox
        Me.chkLogChannel4 = New System.Windows.Forms.CheckBox
        Me.picChannel8Wavelength = New System.Windows.Forms.PictureBox
        Me.numChannel8Wavelength = New System.Windows.Forms.NumericUpDown
        Me.txtChannel8State = New System.Windows.Forms.TextBox
        Me.txtChannel7State = New System.Windows.Forms.TextBox
        Me.txtChannel6State = New System.Windows.Forms.TextBox
        Me.txtChannel5State = New System.Windows.Forms.TextBox
        Me.txtChannel4State = New System.Windows.Forms.TextBox
        Me.txtChannel3State = New System.Windows.Forms.TextBox
        Me.txtChannel2State = New System.Windows.Forms.TextBox
        Me.txtChannel1State = New System.Windows.Forms.TextBox
        Me.txtChannel8Amplitude = New System.Windows.Forms.TextBox
        Me.txtChannel7Amplitude = New System.Windows.Forms.TextBox
        Me.txtChannel6Amplitude = New System.Windows.Forms.TextBox
        Me.txtChannel5Amplitude = New System.Windows.Forms.TextBox
        Me.txtChannel4Amplitude = New System.Windows.Forms.TextBox
        Me.txtChannel3Amplitude = New System.Windows.Forms.TextBox
        Me.txtChannel2Amplitude = New System.Windows.Forms.TextBox
        Me.txtChannel1Amplitude = New System.Windows.Forms.TextBox
        Me.txtChannel8Frequency = New System.Windows.Forms.TextBox
        Me.txtChannel7Frequency = New System.Windows.Forms.TextBox
        Me.txtChannel6Frequency = New System.Windows.Forms.TextBox
        Me.txtChannel5Frequency = New System.Windows.Forms.TextBox
        Me.txtChannel4Frequency = New System.Windows.Forms.TextBox
        Me.txtChannel3Frequency = New System.Windows.Forms.TextBox
        Me.txtChannel2Frequency = New System.Windows.Forms.TextBox
        Me.txtChannel1Frequency = New System.Windows.Forms.TextBox
        Me.lblState = New dragonGL.dragonGL
        Me.picChannel7Wavelength = New System.Windows.Forms.PictureBox
        Me.picChannel6Wavelength = New System.Windows.Forms.PictureBox
        Me.picChannel5Wavelength = New System.Windows.Forms.PictureBox
        Me.picChannel4Wavelength = New System.Windows.Forms.PictureBox
        Me.picChannel3Wavelength = New System.Windows.Forms.PictureBox
        Me.picChannel2Wavelength = New System.Windows.Forms.PictureBox
        Me.picChannel1Wavelength = New System.Windows.Forms.PictureBox
        Me.numChannel2Wavelength = New System.Windows.Forms.NumericUpDown
        Me.numChannel3Wavelength = New System.Windows.Forms.NumericUpDown
        Me.numChannel7Wavelength = New System.Windows.Forms.NumericUpDown
        Me.numChannel4Wavelength = New System.Windows.Forms.NumericUpDown
        Me.numChannel6Wavelength = New System.Windows.Forms.NumericUpDown
        Me.numChannel5Wavelength = New System.Windows.Forms.NumericUpDown
        Me.numChannel1Wavelength = New System.Windows.Forms.NumericUpDown
        Me.lblLaserWavelength = New dragonGL.dragonGL
        Me.grpOnOffMod = New System.Windows.Forms.GroupBox
        Me.btnChannel8Mod = New dragonGB.dragonGB
        Me.btnChannel1On = New dragonGB.dragonGB
        Me.btnChannel8Off = New dragonGB.dragonGB
        Me.btnChannel1Off = New dragonGB.dragonGB
        Me.btnChannel8On = New dragonGB.dragonGB
        Me.btnChannel1Mod = New dragonGB.dragonGB
        Me.btnChannel7Mod = New dragonGB.dragonGB
        Me.btnChannel2On = New dragonGB.dragonGB
        Me.btnChannel7Off = New dragonGB.dragonGB
        Me.btnChannel2Off = New dragonGB.dragonGB
        Me.btnChannel7On = New dragonGB.dragonGB
        Me.btnChannel2Mod = New dragonGB.dragonGB
        Me.btnChannel6Mod = New dragonGB.dragonGB
        Me.btnChannel3On = New dragonGB.dragonGB
        Me.btnChannel6Off = New dragonGB.dragonGB
        Me.btnChannel3Off = New dragonGB.dragonGB
        Me.btnChannel6On = New dragonGB.dragonGB
        Me.btnChannel3Mod = New dragonGB.dragonGB
        Me.btnChannel5Mod = New dragonGB.dragonGB
        Me.btnChannel4On = New dragonGB.dragonGB
        Me.btnChannel5Off = New dragonGB.dragonGB
        Me.btnChannel4Off = New dragonGB.dragonGB
        Me.btnChannel5On = New dragonGB.dragonGB
        Me.btnChannel4Mod = New dragonGB.dragonGB
        Me.lblXAxisType = New dragonGL.dragonGL
        Me.rboXAxisTypeLog = New System.Windows.Forms.RadioButton
        Me.rboXAxisTypeLinear = New System.Windows.Forms.RadioButton
        Me.lblSamplingRateFFT = New dragonGL.dragonGL
        Me.btnFFTContinuous = New dragonGB.dragonGB
        Me.numSamplingRateFFT = New System.Windows.Forms.NumericUpDown
        Me.lblNumSamplesFFT = New dragonGL.dragonGL
        Me.numNumSamplesFFT = New System.Windows.Forms.NumericUpDown
        Me.numPowerScalingFactor = New System.Windows.Forms.NumericUpDown
        Me.lblPowerScalingFactor = New dragonGL.dragonGL
        Me.lblTechnician = New dragonGL.dragonGL
        Me.lblSerialNumber = New dragonGL.dragonGL
        Me.txtTechnician = New System.Windows.Forms.TextBox
        Me.lblDate = New dragonGL.dragonGL
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.btnImportSettingsFromFile = New dragonGB.dragonGB
        Me.btnExportSettingsToFile = New dragonGB.dragonGB
        Me.btnImportSettingsFromDriver = New dragonGB.dragonGB
        Me.grpConfiguration = New System.Windows.Forms.GroupBox
        Me.cboInputSource = New System.Windows.Forms.ComboBox
        Me.lblInputSource = New dragonGL.dragonGL
        Me.grpFrequencyAmplitudeSweep = New System.Windows.Forms.GroupBox
        Me.btnStartFullAmplitudeSweep = New dragonGB.dragonGB
        Me.chkUseMidscaleAmplitude = New System.Windows.Forms.CheckBox
        Me.tmrDataLoggerDuration = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFlash = New System.Windows.Forms.Timer(Me.components)
        Me.lblCommand = New dragonGL.dragonGL
        Me.conMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.zg4 = New ZedGraph.ZedGraphControl
        Me.lblFFTPeaks = New dragonGL.dragonGL
        Me.lstFFTPeaks = New System.Windows.Forms.ListBox
        Me.tmrFullAmplitudeSweep = New System.Windows.Forms.Timer(Me.components)
        Me.grpFFT = New System.Windows.Forms.GroupBox
        Me.btnRINTest = New dragonGB.dragonGB
        Me.btnFFTSingleShot = New dragonGB.dragonGB
        Me.lblFFTMode = New dragonGL.dragonGL
        Me.grpFFTMode = New System.Windows.Forms.GroupBox
        Me.rboFFT = New System.Windows.Forms.RadioButton
        Me.rboRIN = New System.Windows.Forms.RadioButton
        Me.grpXAxisType = New System.Windows.Forms.GroupBox
        Me.zg5 = New ZedGraph.ZedGraphControl
        CType(Me.numFrequencySweepStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFrequencySweepStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAmplitudeSweepStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAmplitudeSweepStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFrequencyDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAmplitudeDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUSBComPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSchematic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCurrentSettings.SuspendLayout()
        Me.pnlDataLogger.SuspendLayout()
        CType(Me.numDataLoggerDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTimePerLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLog.SuspendLayout()
        CType(Me.picChannel8Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numChannel8Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picChannel7Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picChannel6Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picChannel5Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picChannel4Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picChannel3Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picChannel2Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picChannel1Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numChannel2Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numChannel3Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numChannel7Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numChannel4Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numChannel6Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numChannel5Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numChannel1Wavelength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOnOffMod.SuspendLayout()
        CType(Me.numSamplingRateFFT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNumSamplesFFT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPowerScalingFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpConfiguration.SuspendLayout()
        Me.grpFrequencyAmplitudeSweep.SuspendLayout()
        Me.grpFFT.SuspendLayout()
        Me.grpFFTMode.SuspendLayout()
        Me.grpXAxisType.SuspendLayout()
        Me.SuspendLayout()
        '
        'zg1
        '
        Me.zg1.Location = New System.Drawing.Point(528, 344)
        Me.zg1.Name = "zg1"
        Me.zg1.ScrollGrace = 0
        Me.zg1.ScrollMaxX = 0
        Me.zg1.ScrollMaxY = 0
        Me.zg1.ScrollMaxY2 = 0
        Me.zg1.ScrollMinX = 0
        Me.zg1.ScrollMinY = 0
        Me.zg1.ScrollMinY2 = 0
        Me.zg1.Size = New System.Drawing.Size(470, 340)
        Me.zg1.TabIndex = 0
        '
        'lstStatus
        '
        Me.lstStatus.FormattingEnabled = True
        Me.lstStatus.Location = New System.Drawing.Point(2, 28)
        Me.lstStatus.Name = "lstStatus"
        Me.lstStatus.Size = New System.Drawing.Size(520, 82)
        Me.lstStatus.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblStatus.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblStatus.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblStatus.LabelText = "Status"
        Me.lblStatus.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatus.Location = New System.Drawing.Point(2, 3)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(520, 24)
        Me.lblStatus.TabIndex = 2
        '
        'serialPort
        '
        '
        'txtCommand
        '
        Me.txtCommand.Location = New System.Drawing.Point(152, 114)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(370, 20)
        Me.txtCommand.TabIndex = 3
        '
        'tmrFrequencySweep
        '
        Me.tmrFrequencySweep.Interval = 250
        '
        'numFrequencySweepStart
        '
        Me.numFrequencySweepStart.DecimalPlaces = 3
        Me.numFrequencySweepStart.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.numFrequencySweepStart.Location = New System.Drawing.Point(6, 66)
        Me.numFrequencySweepStart.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.numFrequencySweepStart.Minimum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numFrequencySweepStart.Name = "numFrequencySweepStart"
        Me.numFrequencySweepStart.Size = New System.Drawing.Size(120, 20)
        Me.numFrequencySweepStart.TabIndex = 5
        Me.numFrequencySweepStart.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'numFrequencySweepStop
        '
        Me.numFrequencySweepStop.DecimalPlaces = 3
        Me.numFrequencySweepStop.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.numFrequencySweepStop.Location = New System.Drawing.Point(6, 109)
        Me.numFrequencySweepStop.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.numFrequencySweepStop.Minimum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numFrequencySweepStop.Name = "numFrequencySweepStop"
        Me.numFrequencySweepStop.Size = New System.Drawing.Size(120, 20)
        Me.numFrequencySweepStop.TabIndex = 6
        Me.numFrequencySweepStop.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'lblFrequencySweepStart
        '
        Me.lblFrequencySweepStart.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFrequencySweepStart.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblFrequencySweepStart.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblFrequencySweepStart.LabelText = "Frequency Start [MHz]"
        Me.lblFrequencySweepStart.LabelTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.lblFrequencySweepStart.Location = New System.Drawing.Point(6, 49)
        Me.lblFrequencySweepStart.Name = "lblFrequencySweepStart"
        Me.lblFrequencySweepStart.Size = New System.Drawing.Size(120, 16)
        Me.lblFrequencySweepStart.TabIndex = 7
        '
        'lblFrequencySweepStop
        '
        Me.lblFrequencySweepStop.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFrequencySweepStop.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblFrequencySweepStop.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblFrequencySweepStop.LabelText = "Frequency Stop [MHz]"
        Me.lblFrequencySweepStop.LabelTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.lblFrequencySweepStop.Location = New System.Drawing.Point(6, 92)
        Me.lblFrequencySweepStop.Name = "lblFrequencySweepStop"
        Me.lblFrequencySweepStop.Size = New System.Drawing.Size(120, 16)
        Me.lblFrequencySweepStop.TabIndex = 8
        '
        'lblFrequencySweep
        '
        Me.lblFrequencySweep.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFrequencySweep.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblFrequencySweep.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblFrequencySweep.LabelText = "Frequency Sweep"
        Me.lblFrequencySweep.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFrequencySweep.Location = New System.Drawing.Point(6, 19)
        Me.lblFrequencySweep.Name = "lblFrequencySweep"
        Me.lblFrequencySweep.Size = New System.Drawing.Size(120, 24)
        Me.lblFrequencySweep.TabIndex = 9
        '
        'lblAmplitudeSweep
        '
        Me.lblAmplitudeSweep.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAmplitudeSweep.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblAmplitudeSweep.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblAmplitudeSweep.LabelText = "Amplitude Sweep"
        Me.lblAmplitudeSweep.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAmplitudeSweep.Location = New System.Drawing.Point(132, 19)
        Me.lblAmplitudeSweep.Name = "lblAmplitudeSweep"
        Me.lblAmplitudeSweep.Size = New System.Drawing.Size(120, 24)
        Me.lblAmplitudeSweep.TabIndex = 14
        '
        'lblAmplitudeSweepStop
        '
        Me.lblAmplitudeSweepStop.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAmplitudeSweepStop.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblAmplitudeSweepStop.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblAmplitudeSweepStop.LabelText = "Amplitude Stop"
        Me.lblAmplitudeSweepStop.LabelTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.lblAmplitudeSweepStop.Location = New System.Drawing.Point(132, 92)
        Me.lblAmplitudeSweepStop.Name = "lblAmplitudeSweepStop"
        Me.lblAmplitudeSweepStop.Size = New System.Drawing.Size(120, 16)
        Me.lblAmplitudeSweepStop.TabIndex = 13
        '
        'lblAmplitudeSweepStart
        '
        Me.lblAmplitudeSweepStart.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAmplitudeSweepStart.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblAmplitudeSweepStart.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblAmplitudeSweepStart.LabelText = "Amplitude Start"
        Me.lblAmplitudeSweepStart.LabelTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.lblAmplitudeSweepStart.Location = New System.Drawing.Point(132, 49)
        Me.lblAmplitudeSweepStart.Name = "lblAmplitudeSweepStart"
        Me.lblAmplitudeSweepStart.Size = New System.Drawing.Size(120, 16)
        Me.lblAmplitudeSweepStart.TabIndex = 12
        '
        'numAmplitudeSweepStop
        '
        Me.numAmplitudeSweepStop.Location = New System.Drawing.Point(132, 109)
        Me.numAmplitudeSweepStop.Maximum = New Decimal(New Integer() {1023, 0, 0, 0})
        Me.numAmplitudeSweepStop.Name = "numAmplitudeSweepStop"
        Me.numAmplitudeSweepStop.Size = New System.Drawing.Size(120, 20)
        Me.numAmplitudeSweepStop.TabIndex = 11
        Me.numAmplitudeSweepStop.Value = New Decimal(New Integer() {1023, 0, 0, 0})
        '
        'numAmplitudeSweepStart
        '
        Me.numAmplitudeSweepStart.Location = New System.Drawing.Point(132, 66)
        Me.numAmplitudeSweepStart.Maximum = New Decimal(New Integer() {1023, 0, 0, 0})
        Me.numAmplitudeSweepStart.Name = "numAmplitudeSweepStart"
        Me.numAmplitudeSweepStart.Size = New System.Drawing.Size(120, 20)
        Me.numAmplitudeSweepStart.TabIndex = 10
        '
        'btnStartFrequencySweep
        '
        Me.btnStartFrequencySweep.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnStartFrequencySweep.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnStartFrequencySweep.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnStartFrequencySweep.ButtonImage = Nothing
        Me.btnStartFrequencySweep.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStartFrequencySweep.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnStartFrequencySweep.ButtonStateLock = False
        Me.btnStartFrequencySweep.ButtonText = "Start Frequency Sweep"
        Me.btnStartFrequencySweep.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStartFrequencySweep.Location = New System.Drawing.Point(6, 214)
        Me.btnStartFrequencySweep.Name = "btnStartFrequencySweep"
        Me.btnStartFrequencySweep.Size = New System.Drawing.Size(120, 24)
        Me.btnStartFrequencySweep.TabIndex = 15
        '
        'btnStartAmplitudeSweep
        '
        Me.btnStartAmplitudeSweep.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnStartAmplitudeSweep.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnStartAmplitudeSweep.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnStartAmplitudeSweep.ButtonImage = Nothing
        Me.btnStartAmplitudeSweep.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStartAmplitudeSweep.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnStartAmplitudeSweep.ButtonStateLock = False
        Me.btnStartAmplitudeSweep.ButtonText = "Start Amplitude Sweep"
        Me.btnStartAmplitudeSweep.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStartAmplitudeSweep.Location = New System.Drawing.Point(132, 214)
        Me.btnStartAmplitudeSweep.Name = "btnStartAmplitudeSweep"
        Me.btnStartAmplitudeSweep.Size = New System.Drawing.Size(120, 24)
        Me.btnStartAmplitudeSweep.TabIndex = 16
        '
        'tmrAmplitudeSweep
        '
        Me.tmrAmplitudeSweep.Interval = 250
        '
        'lblFrequencyDelta
        '
        Me.lblFrequencyDelta.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFrequencyDelta.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblFrequencyDelta.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblFrequencyDelta.LabelText = "Frequency Delta [MHz]"
        Me.lblFrequencyDelta.LabelTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.lblFrequencyDelta.Location = New System.Drawing.Point(6, 135)
        Me.lblFrequencyDelta.Name = "lblFrequencyDelta"
        Me.lblFrequencyDelta.Size = New System.Drawing.Size(120, 16)
        Me.lblFrequencyDelta.TabIndex = 18
        '
        'numFrequencyDelta
        '
        Me.numFrequencyDelta.DecimalPlaces = 3
        Me.numFrequencyDelta.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.numFrequencyDelta.Location = New System.Drawing.Point(6, 152)
        Me.numFrequencyDelta.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numFrequencyDelta.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.numFrequencyDelta.Name = "numFrequencyDelta"
        Me.numFrequencyDelta.Size = New System.Drawing.Size(120, 20)
        Me.numFrequencyDelta.TabIndex = 17
        Me.numFrequencyDelta.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'lblAmplitudeDelta
        '
        Me.lblAmplitudeDelta.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAmplitudeDelta.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblAmplitudeDelta.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblAmplitudeDelta.LabelText = "Amplitude Delta"
        Me.lblAmplitudeDelta.LabelTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.lblAmplitudeDelta.Location = New System.Drawing.Point(132, 135)
        Me.lblAmplitudeDelta.Name = "lblAmplitudeDelta"
        Me.lblAmplitudeDelta.Size = New System.Drawing.Size(120, 16)
        Me.lblAmplitudeDelta.TabIndex = 20
        '
        'numAmplitudeDelta
        '
        Me.numAmplitudeDelta.Location = New System.Drawing.Point(132, 152)
        Me.numAmplitudeDelta.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numAmplitudeDelta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numAmplitudeDelta.Name = "numAmplitudeDelta"
        Me.numAmplitudeDelta.Size = New System.Drawing.Size(120, 20)
        Me.numAmplitudeDelta.TabIndex = 19
        Me.numAmplitudeDelta.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'zg2
        '
        Me.zg2.Location = New System.Drawing.Point(1003, 344)
        Me.zg2.Name = "zg2"
        Me.zg2.ScrollGrace = 0
        Me.zg2.ScrollMaxX = 0
        Me.zg2.ScrollMaxY = 0
        Me.zg2.ScrollMaxY2 = 0
        Me.zg2.ScrollMinX = 0
        Me.zg2.ScrollMinY = 0
        Me.zg2.ScrollMinY2 = 0
        Me.zg2.Size = New System.Drawing.Size(470, 340)
        Me.zg2.TabIndex = 22
        '
        'lblDevice
        '
        Me.lblDevice.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDevice.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblDevice.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblDevice.LabelText = "PCI-6052E Device"
        Me.lblDevice.LabelTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.lblDevice.Location = New System.Drawing.Point(6, 19)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(100, 16)
        Me.lblDevice.TabIndex = 24
        '
        'cboDevice
        '
        Me.cboDevice.FormattingEnabled = True
        Me.cboDevice.Items.AddRange(New Object() {"Dev1", "Dev2", "Dev3", "Dev4", "Dev5", "Dev6", "Dev7", "Dev8"})
        Me.cboDevice.Location = New System.Drawing.Point(6, 36)
        Me.cboDevice.Name = "cboDevice"
        Me.cboDevice.Size = New System.Drawing.Size(100, 21)
        Me.cboDevice.TabIndex = 30
        '
        'lblUSBComPort
        '
        Me.lblUSBComPort.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblUSBComPort.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblUSBComPort.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblUSBComPort.LabelText = "USB Com Port"
        Me.lblUSBComPort.LabelTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.lblUSBComPort.Location = New System.Drawing.Point(6, 63)
        Me.lblUSBComPort.Name = "lblUSBComPort"
        Me.lblUSBComPort.Size = New System.Drawing.Size(100, 16)
        Me.lblUSBComPort.TabIndex = 32
        '
        'numUSBComPort
        '
        Me.numUSBComPort.Location = New System.Drawing.Point(6, 80)
        Me.numUSBComPort.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.numUSBComPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUSBComPort.Name = "numUSBComPort"
        Me.numUSBComPort.Size = New System.Drawing.Size(100, 20)
        Me.numUSBComPort.TabIndex = 33
        Me.numUSBComPort.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lstTimerEvents
        '
        Me.lstTimerEvents.FormattingEnabled = True
        Me.lstTimerEvents.IntegralHeight = False
        Me.lstTimerEvents.Location = New System.Drawing.Point(1479, 28)
        Me.lstTimerEvents.Name = "lstTimerEvents"
        Me.lstTimerEvents.Size = New System.Drawing.Size(183, 656)
        Me.lstTimerEvents.TabIndex = 34
        '
        'lblTimerEvents
        '
        Me.lblTimerEvents.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblTimerEvents.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblTimerEvents.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblTimerEvents.LabelText = "Timer Events (right-click to send)"
        Me.lblTimerEvents.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTimerEvents.Location = New System.Drawing.Point(1479, 3)
        Me.lblTimerEvents.Name = "lblTimerEvents"
        Me.lblTimerEvents.Size = New System.Drawing.Size(183, 24)
        Me.lblTimerEvents.TabIndex = 35
        '
        'picSchematic
        '
        Me.picSchematic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSchematic.Image = My.Resources.Resources.schematic
        Me.picSchematic.Location = New System.Drawing.Point(2, 799)
        Me.picSchematic.Name = "picSchematic"
        Me.picSchematic.Size = New System.Drawing.Size(520, 221)
        Me.picSchematic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSchematic.TabIndex = 36
        Me.picSchematic.TabStop = False
        '
        'zg0
        '
        Me.zg0.Location = New System.Drawing.Point(528, 3)
        Me.zg0.Name = "zg0"
        Me.zg0.ScrollGrace = 0
        Me.zg0.ScrollMaxX = 0
        Me.zg0.ScrollMaxY = 0
        Me.zg0.ScrollMaxY2 = 0
        Me.zg0.ScrollMinX = 0
        Me.zg0.ScrollMinY = 0
        Me.zg0.ScrollMinY2 = 0
        Me.zg0.Size = New System.Drawing.Size(470, 340)
        Me.zg0.TabIndex = 37
        '
        'btnStartFullFrequencySweep
        '
        Me.btnStartFullFrequencySweep.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnStartFullFrequencySweep.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnStartFullFrequencySweep.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnStartFullFrequencySweep.ButtonImage = Nothing
        Me.btnStartFullFrequencySweep.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStartFullFrequencySweep.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnStartFullFrequencySweep.ButtonStateLock = False
        Me.btnStartFullFrequencySweep.ButtonText = "Start Full Frequency Sweep"
        Me.btnStartFullFrequencySweep.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStartFullFrequencySweep.Location = New System.Drawing.Point(6, 178)
        Me.btnStartFullFrequencySweep.Name = "btnStartFullFrequencySweep"
        Me.btnStartFullFrequencySweep.Size = New System.Drawing.Size(120, 32)
        Me.btnStartFullFrequencySweep.TabIndex = 38
        '
        'tmrFullFrequencySweep
        '
        Me.tmrFullFrequencySweep.Interval = 250
        '
        'zg3
        '
        Me.zg3.Location = New System.Drawing.Point(528, 685)
        Me.zg3.Name = "zg3"
        Me.zg3.ScrollGrace = 0
        Me.zg3.ScrollMaxX = 0
        Me.zg3.ScrollMaxY = 0
        Me.zg3.ScrollMaxY2 = 0
        Me.zg3.ScrollMinX = 0
        Me.zg3.ScrollMinY = 0
        Me.zg3.ScrollMinY2 = 0
        Me.zg3.Size = New System.Drawing.Size(470, 335)
        Me.zg3.TabIndex = 39
        '
        'lblChannel1
        '
        Me.lblChannel1.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblChannel1.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblChannel1.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblChannel1.LabelText = "Channel 1"
        Me.lblChannel1.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblChannel1.Location = New System.Drawing.Point(6, 44)
        Me.lblChannel1.Name = "lblChannel1"
        Me.lblChannel1.Size = New System.Drawing.Size(58, 20)
        Me.lblChannel1.TabIndex = 40
        '
        'lblAmplitude
        '
        Me.lblAmplitude.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAmplitude.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblAmplitude.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblAmplitude.LabelText = "Amplitude"
        Me.lblAmplitude.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAmplitude.Location = New System.Drawing.Point(166, 19)
        Me.lblAmplitude.Name = "lblAmplitude"
        Me.lblAmplitude.Size = New System.Drawing.Size(57, 24)
        Me.lblAmplitude.TabIndex = 44
        '
        'lblFrequency
        '
        Me.lblFrequency.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFrequency.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblFrequency.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblFrequency.LabelText = "Frequency [MHz]"
        Me.lblFrequency.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFrequency.Location = New System.Drawing.Point(68, 19)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(92, 24)
        Me.lblFrequency.TabIndex = 81
        '
        'lblChannel2
        '
        Me.lblChannel2.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblChannel2.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblChannel2.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblChannel2.LabelText = "Channel 2"
        Me.lblChannel2.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblChannel2.Location = New System.Drawing.Point(6, 70)
        Me.lblChannel2.Name = "lblChannel2"
        Me.lblChannel2.Size = New System.Drawing.Size(58, 20)
        Me.lblChannel2.TabIndex = 82
        '
        'lblChannel3
        '
        Me.lblChannel3.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblChannel3.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblChannel3.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblChannel3.LabelText = "Channel 3"
        Me.lblChannel3.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblChannel3.Location = New System.Drawing.Point(6, 96)
        Me.lblChannel3.Name = "lblChannel3"
        Me.lblChannel3.Size = New System.Drawing.Size(58, 20)
        Me.lblChannel3.TabIndex = 83
        '
        'lblChannel4
        '
        Me.lblChannel4.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblChannel4.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblChannel4.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblChannel4.LabelText = "Channel 4"
        Me.lblChannel4.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblChannel4.Location = New System.Drawing.Point(6, 122)
        Me.lblChannel4.Name = "lblChannel4"
        Me.lblChannel4.Size = New System.Drawing.Size(58, 20)
        Me.lblChannel4.TabIndex = 84
        '
        'lblChannel5
        '
        Me.lblChannel5.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblChannel5.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblChannel5.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblChannel5.LabelText = "Channel 5"
        Me.lblChannel5.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblChannel5.Location = New System.Drawing.Point(6, 148)
        Me.lblChannel5.Name = "lblChannel5"
        Me.lblChannel5.Size = New System.Drawing.Size(58, 20)
        Me.lblChannel5.TabIndex = 85
        '
        'lblChannel6
        '
        Me.lblChannel6.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblChannel6.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblChannel6.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblChannel6.LabelText = "Channel 6"
        Me.lblChannel6.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblChannel6.Location = New System.Drawing.Point(6, 174)
        Me.lblChannel6.Name = "lblChannel6"
        Me.lblChannel6.Size = New System.Drawing.Size(58, 20)
        Me.lblChannel6.TabIndex = 86
        '
        'lblChannel7
        '
        Me.lblChannel7.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblChannel7.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblChannel7.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblChannel7.LabelText = "Channel 7"
        Me.lblChannel7.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblChannel7.Location = New System.Drawing.Point(6, 200)
        Me.lblChannel7.Name = "lblChannel7"
        Me.lblChannel7.Size = New System.Drawing.Size(58, 20)
        Me.lblChannel7.TabIndex = 87
        '
        'lblChannel8
        '
        Me.lblChannel8.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblChannel8.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblChannel8.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblChannel8.LabelText = "Channel 8"
        Me.lblChannel8.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblChannel8.Location = New System.Drawing.Point(6, 226)
        Me.lblChannel8.Name = "lblChannel8"
        Me.lblChannel8.Size = New System.Drawing.Size(58, 20)
        Me.lblChannel8.TabIndex = 88
        '
        'grpCurrentSettings
        '
        Me.grpCurrentSettings.Controls.Add(Me.pnlLink)
        Me.grpCurrentSettings.Controls.Add(Me.pnlDataLogger)
        Me.grpCurrentSettings.Controls.Add(Me.pnlLog)
        Me.grpCurrentSettings.Controls.Add(Me.picChannel8Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.numChannel8Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel8State)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel7State)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel6State)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel5State)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel4State)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel3State)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel2State)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel1State)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel8Amplitude)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel7Amplitude)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel6Amplitude)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel5Amplitude)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel4Amplitude)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel3Amplitude)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel2Amplitude)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel1Amplitude)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel8Frequency)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel7Frequency)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel6Frequency)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel5Frequency)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel4Frequency)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel3Frequency)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel2Frequency)
        Me.grpCurrentSettings.Controls.Add(Me.txtChannel1Frequency)
        Me.grpCurrentSettings.Controls.Add(Me.lblState)
        Me.grpCurrentSettings.Controls.Add(Me.picChannel7Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.picChannel6Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.picChannel5Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.picChannel4Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.picChannel3Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.picChannel2Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.picChannel1Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.numChannel2Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.numChannel3Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.numChannel7Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.numChannel4Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.numChannel6Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.numChannel5Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.numChannel1Wavelength)
        Me.grpCurrentSettings.Controls.Add(Me.lblLaserWavelength)
        Me.grpCurrentSettings.Controls.Add(Me.lblChannel1)
        Me.grpCurrentSettings.Controls.Add(Me.lblChannel8)
        Me.grpCurrentSettings.Controls.Add(Me.lblChannel7)
        Me.grpCurrentSettings.Controls.Add(Me.lblAmplitude)
        Me.grpCurrentSettings.Controls.Add(Me.lblChannel6)
        Me.grpCurrentSettings.Controls.Add(Me.lblChannel5)
        Me.grpCurrentSettings.Controls.Add(Me.lblChannel4)
        Me.grpCurrentSettings.Controls.Add(Me.lblChannel3)
        Me.grpCurrentSettings.Controls.Add(Me.lblChannel2)
        Me.grpCurrentSettings.Controls.Add(Me.lblFrequency)
        Me.grpCurrentSettings.Controls.Add(Me.grpOnOffMod)
        Me.grpCurrentSettings.Location = New System.Drawing.Point(2, 406)
        Me.grpCurrentSettings.Name = "grpCurrentSettings"
        Me.grpCurrentSettings.Size = New System.Drawing.Size(520, 307)
        Me.grpCurrentSettings.TabIndex = 89
        Me.grpCurrentSettings.TabStop = False
        Me.grpCurrentSettings.Text = "Current Settings"
        '
        'pnlLink
        '
        Me.pnlLink.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLink.Location = New System.Drawing.Point(486, 248)
        Me.pnlLink.Name = "pnlLink"
        Me.pnlLink.Size = New System.Drawing.Size(2, 5)
        Me.pnlLink.TabIndex = 155
        '
        'pnlDataLogger
        '
        Me.pnlDataLogger.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDataLogger.Controls.Add(Me.numDataLoggerDuration)
        Me.pnlDataLogger.Controls.Add(Me.lblDataLoggerDuration)
        Me.pnlDataLogger.Controls.Add(Me.numTimePerLine)
        Me.pnlDataLogger.Controls.Add(Me.lblTimePerLine)
        Me.pnlDataLogger.Controls.Add(Me.btnStartDataLogger)
        Me.pnlDataLogger.Location = New System.Drawing.Point(178, 253)
        Me.pnlDataLogger.Name = "pnlDataLogger"
        Me.pnlDataLogger.Size = New System.Drawing.Size(331, 49)
        Me.pnlDataLogger.TabIndex = 93
        '
        'numDataLoggerDuration
        '
        Me.numDataLoggerDuration.Location = New System.Drawing.Point(3, 24)
        Me.numDataLoggerDuration.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.numDataLoggerDuration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numDataLoggerDuration.Name = "numDataLoggerDuration"
        Me.numDataLoggerDuration.Size = New System.Drawing.Size(105, 20)
        Me.numDataLoggerDuration.TabIndex = 161
        Me.numDataLoggerDuration.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'lblDataLoggerDuration
        '
        Me.lblDataLoggerDuration.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDataLoggerDuration.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblDataLoggerDuration.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblDataLoggerDuration.LabelText = "Logger Duration [m]"
        Me.lblDataLoggerDuration.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDataLoggerDuration.Location = New System.Drawing.Point(3, 3)
        Me.lblDataLoggerDuration.Name = "lblDataLoggerDuration"
        Me.lblDataLoggerDuration.Size = New System.Drawing.Size(105, 20)
        Me.lblDataLoggerDuration.TabIndex = 160
        '
        'numTimePerLine
        '
        Me.numTimePerLine.Location = New System.Drawing.Point(114, 24)
        Me.numTimePerLine.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.numTimePerLine.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTimePerLine.Name = "numTimePerLine"
        Me.numTimePerLine.Size = New System.Drawing.Size(105, 20)
        Me.numTimePerLine.TabIndex = 159
        Me.numTimePerLine.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblTimePerLine
        '
        Me.lblTimePerLine.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblTimePerLine.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblTimePerLine.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblTimePerLine.LabelText = "Time per Line [s]"
        Me.lblTimePerLine.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTimePerLine.Location = New System.Drawing.Point(114, 3)
        Me.lblTimePerLine.Name = "lblTimePerLine"
        Me.lblTimePerLine.Size = New System.Drawing.Size(105, 20)
        Me.lblTimePerLine.TabIndex = 158
        '
        'btnStartDataLogger
        '
        Me.btnStartDataLogger.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnStartDataLogger.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnStartDataLogger.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnStartDataLogger.ButtonImage = Nothing
        Me.btnStartDataLogger.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStartDataLogger.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnStartDataLogger.ButtonStateLock = False
        Me.btnStartDataLogger.ButtonText = "Start Data Logger"
        Me.btnStartDataLogger.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStartDataLogger.Location = New System.Drawing.Point(225, 12)
        Me.btnStartDataLogger.Name = "btnStartDataLogger"
        Me.btnStartDataLogger.Size = New System.Drawing.Size(100, 24)
        Me.btnStartDataLogger.TabIndex = 98
        '
        'pnlLog
        '
        Me.pnlLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLog.Controls.Add(Me.lblLog)
        Me.pnlLog.Controls.Add(Me.chkLogChannel1)
        Me.pnlLog.Controls.Add(Me.chkLogChannel8)
        Me.pnlLog.Controls.Add(Me.chkLogChannel7)
        Me.pnlLog.Controls.Add(Me.chkLogChannel2)
        Me.pnlLog.Controls.Add(Me.chkLogChannel6)
        Me.pnlLog.Controls.Add(Me.chkLogChannel5)
        Me.pnlLog.Controls.Add(Me.chkLogChannel3)
        Me.pnlLog.Controls.Add(Me.chkLogChannel4)
        Me.pnlLog.Location = New System.Drawing.Point(466, 16)
        Me.pnlLog.Name = "pnlLog"
        Me.pnlLog.Size = New System.Drawing.Size(43, 233)
        Me.pnlLog.TabIndex = 154
        '
        'lblLog
        '
        Me.lblLog.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblLog.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblLog.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblLog.LabelText = "Log"
        Me.lblLog.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLog.Location = New System.Drawing.Point(3, 3)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(35, 24)
        Me.lblLog.TabIndex = 89
        '
        'chkLogChannel1
        '
        Me.chkLogChannel1.AutoSize = True
        Me.chkLogChannel1.Location = New System.Drawing.Point(13, 29)
        Me.chkLogChannel1.Name = "chkLogChannel1"
        Me.chkLogChannel1.Size = New System.Drawing.Size(15, 14)
        Me.chkLogChannel1.TabIndex = 90
        Me.chkLogChannel1.UseVisualStyleBackColor = True
        '
        'chkLogChannel8
        '
        Me.chkLogChannel8.AutoSize = True
        Me.chkLogChannel8.Location = New System.Drawing.Point(13, 211)
        Me.chkLogChannel8.Name = "chkLogChannel8"
        Me.chkLogChannel8.Size = New System.Drawing.Size(15, 14)
        Me.chkLogChannel8.TabIndex = 97
        Me.chkLogChannel8.UseVisualStyleBackColor = True
        '
        'chkLogChannel7
        '
        Me.chkLogChannel7.AutoSize = True
        Me.chkLogChannel7.Location = New System.Drawing.Point(13, 185)
        Me.chkLogChannel7.Name = "chkLogChannel7"
        Me.chkLogChannel7.Size = New System.Drawing.Size(15, 14)
        Me.chkLogChannel7.TabIndex = 96
        Me.chkLogChannel7.UseVisualStyleBackColor = True
        '
        'chkLogChannel2
        '
        Me.chkLogChannel2.AutoSize = True
        Me.chkLogChannel2.Location = New System.Drawing.Point(13, 55)
        Me.chkLogChannel2.Name = "chkLogChannel2"
        Me.chkLogChannel2.Size = New System.Drawing.Size(15, 14)
        Me.chkLogChannel2.TabIndex = 91
        Me.chkLogChannel2.UseVisualStyleBackColor = True
        '
        'chkLogChannel6
        '
        Me.chkLogChannel6.AutoSize = True
        Me.chkLogChannel6.Location = New System.Drawing.Point(13, 159)
        Me.chkLogChannel6.Name = "chkLogChannel6"
        Me.chkLogChannel6.Size = New System.Drawing.Size(15, 14)
        Me.chkLogChannel6.TabIndex = 95
        Me.chkLogChannel6.UseVisualStyleBackColor = True
        '
        'chkLogChannel5
        '
        Me.chkLogChannel5.AutoSize = True
        Me.chkLogChannel5.Location = New System.Drawing.Point(13, 133)
        Me.chkLogChannel5.Name = "chkLogChannel5"
        Me.chkLogChannel5.Size = New System.Drawing.Size(15, 14)
        Me.chkLogChannel5.TabIndex = 94
        Me.chkLogChannel5.UseVisualStyleBackColor = True
        '
        'chkLogChannel3
        '
        Me.chkLogChannel3.AutoSize = True
        Me.chkLogChannel3.Location = New System.Drawing.Point(13, 81)
        Me.chkLogChannel3.Name = "chkLogChannel3"
        Me.chkLogChannel3.Size = New System.Drawing.Size(15, 14)
        Me.chkLogChannel3.TabIndex = 92
        Me.chkLogChannel3.UseVisualStyleBackColor = True
        '
        'chkLogChannel4
        '
        Me.chkLogChannel4.AutoSize = True
        Me.chkLogChannel4.Location = New System.Drawing.Point(13, 107)
        Me.chkLogChannel4.Name = "chkLogChannel4"
        Me.chkLogChannel4.Size = New System.Drawing.Size(15, 14)
        Me.chkLogChannel4.TabIndex = 93
        Me.chkLogChannel4.UseVisualStyleBackColor = True
        '
        'picChannel8Wavelength
        '
        Me.picChannel8Wavelength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChannel8Wavelength.Location = New System.Drawing.Point(438, 226)
        Me.picChannel8Wavelength.Name = "picChannel8Wavelength"
        Me.picChannel8Wavelength.Size = New System.Drawing.Size(25, 20)
        Me.picChannel8Wavelength.TabIndex = 152
        Me.picChannel8Wavelength.TabStop = False
        '
        'numChannel8Wavelength
        '
        Me.numChannel8Wavelength.Location = New System.Drawing.Point(373, 226)
        Me.numChannel8Wavelength.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numChannel8Wavelength.Name = "numChannel8Wavelength"
        Me.numChannel8Wavelength.Size = New System.Drawing.Size(60, 20)
        Me.numChannel8Wavelength.TabIndex = 151
        '
        'txtChannel8State
        '
        Me.txtChannel8State.Location = New System.Drawing.Point(341, 226)
        Me.txtChannel8State.Name = "txtChannel8State"
        Me.txtChannel8State.ReadOnly = True
        Me.txtChannel8State.Size = New System.Drawing.Size(26, 20)
        Me.txtChannel8State.TabIndex = 141
        Me.txtChannel8State.Text = "off"
        Me.txtChannel8State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel7State
        '
        Me.txtChannel7State.Location = New System.Drawing.Point(341, 200)
        Me.txtChannel7State.Name = "txtChannel7State"
        Me.txtChannel7State.ReadOnly = True
        Me.txtChannel7State.Size = New System.Drawing.Size(26, 20)
        Me.txtChannel7State.TabIndex = 140
        Me.txtChannel7State.Text = "off"
        Me.txtChannel7State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel6State
        '
        Me.txtChannel6State.Location = New System.Drawing.Point(341, 174)
        Me.txtChannel6State.Name = "txtChannel6State"
        Me.txtChannel6State.ReadOnly = True
        Me.txtChannel6State.Size = New System.Drawing.Size(26, 20)
        Me.txtChannel6State.TabIndex = 139
        Me.txtChannel6State.Text = "off"
        Me.txtChannel6State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel5State
        '
        Me.txtChannel5State.Location = New System.Drawing.Point(341, 148)
        Me.txtChannel5State.Name = "txtChannel5State"
        Me.txtChannel5State.ReadOnly = True
        Me.txtChannel5State.Size = New System.Drawing.Size(26, 20)
        Me.txtChannel5State.TabIndex = 138
        Me.txtChannel5State.Text = "off"
        Me.txtChannel5State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel4State
        '
        Me.txtChannel4State.Location = New System.Drawing.Point(341, 122)
        Me.txtChannel4State.Name = "txtChannel4State"
        Me.txtChannel4State.ReadOnly = True
        Me.txtChannel4State.Size = New System.Drawing.Size(26, 20)
        Me.txtChannel4State.TabIndex = 137
        Me.txtChannel4State.Text = "off"
        Me.txtChannel4State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel3State
        '
        Me.txtChannel3State.Location = New System.Drawing.Point(341, 96)
        Me.txtChannel3State.Name = "txtChannel3State"
        Me.txtChannel3State.ReadOnly = True
        Me.txtChannel3State.Size = New System.Drawing.Size(26, 20)
        Me.txtChannel3State.TabIndex = 136
        Me.txtChannel3State.Text = "off"
        Me.txtChannel3State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel2State
        '
        Me.txtChannel2State.Location = New System.Drawing.Point(341, 70)
        Me.txtChannel2State.Name = "txtChannel2State"
        Me.txtChannel2State.ReadOnly = True
        Me.txtChannel2State.Size = New System.Drawing.Size(26, 20)
        Me.txtChannel2State.TabIndex = 135
        Me.txtChannel2State.Text = "off"
        Me.txtChannel2State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel1State
        '
        Me.txtChannel1State.Location = New System.Drawing.Point(341, 44)
        Me.txtChannel1State.Name = "txtChannel1State"
        Me.txtChannel1State.ReadOnly = True
        Me.txtChannel1State.Size = New System.Drawing.Size(26, 20)
        Me.txtChannel1State.TabIndex = 134
        Me.txtChannel1State.Text = "off"
        Me.txtChannel1State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel8Amplitude
        '
        Me.txtChannel8Amplitude.Location = New System.Drawing.Point(166, 226)
        Me.txtChannel8Amplitude.Name = "txtChannel8Amplitude"
        Me.txtChannel8Amplitude.ReadOnly = True
        Me.txtChannel8Amplitude.Size = New System.Drawing.Size(57, 20)
        Me.txtChannel8Amplitude.TabIndex = 133
        Me.txtChannel8Amplitude.Text = "0000"
        Me.txtChannel8Amplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel7Amplitude
        '
        Me.txtChannel7Amplitude.Location = New System.Drawing.Point(166, 200)
        Me.txtChannel7Amplitude.Name = "txtChannel7Amplitude"
        Me.txtChannel7Amplitude.ReadOnly = True
        Me.txtChannel7Amplitude.Size = New System.Drawing.Size(57, 20)
        Me.txtChannel7Amplitude.TabIndex = 132
        Me.txtChannel7Amplitude.Text = "0000"
        Me.txtChannel7Amplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel6Amplitude
        '
        Me.txtChannel6Amplitude.Location = New System.Drawing.Point(166, 174)
        Me.txtChannel6Amplitude.Name = "txtChannel6Amplitude"
        Me.txtChannel6Amplitude.ReadOnly = True
        Me.txtChannel6Amplitude.Size = New System.Drawing.Size(57, 20)
        Me.txtChannel6Amplitude.TabIndex = 131
        Me.txtChannel6Amplitude.Text = "0000"
        Me.txtChannel6Amplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel5Amplitude
        '
        Me.txtChannel5Amplitude.Location = New System.Drawing.Point(166, 148)
        Me.txtChannel5Amplitude.Name = "txtChannel5Amplitude"
        Me.txtChannel5Amplitude.ReadOnly = True
        Me.txtChannel5Amplitude.Size = New System.Drawing.Size(57, 20)
        Me.txtChannel5Amplitude.TabIndex = 130
        Me.txtChannel5Amplitude.Text = "0000"
        Me.txtChannel5Amplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel4Amplitude
        '
        Me.txtChannel4Amplitude.Location = New System.Drawing.Point(166, 122)
        Me.txtChannel4Amplitude.Name = "txtChannel4Amplitude"
        Me.txtChannel4Amplitude.ReadOnly = True
        Me.txtChannel4Amplitude.Size = New System.Drawing.Size(57, 20)
        Me.txtChannel4Amplitude.TabIndex = 129
        Me.txtChannel4Amplitude.Text = "0000"
        Me.txtChannel4Amplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel3Amplitude
        '
        Me.txtChannel3Amplitude.Location = New System.Drawing.Point(166, 96)
        Me.txtChannel3Amplitude.Name = "txtChannel3Amplitude"
        Me.txtChannel3Amplitude.ReadOnly = True
        Me.txtChannel3Amplitude.Size = New System.Drawing.Size(57, 20)
        Me.txtChannel3Amplitude.TabIndex = 128
        Me.txtChannel3Amplitude.Text = "0000"
        Me.txtChannel3Amplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel2Amplitude
        '
        Me.txtChannel2Amplitude.Location = New System.Drawing.Point(166, 70)
        Me.txtChannel2Amplitude.Name = "txtChannel2Amplitude"
        Me.txtChannel2Amplitude.ReadOnly = True
        Me.txtChannel2Amplitude.Size = New System.Drawing.Size(57, 20)
        Me.txtChannel2Amplitude.TabIndex = 127
        Me.txtChannel2Amplitude.Text = "0000"
        Me.txtChannel2Amplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel1Amplitude
        '
        Me.txtChannel1Amplitude.Location = New System.Drawing.Point(166, 44)
        Me.txtChannel1Amplitude.Name = "txtChannel1Amplitude"
        Me.txtChannel1Amplitude.ReadOnly = True
        Me.txtChannel1Amplitude.Size = New System.Drawing.Size(57, 20)
        Me.txtChannel1Amplitude.TabIndex = 126
        Me.txtChannel1Amplitude.Text = "0000"
        Me.txtChannel1Amplitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel8Frequency
        '
        Me.txtChannel8Frequency.Location = New System.Drawing.Point(68, 226)
        Me.txtChannel8Frequency.Name = "txtChannel8Frequency"
        Me.txtChannel8Frequency.ReadOnly = True
        Me.txtChannel8Frequency.Size = New System.Drawing.Size(92, 20)
        Me.txtChannel8Frequency.TabIndex = 125
        Me.txtChannel8Frequency.Text = "000.000"
        Me.txtChannel8Frequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel7Frequency
        '
        Me.txtChannel7Frequency.Location = New System.Drawing.Point(68, 200)
        Me.txtChannel7Frequency.Name = "txtChannel7Frequency"
        Me.txtChannel7Frequency.ReadOnly = True
        Me.txtChannel7Frequency.Size = New System.Drawing.Size(92, 20)
        Me.txtChannel7Frequency.TabIndex = 124
        Me.txtChannel7Frequency.Text = "000.000"
        Me.txtChannel7Frequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel6Frequency
        '
        Me.txtChannel6Frequency.Location = New System.Drawing.Point(68, 174)
        Me.txtChannel6Frequency.Name = "txtChannel6Frequency"
        Me.txtChannel6Frequency.ReadOnly = True
        Me.txtChannel6Frequency.Size = New System.Drawing.Size(92, 20)
        Me.txtChannel6Frequency.TabIndex = 123
        Me.txtChannel6Frequency.Text = "000.000"
        Me.txtChannel6Frequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel5Frequency
        '
        Me.txtChannel5Frequency.Location = New System.Drawing.Point(68, 148)
        Me.txtChannel5Frequency.Name = "txtChannel5Frequency"
        Me.txtChannel5Frequency.ReadOnly = True
        Me.txtChannel5Frequency.Size = New System.Drawing.Size(92, 20)
        Me.txtChannel5Frequency.TabIndex = 122
        Me.txtChannel5Frequency.Text = "000.000"
        Me.txtChannel5Frequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel4Frequency
        '
        Me.txtChannel4Frequency.Location = New System.Drawing.Point(68, 122)
        Me.txtChannel4Frequency.Name = "txtChannel4Frequency"
        Me.txtChannel4Frequency.ReadOnly = True
        Me.txtChannel4Frequency.Size = New System.Drawing.Size(92, 20)
        Me.txtChannel4Frequency.TabIndex = 121
        Me.txtChannel4Frequency.Text = "000.000"
        Me.txtChannel4Frequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel3Frequency
        '
        Me.txtChannel3Frequency.Location = New System.Drawing.Point(68, 96)
        Me.txtChannel3Frequency.Name = "txtChannel3Frequency"
        Me.txtChannel3Frequency.ReadOnly = True
        Me.txtChannel3Frequency.Size = New System.Drawing.Size(92, 20)
        Me.txtChannel3Frequency.TabIndex = 120
        Me.txtChannel3Frequency.Text = "000.000"
        Me.txtChannel3Frequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel2Frequency
        '
        Me.txtChannel2Frequency.Location = New System.Drawing.Point(68, 70)
        Me.txtChannel2Frequency.Name = "txtChannel2Frequency"
        Me.txtChannel2Frequency.ReadOnly = True
        Me.txtChannel2Frequency.Size = New System.Drawing.Size(92, 20)
        Me.txtChannel2Frequency.TabIndex = 119
        Me.txtChannel2Frequency.Text = "000.000"
        Me.txtChannel2Frequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChannel1Frequency
        '
        Me.txtChannel1Frequency.Location = New System.Drawing.Point(68, 44)
        Me.txtChannel1Frequency.Name = "txtChannel1Frequency"
        Me.txtChannel1Frequency.ReadOnly = True
        Me.txtChannel1Frequency.Size = New System.Drawing.Size(92, 20)
        Me.txtChannel1Frequency.TabIndex = 92
        Me.txtChannel1Frequency.Text = "000.000"
        Me.txtChannel1Frequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblState
        '
        Me.lblState.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblState.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblState.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblState.LabelText = "State"
        Me.lblState.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblState.Location = New System.Drawing.Point(229, 19)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(138, 24)
        Me.lblState.TabIndex = 118
        '
        'picChannel7Wavelength
        '
        Me.picChannel7Wavelength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChannel7Wavelength.Location = New System.Drawing.Point(438, 200)
        Me.picChannel7Wavelength.Name = "picChannel7Wavelength"
        Me.picChannel7Wavelength.Size = New System.Drawing.Size(25, 20)
        Me.picChannel7Wavelength.TabIndex = 115
        Me.picChannel7Wavelength.TabStop = False
        '
        'picChannel6Wavelength
        '
        Me.picChannel6Wavelength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChannel6Wavelength.Location = New System.Drawing.Point(438, 174)
        Me.picChannel6Wavelength.Name = "picChannel6Wavelength"
        Me.picChannel6Wavelength.Size = New System.Drawing.Size(25, 20)
        Me.picChannel6Wavelength.TabIndex = 114
        Me.picChannel6Wavelength.TabStop = False
        '
        'picChannel5Wavelength
        '
        Me.picChannel5Wavelength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChannel5Wavelength.Location = New System.Drawing.Point(438, 148)
        Me.picChannel5Wavelength.Name = "picChannel5Wavelength"
        Me.picChannel5Wavelength.Size = New System.Drawing.Size(25, 20)
        Me.picChannel5Wavelength.TabIndex = 113
        Me.picChannel5Wavelength.TabStop = False
        '
        'picChannel4Wavelength
        '
        Me.picChannel4Wavelength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChannel4Wavelength.Location = New System.Drawing.Point(438, 122)
        Me.picChannel4Wavelength.Name = "picChannel4Wavelength"
        Me.picChannel4Wavelength.Size = New System.Drawing.Size(25, 20)
        Me.picChannel4Wavelength.TabIndex = 112
        Me.picChannel4Wavelength.TabStop = False
        '
        'picChannel3Wavelength
        '
        Me.picChannel3Wavelength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChannel3Wavelength.Location = New System.Drawing.Point(438, 96)
        Me.picChannel3Wavelength.Name = "picChannel3Wavelength"
        Me.picChannel3Wavelength.Size = New System.Drawing.Size(25, 20)
        Me.picChannel3Wavelength.TabIndex = 111
        Me.picChannel3Wavelength.TabStop = False
        '
        'picChannel2Wavelength
        '
        Me.picChannel2Wavelength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChannel2Wavelength.Location = New System.Drawing.Point(438, 70)
        Me.picChannel2Wavelength.Name = "picChannel2Wavelength"
        Me.picChannel2Wavelength.Size = New System.Drawing.Size(25, 20)
        Me.picChannel2Wavelength.TabIndex = 110
        Me.picChannel2Wavelength.TabStop = False
        '
        'picChannel1Wavelength
        '
        Me.picChannel1Wavelength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChannel1Wavelength.Location = New System.Drawing.Point(438, 44)
        Me.picChannel1Wavelength.Name = "picChannel1Wavelength"
        Me.picChannel1Wavelength.Size = New System.Drawing.Size(25, 20)
        Me.picChannel1Wavelength.TabIndex = 109
        Me.picChannel1Wavelength.TabStop = False
        '
        'numChannel2Wavelength
        '
        Me.numChannel2Wavelength.Location = New System.Drawing.Point(373, 70)
        Me.numChannel2Wavelength.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numChannel2Wavelength.Name = "numChannel2Wavelength"
        Me.numChannel2Wavelength.Size = New System.Drawing.Size(60, 20)
        Me.numChannel2Wavelength.TabIndex = 102
        '
        'numChannel3Wavelength
        '
        Me.numChannel3Wavelength.Location = New System.Drawing.Point(373, 96)
        Me.numChannel3Wavelength.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numChannel3Wavelength.Name = "numChannel3Wavelength"
        Me.numChannel3Wavelength.Size = New System.Drawing.Size(60, 20)
        Me.numChannel3Wavelength.TabIndex = 103
        '
        'numChannel7Wavelength
        '
        Me.numChannel7Wavelength.Location = New System.Drawing.Point(373, 200)
        Me.numChannel7Wavelength.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numChannel7Wavelength.Name = "numChannel7Wavelength"
        Me.numChannel7Wavelength.Size = New System.Drawing.Size(60, 20)
        Me.numChannel7Wavelength.TabIndex = 107
        '
        'numChannel4Wavelength
        '
        Me.numChannel4Wavelength.Location = New System.Drawing.Point(373, 122)
        Me.numChannel4Wavelength.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numChannel4Wavelength.Name = "numChannel4Wavelength"
        Me.numChannel4Wavelength.Size = New System.Drawing.Size(60, 20)
        Me.numChannel4Wavelength.TabIndex = 104
        '
        'numChannel6Wavelength
        '
        Me.numChannel6Wavelength.Location = New System.Drawing.Point(373, 174)
        Me.numChannel6Wavelength.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numChannel6Wavelength.Name = "numChannel6Wavelength"
        Me.numChannel6Wavelength.Size = New System.Drawing.Size(60, 20)
        Me.numChannel6Wavelength.TabIndex = 106
        '
        'numChannel5Wavelength
        '
        Me.numChannel5Wavelength.Location = New System.Drawing.Point(373, 148)
        Me.numChannel5Wavelength.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numChannel5Wavelength.Name = "numChannel5Wavelength"
        Me.numChannel5Wavelength.Size = New System.Drawing.Size(60, 20)
        Me.numChannel5Wavelength.TabIndex = 105
        '
        'numChannel1Wavelength
        '
        Me.numChannel1Wavelength.Location = New System.Drawing.Point(373, 44)
        Me.numChannel1Wavelength.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numChannel1Wavelength.Name = "numChannel1Wavelength"
        Me.numChannel1Wavelength.Size = New System.Drawing.Size(60, 20)
        Me.numChannel1Wavelength.TabIndex = 101
        '
        'lblLaserWavelength
        '
        Me.lblLaserWavelength.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblLaserWavelength.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblLaserWavelength.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblLaserWavelength.LabelText = "Wavelength [nm]"
        Me.lblLaserWavelength.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLaserWavelength.Location = New System.Drawing.Point(373, 19)
        Me.lblLaserWavelength.Name = "lblLaserWavelength"
        Me.lblLaserWavelength.Size = New System.Drawing.Size(90, 24)
        Me.lblLaserWavelength.TabIndex = 99
        '
        'grpOnOffMod
        '
        Me.grpOnOffMod.Controls.Add(Me.btnChannel8Mod)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel1On)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel8Off)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel1Off)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel8On)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel1Mod)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel7Mod)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel2On)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel7Off)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel2Off)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel7On)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel2Mod)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel6Mod)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel3On)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel6Off)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel3Off)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel6On)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel3Mod)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel5Mod)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel4On)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel5Off)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel4Off)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel5On)
        Me.grpOnOffMod.Controls.Add(Me.btnChannel4Mod)
        Me.grpOnOffMod.Location = New System.Drawing.Point(229, 37)
        Me.grpOnOffMod.Name = "grpOnOffMod"
        Me.grpOnOffMod.Size = New System.Drawing.Size(111, 209)
        Me.grpOnOffMod.TabIndex = 92
        Me.grpOnOffMod.TabStop = False
        '
        'btnChannel8Mod
        '
        Me.btnChannel8Mod.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel8Mod.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel8Mod.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel8Mod.ButtonImage = Nothing
        Me.btnChannel8Mod.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel8Mod.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel8Mod.ButtonStateLock = False
        Me.btnChannel8Mod.ButtonText = "mod"
        Me.btnChannel8Mod.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel8Mod.Location = New System.Drawing.Point(76, 189)
        Me.btnChannel8Mod.Name = "btnChannel8Mod"
        Me.btnChannel8Mod.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel8Mod.TabIndex = 177
        '
        'btnChannel1On
        '
        Me.btnChannel1On.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel1On.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel1On.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel1On.ButtonImage = Nothing
        Me.btnChannel1On.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel1On.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel1On.ButtonStateLock = False
        Me.btnChannel1On.ButtonText = "on"
        Me.btnChannel1On.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel1On.Location = New System.Drawing.Point(2, 7)
        Me.btnChannel1On.Name = "btnChannel1On"
        Me.btnChannel1On.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel1On.TabIndex = 154
        '
        'btnChannel8Off
        '
        Me.btnChannel8Off.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel8Off.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel8Off.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel8Off.ButtonImage = Nothing
        Me.btnChannel8Off.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel8Off.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel8Off.ButtonStateLock = False
        Me.btnChannel8Off.ButtonText = "off"
        Me.btnChannel8Off.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel8Off.Location = New System.Drawing.Point(39, 189)
        Me.btnChannel8Off.Name = "btnChannel8Off"
        Me.btnChannel8Off.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel8Off.TabIndex = 176
        '
        'btnChannel1Off
        '
        Me.btnChannel1Off.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel1Off.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel1Off.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel1Off.ButtonImage = Nothing
        Me.btnChannel1Off.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel1Off.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel1Off.ButtonStateLock = False
        Me.btnChannel1Off.ButtonText = "off"
        Me.btnChannel1Off.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel1Off.Location = New System.Drawing.Point(39, 7)
        Me.btnChannel1Off.Name = "btnChannel1Off"
        Me.btnChannel1Off.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel1Off.TabIndex = 155
        '
        'btnChannel8On
        '
        Me.btnChannel8On.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel8On.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel8On.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel8On.ButtonImage = Nothing
        Me.btnChannel8On.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel8On.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel8On.ButtonStateLock = False
        Me.btnChannel8On.ButtonText = "on"
        Me.btnChannel8On.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel8On.Location = New System.Drawing.Point(2, 189)
        Me.btnChannel8On.Name = "btnChannel8On"
        Me.btnChannel8On.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel8On.TabIndex = 175
        '
        'btnChannel1Mod
        '
        Me.btnChannel1Mod.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel1Mod.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel1Mod.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel1Mod.ButtonImage = Nothing
        Me.btnChannel1Mod.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel1Mod.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel1Mod.ButtonStateLock = False
        Me.btnChannel1Mod.ButtonText = "mod"
        Me.btnChannel1Mod.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel1Mod.Location = New System.Drawing.Point(76, 7)
        Me.btnChannel1Mod.Name = "btnChannel1Mod"
        Me.btnChannel1Mod.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel1Mod.TabIndex = 156
        '
        'btnChannel7Mod
        '
        Me.btnChannel7Mod.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel7Mod.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel7Mod.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel7Mod.ButtonImage = Nothing
        Me.btnChannel7Mod.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel7Mod.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel7Mod.ButtonStateLock = False
        Me.btnChannel7Mod.ButtonText = "mod"
        Me.btnChannel7Mod.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel7Mod.Location = New System.Drawing.Point(76, 163)
        Me.btnChannel7Mod.Name = "btnChannel7Mod"
        Me.btnChannel7Mod.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel7Mod.TabIndex = 174
        '
        'btnChannel2On
        '
        Me.btnChannel2On.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel2On.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel2On.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel2On.ButtonImage = Nothing
        Me.btnChannel2On.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel2On.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel2On.ButtonStateLock = False
        Me.btnChannel2On.ButtonText = "on"
        Me.btnChannel2On.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel2On.Location = New System.Drawing.Point(2, 33)
        Me.btnChannel2On.Name = "btnChannel2On"
        Me.btnChannel2On.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel2On.TabIndex = 157
        '
        'btnChannel7Off
        '
        Me.btnChannel7Off.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel7Off.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel7Off.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel7Off.ButtonImage = Nothing
        Me.btnChannel7Off.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel7Off.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel7Off.ButtonStateLock = False
        Me.btnChannel7Off.ButtonText = "off"
        Me.btnChannel7Off.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel7Off.Location = New System.Drawing.Point(39, 163)
        Me.btnChannel7Off.Name = "btnChannel7Off"
        Me.btnChannel7Off.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel7Off.TabIndex = 173
        '
        'btnChannel2Off
        '
        Me.btnChannel2Off.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel2Off.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel2Off.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel2Off.ButtonImage = Nothing
        Me.btnChannel2Off.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel2Off.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel2Off.ButtonStateLock = False
        Me.btnChannel2Off.ButtonText = "off"
        Me.btnChannel2Off.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel2Off.Location = New System.Drawing.Point(39, 33)
        Me.btnChannel2Off.Name = "btnChannel2Off"
        Me.btnChannel2Off.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel2Off.TabIndex = 158
        '
        'btnChannel7On
        '
        Me.btnChannel7On.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel7On.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel7On.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel7On.ButtonImage = Nothing
        Me.btnChannel7On.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel7On.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel7On.ButtonStateLock = False
        Me.btnChannel7On.ButtonText = "on"
        Me.btnChannel7On.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel7On.Location = New System.Drawing.Point(2, 163)
        Me.btnChannel7On.Name = "btnChannel7On"
        Me.btnChannel7On.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel7On.TabIndex = 172
        '
        'btnChannel2Mod
        '
        Me.btnChannel2Mod.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel2Mod.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel2Mod.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel2Mod.ButtonImage = Nothing
        Me.btnChannel2Mod.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel2Mod.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel2Mod.ButtonStateLock = False
        Me.btnChannel2Mod.ButtonText = "mod"
        Me.btnChannel2Mod.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel2Mod.Location = New System.Drawing.Point(76, 33)
        Me.btnChannel2Mod.Name = "btnChannel2Mod"
        Me.btnChannel2Mod.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel2Mod.TabIndex = 159
        '
        'btnChannel6Mod
        '
        Me.btnChannel6Mod.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel6Mod.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel6Mod.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel6Mod.ButtonImage = Nothing
        Me.btnChannel6Mod.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel6Mod.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel6Mod.ButtonStateLock = False
        Me.btnChannel6Mod.ButtonText = "mod"
        Me.btnChannel6Mod.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel6Mod.Location = New System.Drawing.Point(76, 137)
        Me.btnChannel6Mod.Name = "btnChannel6Mod"
        Me.btnChannel6Mod.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel6Mod.TabIndex = 171
        '
        'btnChannel3On
        '
        Me.btnChannel3On.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel3On.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel3On.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel3On.ButtonImage = Nothing
        Me.btnChannel3On.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel3On.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel3On.ButtonStateLock = False
        Me.btnChannel3On.ButtonText = "on"
        Me.btnChannel3On.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel3On.Location = New System.Drawing.Point(2, 59)
        Me.btnChannel3On.Name = "btnChannel3On"
        Me.btnChannel3On.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel3On.TabIndex = 160
        '
        'btnChannel6Off
        '
        Me.btnChannel6Off.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel6Off.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel6Off.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel6Off.ButtonImage = Nothing
        Me.btnChannel6Off.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel6Off.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel6Off.ButtonStateLock = False
        Me.btnChannel6Off.ButtonText = "off"
        Me.btnChannel6Off.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel6Off.Location = New System.Drawing.Point(39, 137)
        Me.btnChannel6Off.Name = "btnChannel6Off"
        Me.btnChannel6Off.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel6Off.TabIndex = 170
        '
        'btnChannel3Off
        '
        Me.btnChannel3Off.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel3Off.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel3Off.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel3Off.ButtonImage = Nothing
        Me.btnChannel3Off.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel3Off.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel3Off.ButtonStateLock = False
        Me.btnChannel3Off.ButtonText = "off"
        Me.btnChannel3Off.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel3Off.Location = New System.Drawing.Point(39, 59)
        Me.btnChannel3Off.Name = "btnChannel3Off"
        Me.btnChannel3Off.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel3Off.TabIndex = 161
        '
        'btnChannel6On
        '
        Me.btnChannel6On.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel6On.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel6On.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel6On.ButtonImage = Nothing
        Me.btnChannel6On.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel6On.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel6On.ButtonStateLock = False
        Me.btnChannel6On.ButtonText = "on"
        Me.btnChannel6On.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel6On.Location = New System.Drawing.Point(2, 137)
        Me.btnChannel6On.Name = "btnChannel6On"
        Me.btnChannel6On.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel6On.TabIndex = 169
        '
        'btnChannel3Mod
        '
        Me.btnChannel3Mod.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel3Mod.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel3Mod.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel3Mod.ButtonImage = Nothing
        Me.btnChannel3Mod.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel3Mod.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel3Mod.ButtonStateLock = False
        Me.btnChannel3Mod.ButtonText = "mod"
        Me.btnChannel3Mod.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel3Mod.Location = New System.Drawing.Point(76, 59)
        Me.btnChannel3Mod.Name = "btnChannel3Mod"
        Me.btnChannel3Mod.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel3Mod.TabIndex = 162
        '
        'btnChannel5Mod
        '
        Me.btnChannel5Mod.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel5Mod.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel5Mod.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel5Mod.ButtonImage = Nothing
        Me.btnChannel5Mod.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel5Mod.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel5Mod.ButtonStateLock = False
        Me.btnChannel5Mod.ButtonText = "mod"
        Me.btnChannel5Mod.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel5Mod.Location = New System.Drawing.Point(76, 111)
        Me.btnChannel5Mod.Name = "btnChannel5Mod"
        Me.btnChannel5Mod.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel5Mod.TabIndex = 168
        '
        'btnChannel4On
        '
        Me.btnChannel4On.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel4On.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel4On.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel4On.ButtonImage = Nothing
        Me.btnChannel4On.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel4On.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel4On.ButtonStateLock = False
        Me.btnChannel4On.ButtonText = "on"
        Me.btnChannel4On.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel4On.Location = New System.Drawing.Point(2, 85)
        Me.btnChannel4On.Name = "btnChannel4On"
        Me.btnChannel4On.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel4On.TabIndex = 163
        '
        'btnChannel5Off
        '
        Me.btnChannel5Off.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel5Off.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel5Off.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel5Off.ButtonImage = Nothing
        Me.btnChannel5Off.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel5Off.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel5Off.ButtonStateLock = False
        Me.btnChannel5Off.ButtonText = "off"
        Me.btnChannel5Off.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel5Off.Location = New System.Drawing.Point(39, 111)
        Me.btnChannel5Off.Name = "btnChannel5Off"
        Me.btnChannel5Off.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel5Off.TabIndex = 167
        '
        'btnChannel4Off
        '
        Me.btnChannel4Off.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel4Off.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel4Off.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel4Off.ButtonImage = Nothing
        Me.btnChannel4Off.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel4Off.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel4Off.ButtonStateLock = False
        Me.btnChannel4Off.ButtonText = "off"
        Me.btnChannel4Off.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel4Off.Location = New System.Drawing.Point(39, 85)
        Me.btnChannel4Off.Name = "btnChannel4Off"
        Me.btnChannel4Off.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel4Off.TabIndex = 164
        '
        'btnChannel5On
        '
        Me.btnChannel5On.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel5On.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel5On.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel5On.ButtonImage = Nothing
        Me.btnChannel5On.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel5On.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel5On.ButtonStateLock = False
        Me.btnChannel5On.ButtonText = "on"
        Me.btnChannel5On.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel5On.Location = New System.Drawing.Point(2, 111)
        Me.btnChannel5On.Name = "btnChannel5On"
        Me.btnChannel5On.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel5On.TabIndex = 166
        '
        'btnChannel4Mod
        '
        Me.btnChannel4Mod.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnChannel4Mod.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnChannel4Mod.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnChannel4Mod.ButtonImage = Nothing
        Me.btnChannel4Mod.ButtonImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.btnChannel4Mod.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnChannel4Mod.ButtonStateLock = False
        Me.btnChannel4Mod.ButtonText = "mod"
        Me.btnChannel4Mod.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnChannel4Mod.Location = New System.Drawing.Point(76, 85)
        Me.btnChannel4Mod.Name = "btnChannel4Mod"
        Me.btnChannel4Mod.Size = New System.Drawing.Size(33, 18)
        Me.btnChannel4Mod.TabIndex = 165
        '
        'lblXAxisType
        '
        Me.lblXAxisType.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblXAxisType.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblXAxisType.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblXAxisType.LabelText = "X-Axis Scaling"
        Me.lblXAxisType.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblXAxisType.Location = New System.Drawing.Point(228, 19)
        Me.lblXAxisType.Name = "lblXAxisType"
        Me.lblXAxisType.Size = New System.Drawing.Size(80, 20)
        Me.lblXAxisType.TabIndex = 173
        '
        'rboXAxisTypeLog
        '
        Me.rboXAxisTypeLog.AutoSize = True
        Me.rboXAxisTypeLog.Location = New System.Drawing.Point(6, 25)
        Me.rboXAxisTypeLog.Name = "rboXAxisTypeLog"
        Me.rboXAxisTypeLog.Size = New System.Drawing.Size(43, 17)
        Me.rboXAxisTypeLog.TabIndex = 172
        Me.rboXAxisTypeLog.Text = "Log"
        Me.rboXAxisTypeLog.UseVisualStyleBackColor = True
        '
        'rboXAxisTypeLinear
        '
        Me.rboXAxisTypeLinear.AutoSize = True
        Me.rboXAxisTypeLinear.Checked = True
        Me.rboXAxisTypeLinear.Location = New System.Drawing.Point(6, 7)
        Me.rboXAxisTypeLinear.Name = "rboXAxisTypeLinear"
        Me.rboXAxisTypeLinear.Size = New System.Drawing.Size(54, 17)
        Me.rboXAxisTypeLinear.TabIndex = 171
        Me.rboXAxisTypeLinear.TabStop = True
        Me.rboXAxisTypeLinear.Text = "Linear"
        Me.rboXAxisTypeLinear.UseVisualStyleBackColor = True
        '
        'lblSamplingRateFFT
        '
        Me.lblSamplingRateFFT.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblSamplingRateFFT.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblSamplingRateFFT.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblSamplingRateFFT.LabelText = "Sampling Rate [Hz]"
        Me.lblSamplingRateFFT.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSamplingRateFFT.Location = New System.Drawing.Point(6, 19)
        Me.lblSamplingRateFFT.Name = "lblSamplingRateFFT"
        Me.lblSamplingRateFFT.Size = New System.Drawing.Size(105, 20)
        Me.lblSamplingRateFFT.TabIndex = 166
        '
        'btnFFTContinuous
        '
        Me.btnFFTContinuous.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnFFTContinuous.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnFFTContinuous.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnFFTContinuous.ButtonImage = Nothing
        Me.btnFFTContinuous.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnFFTContinuous.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnFFTContinuous.ButtonStateLock = False
        Me.btnFFTContinuous.ButtonText = "Continuous"
        Me.btnFFTContinuous.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnFFTContinuous.Location = New System.Drawing.Point(404, 9)
        Me.btnFFTContinuous.Name = "btnFFTContinuous"
        Me.btnFFTContinuous.Size = New System.Drawing.Size(100, 24)
        Me.btnFFTContinuous.TabIndex = 170
        '
        'numSamplingRateFFT
        '
        Me.numSamplingRateFFT.Location = New System.Drawing.Point(6, 40)
        Me.numSamplingRateFFT.Maximum = New Decimal(New Integer() {333000, 0, 0, 0})
        Me.numSamplingRateFFT.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSamplingRateFFT.Name = "numSamplingRateFFT"
        Me.numSamplingRateFFT.Size = New System.Drawing.Size(105, 20)
        Me.numSamplingRateFFT.TabIndex = 167
        Me.numSamplingRateFFT.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'lblNumSamplesFFT
        '
        Me.lblNumSamplesFFT.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblNumSamplesFFT.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblNumSamplesFFT.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblNumSamplesFFT.LabelText = "Number of Samples"
        Me.lblNumSamplesFFT.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNumSamplesFFT.Location = New System.Drawing.Point(117, 19)
        Me.lblNumSamplesFFT.Name = "lblNumSamplesFFT"
        Me.lblNumSamplesFFT.Size = New System.Drawing.Size(105, 20)
        Me.lblNumSamplesFFT.TabIndex = 168
        '
        'numNumSamplesFFT
        '
        Me.numNumSamplesFFT.Location = New System.Drawing.Point(117, 40)
        Me.numNumSamplesFFT.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.numNumSamplesFFT.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numNumSamplesFFT.Name = "numNumSamplesFFT"
        Me.numNumSamplesFFT.Size = New System.Drawing.Size(105, 20)
        Me.numNumSamplesFFT.TabIndex = 169
        Me.numNumSamplesFFT.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'numPowerScalingFactor
        '
        Me.numPowerScalingFactor.Location = New System.Drawing.Point(112, 211)
        Me.numPowerScalingFactor.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numPowerScalingFactor.Name = "numPowerScalingFactor"
        Me.numPowerScalingFactor.Size = New System.Drawing.Size(140, 20)
        Me.numPowerScalingFactor.TabIndex = 157
        Me.numPowerScalingFactor.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblPowerScalingFactor
        '
        Me.lblPowerScalingFactor.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblPowerScalingFactor.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblPowerScalingFactor.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblPowerScalingFactor.LabelText = "Power Scaling [mW/ V]"
        Me.lblPowerScalingFactor.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPowerScalingFactor.Location = New System.Drawing.Point(112, 194)
        Me.lblPowerScalingFactor.Name = "lblPowerScalingFactor"
        Me.lblPowerScalingFactor.Size = New System.Drawing.Size(140, 16)
        Me.lblPowerScalingFactor.TabIndex = 156
        '
        'lblTechnician
        '
        Me.lblTechnician.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblTechnician.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblTechnician.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblTechnician.LabelText = "Technician"
        Me.lblTechnician.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTechnician.Location = New System.Drawing.Point(112, 63)
        Me.lblTechnician.Name = "lblTechnician"
        Me.lblTechnician.Size = New System.Drawing.Size(140, 16)
        Me.lblTechnician.TabIndex = 149
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblSerialNumber.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblSerialNumber.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblSerialNumber.LabelText = "Serial Number"
        Me.lblSerialNumber.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSerialNumber.Location = New System.Drawing.Point(112, 19)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(140, 16)
        Me.lblSerialNumber.TabIndex = 148
        '
        'txtTechnician
        '
        Me.txtTechnician.Location = New System.Drawing.Point(112, 80)
        Me.txtTechnician.Name = "txtTechnician"
        Me.txtTechnician.Size = New System.Drawing.Size(140, 20)
        Me.txtTechnician.TabIndex = 143
        Me.txtTechnician.Text = "user"
        Me.txtTechnician.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDate
        '
        Me.lblDate.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDate.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblDate.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblDate.LabelText = "Date"
        Me.lblDate.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDate.Location = New System.Drawing.Point(112, 107)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(140, 16)
        Me.lblDate.TabIndex = 150
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(112, 124)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(140, 20)
        Me.txtDate.TabIndex = 146
        Me.txtDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(112, 36)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(140, 20)
        Me.txtSerialNumber.TabIndex = 142
        Me.txtSerialNumber.Text = "0"
        Me.txtSerialNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnImportSettingsFromFile
        '
        Me.btnImportSettingsFromFile.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnImportSettingsFromFile.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnImportSettingsFromFile.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnImportSettingsFromFile.ButtonImage = Nothing
        Me.btnImportSettingsFromFile.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnImportSettingsFromFile.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnImportSettingsFromFile.ButtonStateLock = False
        Me.btnImportSettingsFromFile.ButtonText = "Import from file"
        Me.btnImportSettingsFromFile.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnImportSettingsFromFile.Location = New System.Drawing.Point(7, 135)
        Me.btnImportSettingsFromFile.Name = "btnImportSettingsFromFile"
        Me.btnImportSettingsFromFile.Size = New System.Drawing.Size(99, 24)
        Me.btnImportSettingsFromFile.TabIndex = 153
        '
        'btnExportSettingsToFile
        '
        Me.btnExportSettingsToFile.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnExportSettingsToFile.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnExportSettingsToFile.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnExportSettingsToFile.ButtonImage = Nothing
        Me.btnExportSettingsToFile.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnExportSettingsToFile.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnExportSettingsToFile.ButtonStateLock = False
        Me.btnExportSettingsToFile.ButtonText = "Export to file"
        Me.btnExportSettingsToFile.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnExportSettingsToFile.Location = New System.Drawing.Point(7, 164)
        Me.btnExportSettingsToFile.Name = "btnExportSettingsToFile"
        Me.btnExportSettingsToFile.Size = New System.Drawing.Size(99, 24)
        Me.btnExportSettingsToFile.TabIndex = 117
        '
        'btnImportSettingsFromDriver
        '
        Me.btnImportSettingsFromDriver.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnImportSettingsFromDriver.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnImportSettingsFromDriver.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnImportSettingsFromDriver.ButtonImage = Nothing
        Me.btnImportSettingsFromDriver.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnImportSettingsFromDriver.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnImportSettingsFromDriver.ButtonStateLock = False
        Me.btnImportSettingsFromDriver.ButtonText = "Import from driver"
        Me.btnImportSettingsFromDriver.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnImportSettingsFromDriver.Location = New System.Drawing.Point(7, 106)
        Me.btnImportSettingsFromDriver.Name = "btnImportSettingsFromDriver"
        Me.btnImportSettingsFromDriver.Size = New System.Drawing.Size(99, 24)
        Me.btnImportSettingsFromDriver.TabIndex = 116
        '
        'grpConfiguration
        '
        Me.grpConfiguration.Controls.Add(Me.cboInputSource)
        Me.grpConfiguration.Controls.Add(Me.lblInputSource)
        Me.grpConfiguration.Controls.Add(Me.lblDevice)
        Me.grpConfiguration.Controls.Add(Me.cboDevice)
        Me.grpConfiguration.Controls.Add(Me.numPowerScalingFactor)
        Me.grpConfiguration.Controls.Add(Me.btnImportSettingsFromFile)
        Me.grpConfiguration.Controls.Add(Me.lblUSBComPort)
        Me.grpConfiguration.Controls.Add(Me.numUSBComPort)
        Me.grpConfiguration.Controls.Add(Me.lblPowerScalingFactor)
        Me.grpConfiguration.Controls.Add(Me.btnImportSettingsFromDriver)
        Me.grpConfiguration.Controls.Add(Me.btnExportSettingsToFile)
        Me.grpConfiguration.Controls.Add(Me.lblSerialNumber)
        Me.grpConfiguration.Controls.Add(Me.txtSerialNumber)
        Me.grpConfiguration.Controls.Add(Me.txtDate)
        Me.grpConfiguration.Controls.Add(Me.lblTechnician)
        Me.grpConfiguration.Controls.Add(Me.lblDate)
        Me.grpConfiguration.Controls.Add(Me.txtTechnician)
        Me.grpConfiguration.Location = New System.Drawing.Point(2, 138)
        Me.grpConfiguration.Name = "grpConfiguration"
        Me.grpConfiguration.Size = New System.Drawing.Size(259, 270)
        Me.grpConfiguration.TabIndex = 90
        Me.grpConfiguration.TabStop = False
        Me.grpConfiguration.Text = "Configuration"
        '
        'cboInputSource
        '
        Me.cboInputSource.FormattingEnabled = True
        Me.cboInputSource.Items.AddRange(New Object() {"Melles Griot 13PEM001", "ThorLabs PDA36A"})
        Me.cboInputSource.Location = New System.Drawing.Point(112, 167)
        Me.cboInputSource.Name = "cboInputSource"
        Me.cboInputSource.Size = New System.Drawing.Size(140, 21)
        Me.cboInputSource.TabIndex = 159
        '
        'lblInputSource
        '
        Me.lblInputSource.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblInputSource.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblInputSource.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblInputSource.LabelText = "Input Source"
        Me.lblInputSource.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInputSource.Location = New System.Drawing.Point(112, 150)
        Me.lblInputSource.Name = "lblInputSource"
        Me.lblInputSource.Size = New System.Drawing.Size(140, 16)
        Me.lblInputSource.TabIndex = 158
        '
        'grpFrequencyAmplitudeSweep
        '
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.btnStartFullAmplitudeSweep)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.chkUseMidscaleAmplitude)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.lblFrequencySweep)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.numFrequencySweepStart)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.numFrequencySweepStop)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.lblFrequencySweepStart)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.btnStartFullFrequencySweep)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.lblFrequencySweepStop)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.numAmplitudeSweepStart)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.numAmplitudeSweepStop)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.lblAmplitudeSweepStart)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.lblAmplitudeSweepStop)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.lblAmplitudeSweep)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.lblAmplitudeDelta)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.btnStartFrequencySweep)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.numAmplitudeDelta)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.btnStartAmplitudeSweep)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.lblFrequencyDelta)
        Me.grpFrequencyAmplitudeSweep.Controls.Add(Me.numFrequencyDelta)
        Me.grpFrequencyAmplitudeSweep.Location = New System.Drawing.Point(264, 138)
        Me.grpFrequencyAmplitudeSweep.Name = "grpFrequencyAmplitudeSweep"
        Me.grpFrequencyAmplitudeSweep.Size = New System.Drawing.Size(258, 270)
        Me.grpFrequencyAmplitudeSweep.TabIndex = 91
        Me.grpFrequencyAmplitudeSweep.TabStop = False
        Me.grpFrequencyAmplitudeSweep.Text = "Frequency / Amplitude Sweep"
        '
        'btnStartFullAmplitudeSweep
        '
        Me.btnStartFullAmplitudeSweep.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnStartFullAmplitudeSweep.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnStartFullAmplitudeSweep.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnStartFullAmplitudeSweep.ButtonImage = Nothing
        Me.btnStartFullAmplitudeSweep.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStartFullAmplitudeSweep.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnStartFullAmplitudeSweep.ButtonStateLock = False
        Me.btnStartFullAmplitudeSweep.ButtonText = "Start Full Amplitude Sweep"
        Me.btnStartFullAmplitudeSweep.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStartFullAmplitudeSweep.Location = New System.Drawing.Point(132, 178)
        Me.btnStartFullAmplitudeSweep.Name = "btnStartFullAmplitudeSweep"
        Me.btnStartFullAmplitudeSweep.Size = New System.Drawing.Size(120, 32)
        Me.btnStartFullAmplitudeSweep.TabIndex = 40
        '
        'chkUseMidscaleAmplitude
        '
        Me.chkUseMidscaleAmplitude.AutoSize = True
        Me.chkUseMidscaleAmplitude.Checked = True
        Me.chkUseMidscaleAmplitude.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseMidscaleAmplitude.Location = New System.Drawing.Point(6, 245)
        Me.chkUseMidscaleAmplitude.Name = "chkUseMidscaleAmplitude"
        Me.chkUseMidscaleAmplitude.Size = New System.Drawing.Size(139, 17)
        Me.chkUseMidscaleAmplitude.TabIndex = 39
        Me.chkUseMidscaleAmplitude.Text = "Use Midscale Amplitude"
        Me.chkUseMidscaleAmplitude.UseVisualStyleBackColor = True
        '
        'tmrDataLoggerDuration
        '
        Me.tmrDataLoggerDuration.Interval = 5000
        '
        'tmrFlash
        '
        Me.tmrFlash.Interval = 750
        '
        'lblCommand
        '
        Me.lblCommand.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblCommand.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblCommand.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblCommand.LabelText = "Command (enter to send)"
        Me.lblCommand.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCommand.Location = New System.Drawing.Point(8, 114)
        Me.lblCommand.Name = "lblCommand"
        Me.lblCommand.Size = New System.Drawing.Size(138, 20)
        Me.lblCommand.TabIndex = 92
        '
        'conMenuStrip
        '
        Me.conMenuStrip.Name = "conMenuStrip"
        Me.conMenuStrip.Size = New System.Drawing.Size(61, 4)
        '
        'zg4
        '
        Me.zg4.Location = New System.Drawing.Point(1003, 685)
        Me.zg4.Name = "zg4"
        Me.zg4.ScrollGrace = 0
        Me.zg4.ScrollMaxX = 0
        Me.zg4.ScrollMaxY = 0
        Me.zg4.ScrollMaxY2 = 0
        Me.zg4.ScrollMinX = 0
        Me.zg4.ScrollMinY = 0
        Me.zg4.ScrollMinY2 = 0
        Me.zg4.Size = New System.Drawing.Size(470, 335)
        Me.zg4.TabIndex = 93
        '
        'lblFFTPeaks
        '
        Me.lblFFTPeaks.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFFTPeaks.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblFFTPeaks.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblFFTPeaks.LabelText = "FFT Peaks [Hz] (amp)"
        Me.lblFFTPeaks.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFFTPeaks.Location = New System.Drawing.Point(1479, 685)
        Me.lblFFTPeaks.Name = "lblFFTPeaks"
        Me.lblFFTPeaks.Size = New System.Drawing.Size(183, 24)
        Me.lblFFTPeaks.TabIndex = 167
        '
        'lstFFTPeaks
        '
        Me.lstFFTPeaks.FormattingEnabled = True
        Me.lstFFTPeaks.IntegralHeight = False
        Me.lstFFTPeaks.Location = New System.Drawing.Point(1479, 710)
        Me.lstFFTPeaks.Name = "lstFFTPeaks"
        Me.lstFFTPeaks.Size = New System.Drawing.Size(183, 310)
        Me.lstFFTPeaks.TabIndex = 168
        '
        'tmrFullAmplitudeSweep
        '
        Me.tmrFullAmplitudeSweep.Interval = 250
        '
        'grpFFT
        '
        Me.grpFFT.Controls.Add(Me.btnRINTest)
        Me.grpFFT.Controls.Add(Me.btnFFTSingleShot)
        Me.grpFFT.Controls.Add(Me.lblFFTMode)
        Me.grpFFT.Controls.Add(Me.grpFFTMode)
        Me.grpFFT.Controls.Add(Me.lblSamplingRateFFT)
        Me.grpFFT.Controls.Add(Me.lblXAxisType)
        Me.grpFFT.Controls.Add(Me.numNumSamplesFFT)
        Me.grpFFT.Controls.Add(Me.lblNumSamplesFFT)
        Me.grpFFT.Controls.Add(Me.numSamplingRateFFT)
        Me.grpFFT.Controls.Add(Me.btnFFTContinuous)
        Me.grpFFT.Controls.Add(Me.grpXAxisType)
        Me.grpFFT.Location = New System.Drawing.Point(2, 711)
        Me.grpFFT.Name = "grpFFT"
        Me.grpFFT.Size = New System.Drawing.Size(520, 84)
        Me.grpFFT.TabIndex = 169
        Me.grpFFT.TabStop = False
        Me.grpFFT.Text = "FFT"
        '
        'btnRINTest
        '
        Me.btnRINTest.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnRINTest.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnRINTest.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnRINTest.ButtonImage = Nothing
        Me.btnRINTest.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRINTest.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnRINTest.ButtonStateLock = False
        Me.btnRINTest.ButtonText = "RIN Test"
        Me.btnRINTest.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRINTest.Location = New System.Drawing.Point(404, 57)
        Me.btnRINTest.Name = "btnRINTest"
        Me.btnRINTest.Size = New System.Drawing.Size(100, 24)
        Me.btnRINTest.TabIndex = 181
        '
        'btnFFTSingleShot
        '
        Me.btnFFTSingleShot.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnFFTSingleShot.ButtonGradientColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnFFTSingleShot.ButtonGradientColor2 = System.Drawing.Color.LightGray
        Me.btnFFTSingleShot.ButtonImage = Nothing
        Me.btnFFTSingleShot.ButtonImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnFFTSingleShot.ButtonState = dragonGB.dragonGB.States.Normal
        Me.btnFFTSingleShot.ButtonStateLock = False
        Me.btnFFTSingleShot.ButtonText = "Single-Shot"
        Me.btnFFTSingleShot.ButtonTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnFFTSingleShot.Location = New System.Drawing.Point(404, 33)
        Me.btnFFTSingleShot.Name = "btnFFTSingleShot"
        Me.btnFFTSingleShot.Size = New System.Drawing.Size(100, 24)
        Me.btnFFTSingleShot.TabIndex = 180
        '
        'lblFFTMode
        '
        Me.lblFFTMode.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFFTMode.LabelGradientColor1 = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblFFTMode.LabelGradientColor2 = System.Drawing.Color.White
        Me.lblFFTMode.LabelText = "FFT Mode"
        Me.lblFFTMode.LabelTextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFFTMode.Location = New System.Drawing.Point(314, 19)
        Me.lblFFTMode.Name = "lblFFTMode"
        Me.lblFFTMode.Size = New System.Drawing.Size(80, 20)
        Me.lblFFTMode.TabIndex = 178
        '
        'grpFFTMode
        '
        Me.grpFFTMode.Controls.Add(Me.rboFFT)
        Me.grpFFTMode.Controls.Add(Me.rboRIN)
        Me.grpFFTMode.Location = New System.Drawing.Point(314, 34)
        Me.grpFFTMode.Name = "grpFFTMode"
        Me.grpFFTMode.Size = New System.Drawing.Size(81, 44)
        Me.grpFFTMode.TabIndex = 179
        Me.grpFFTMode.TabStop = False
        '
        'rboFFT
        '
        Me.rboFFT.AutoSize = True
        Me.rboFFT.Checked = True
        Me.rboFFT.Location = New System.Drawing.Point(6, 7)
        Me.rboFFT.Name = "rboFFT"
        Me.rboFFT.Size = New System.Drawing.Size(44, 17)
        Me.rboFFT.TabIndex = 171
        Me.rboFFT.TabStop = True
        Me.rboFFT.Text = "FFT"
        Me.rboFFT.UseVisualStyleBackColor = True
        '
        'rboRIN
        '
        Me.rboRIN.AutoSize = True
        Me.rboRIN.Location = New System.Drawing.Point(6, 25)
        Me.rboRIN.Name = "rboRIN"
        Me.rboRIN.Size = New System.Drawing.Size(44, 17)
        Me.rboRIN.TabIndex = 172
        Me.rboRIN.Text = "RIN"
        Me.rboRIN.UseVisualStyleBackColor = True
        '
        'grpXAxisType
        '
        Me.grpXAxisType.Controls.Add(Me.rboXAxisTypeLinear)
        Me.grpXAxisType.Controls.Add(Me.rboXAxisTypeLog)
        Me.grpXAxisType.Location = New System.Drawing.Point(228, 34)
        Me.grpXAxisType.Name = "grpXAxisType"
        Me.grpXAxisType.Size = New System.Drawing.Size(81, 44)
        Me.grpXAxisType.TabIndex = 177
        Me.grpXAxisType.TabStop = False
        '
        'zg5
        '
        Me.zg5.Location = New System.Drawing.Point(1003, 3)
        Me.zg5.Name = "zg5"
        Me.zg5.ScrollGrace = 0
        Me.zg5.ScrollMaxX = 0
        Me.zg5.ScrollMaxY = 0
        Me.zg5.ScrollMaxY2 = 0
        Me.zg5.ScrollMinX = 0
        Me.zg5.ScrollMinY = 0
        Me.zg5.ScrollMinY2 = 0
        Me.zg5.Size = New System.Drawing.Size(470, 340)
        Me.zg5.TabIndex = 170
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1664, 1022)
        Me.Controls.Add(Me.zg5)
        Me.Controls.Add(Me.lstStatus)
        Me.Controls.Add(Me.lstFFTPeaks)
        Me.Controls.Add(Me.lblFFTPeaks)
        Me.Controls.Add(Me.lblCommand)
        Me.Controls.Add(Me.zg4)
        Me.Controls.Add(Me.grpConfiguration)
        Me.Controls.Add(Me.grpFrequencyAmplitudeSweep)
        Me.Controls.Add(Me.zg0)
        Me.Controls.Add(Me.zg3)
        Me.Controls.Add(Me.picSchematic)
        Me.Controls.Add(Me.txtCommand)
        Me.Controls.Add(Me.zg2)
        Me.Controls.Add(Me.lblTimerEvents)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lstTimerEvents)
        Me.Controls.Add(Me.zg1)
        Me.Controls.Add(Me.grpCurrentSettings)
        Me.Controls.Add(Me.grpFFT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.numFrequencySweepStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFrequencySweepStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAmplitudeSweepStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAmplitudeSweepStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFrequencyDelta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAmplitudeDelta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUSBComPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSchematic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCurrentSettings.ResumeLayout(False)
        Me.grpCurrentSettings.PerformLayout()
        Me.pnlDataLogger.ResumeLayout(False)
        CType(Me.numDataLoggerDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTimePerLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLog.ResumeLayout(False)
        Me.pnlLog.PerformLayout()
        CType(Me.picChannel8Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numChannel8Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picChannel7Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picChannel6Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picChannel5Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picChannel4Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picChannel3Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picChannel2Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picChannel1Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numChannel2Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numChannel3Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numChannel7Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numChannel4Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numChannel6Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numChannel5Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numChannel1Wavelength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOnOffMod.ResumeLayout(False)
        CType(Me.numSamplingRateFFT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNumSamplesFFT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPowerScalingFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpConfiguration.ResumeLayout(False)
        Me.grpConfiguration.PerformLayout()
        Me.grpFrequencyAmplitudeSweep.ResumeLayout(False)
        Me.grpFrequencyAmplitudeSweep.PerformLayout()
        Me.grpFFT.ResumeLayout(False)
        Me.grpFFTMode.ResumeLayout(False)
        Me.grpFFTMode.PerformLayout()
        Me.grpXAxisType.ResumeLayout(False)
        Me.grpXAxisType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
