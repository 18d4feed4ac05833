' Declares the controls and the working state of the main form, which is a partial class. The
' fields cover per-channel on, off and mod buttons, FFT and RIN acquisition settings, a data
' logger, amplitude and frequency sweeps, a DAQmx task with its multichannel reader, and six
' ZedGraph panes. The constructor builds the controls first. Dispose releases the component
' container and then defers to the base form.
Imports System.Array
Imports dragonGL.clsStringLibrary
Imports dragonGL.clsMathLibrary
Imports dragonGB.clsStringLibrary
Imports System.IO.Ports
Imports NationalInstruments.DAQmx
Imports ZedGraph

Imports System.IO
Imports System.Threading
Imports System.Math
Imports System
Imports System.ComponentModel

Imports System.Drawing
Imports System.Windows.Forms


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Channels 3 through 6 each get On, Off and Mod buttons, while channel 7 declares only On and
    ''' Off.
    ''' </summary>
    Friend WithEvents btnChannel7Off As dragonGB.dragonGB
    Friend WithEvents btnChannel7On As dragonGB.dragonGB
    Friend WithEvents btnChannel6Mod As dragonGB.dragonGB
    Friend WithEvents btnChannel6Off As dragonGB.dragonGB
    Friend WithEvents btnChannel6On As dragonGB.dragonGB
    Friend WithEvents btnChannel5Mod As dragonGB.dragonGB
    Friend WithEvents btnChannel5Off As dragonGB.dragonGB
    Friend WithEvents btnChannel5On As dragonGB.dragonGB
    Friend WithEvents btnChannel4Mod As dragonGB.dragonGB
    Friend WithEvents btnChannel4Off As dragonGB.dragonGB
    Friend WithEvents btnChannel4On As dragonGB.dragonGB
    Friend WithEvents btnChannel3Mod As dragonGB.dragonGB
    Friend WithEvents btnChannel3Off As dragonGB.dragonGB
    Friend WithEvents btnChannel3On As dragonGB.dragonGB
    Friend WithEvents grpOnOffMod As System.Windows.Forms.GroupBox
    Friend WithEvents lblCommand As dragonGL.dragonGL
    Friend WithEvents pnlLog As System.Windows.Forms.Panel
    Friend WithEvents pnlLink As System.Windows.Forms.Panel
    Friend WithEvents pnlDataLogger As System.Windows.Forms.Panel
    Friend WithEvents numPowerScalingFactor As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPowerScalingFactor As dragonGL.dragonGL
    Friend WithEvents conMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents numDataLoggerDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDataLoggerDuration As dragonGL.dragonGL
    Friend WithEvents numTimePerLine As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTimePerLine As dragonGL.dragonGL
    Friend WithEvents chkUseMidscaleAmplitude As System.Windows.Forms.CheckBox
    Friend WithEvents lblSamplingRateFFT As dragonGL.dragonGL
    Friend WithEvents numSamplingRateFFT As System.Windows.Forms.NumericUpDown
    Friend WithEvents zg4 As ZedGraph.ZedGraphControl
    Friend WithEvents numNumSamplesFFT As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNumSamplesFFT As dragonGL.dragonGL
    Friend WithEvents btnFFTContinuous As dragonGB.dragonGB
    Friend WithEvents lblFFTPeaks As dragonGL.dragonGL
    Friend WithEvents lstFFTPeaks As System.Windows.Forms.ListBox
    Friend WithEvents rboXAxisTypeLog As System.Windows.Forms.RadioButton
    Friend WithEvents rboXAxisTypeLinear As System.Windows.Forms.RadioButton
    Friend WithEvents lblXAxisType As dragonGL.dragonGL
    Friend WithEvents btnStartFullAmplitudeSweep As dragonGB.dragonGB
    Friend WithEvents tmrFullAmplitudeSweep As System.Windows.Forms.Timer
    Friend WithEvents grpFFT As System.Windows.Forms.GroupBox
    Friend WithEvents zg5 As ZedGraph.ZedGraphControl
    Friend WithEvents grpXAxisType As System.Windows.Forms.GroupBox
    Friend WithEvents cboInputSource As System.Windows.Forms.ComboBox
    Friend WithEvents lblInputSource As dragonGL.dragonGL
    Friend WithEvents lblFFTMode As dragonGL.dragonGL
    Friend WithEvents grpFFTMode As System.Windows.Forms.GroupBox
    Friend WithEvents rboFFT As System.Windows.Forms.RadioButton
    Friend WithEvents rboRIN As System.Windows.Forms.RadioButton
    Friend WithEvents btnFFTSingleShot As dragonGB.dragonGB
    Friend WithEvents btnRINTest As dragonGB.dragonGB

#Region " Variables & Objects "

    ''' <summary>
    ''' Fields that are not given a value start at VB defaults: Nothing for objects, strings and
    ''' arrays, and zero or False otherwise.
    ''' </summary>
    Private acquisitionMode As String
    Private activeLineCount As Integer = 0
    Private activeLineIndex As Integer = 0
    ''' <summary>
    ''' This dynamic array stays Nothing until it is sized with ReDim or assigned, so reading its
    ''' Length before then throws.
    ''' </summary>
    Private activeLineIndices() As Integer
    Private amplitudeMin As Double = 0
    Private amplitudeMax As Double = 1023
    ''' <summary>
    ''' Both span fields start at zero rather than at max minus min (1023 and 110), so nothing here
    ''' derives them from the bounds.
    ''' </summary>
    Private amplitudeSpan As Double = 0
    Private blnReady As Boolean = False
    Private blnSettingsUpdated As Boolean = False
    Private blnTaskIsActive As Boolean = False
    Private clsDataLoggerDuration As New clsStopwatch
    Private clsDataLoggerLineTime As New clsStopwatch
    Private contextCommand As String = String.Empty
    Private dataLoggerCycleIndex As Integer = 0
    Private dataLoggerDuration As Integer = 0
    ''' <summary>
    ''' In VB, an upper bound of 7 gives eight slots, indexed 0 through 7, which matches sWriter,
    ''' wavelengths and zg3RollingPointPairList.
    ''' </summary>
    Private dataLoggerPath(7) As String
    Private fftMode As Integer = 0
    Private flashIndex As Integer = 0
    Private frequencyMin As Double = 40
    Private frequencyMax As Double = 150
    Private frequencySpan As Double = 0
    ''' <summary>
    ''' The task and the reader start as Nothing, and blnTaskIsActive starts False alongside them.
    ''' </summary>
    Private myTask As NationalInstruments.DAQmx.Task
    ''' <summary>
    ''' nSamples is a Long while nSamplesDefault is an Integer, and both start at 100. samplingRate
    ''' and samplingRateDefault likewise both start at 1000.
    ''' </summary>
    Private nSamples As Long = 100
    Private nSamplesDefault As Integer = 100
    Private nSweepAmplitudes As Integer = 0
    Private nSweepFrequencies As Integer = 0
    Private powerScalingFactor As Double = 100
    Private rangeMax As Double = 10
    Private rangeMin As Double = -10
    Private reader As AnalogMultiChannelReader
    ''' <summary>
    ''' rinCount starts one below zero, while rinCountMax is 4.
    ''' </summary>
    Private rinCount As Integer = -1
    Private rinCountMax As Integer = 4
    Private rmsNoise As Double = 0
    Private samplingRate As Double = 1000
    Private samplingRateDefault As Double = 1000
    ''' <summary>
    ''' spec has no size until it is assigned.
    ''' </summary>
    Private spec() As Spectral
    Private sweepAmplitudeIndex As Integer = 0
    ''' <summary>
    ''' Sweep amplitudes are Integers but sweep frequencies are Doubles, and each list has its own
    ''' index and count field.
    ''' </summary>
    Private sweepAmplitudes() As Integer
    Private sweepFrequencies() As Double
    Private sweepFrequencyIndex As Integer = 0
    Private sWriter(7) As StreamWriter
    Private thresh As Double = -40.5
    Private wavelengths(7) As Integer
    ''' <summary>
    ''' Graphs 0 to 2 and graph 5 each pair one pane with one line and one rolling list. Graph 3
    ''' holds eight rolling lists, one per array slot, and graph 4 keeps only a pane.
    ''' </summary>
    Private zg0LineItem As LineItem
    Private zg0Pane As GraphPane
    Private zg0RollingPointPairList As RollingPointPairList
    Private zg1LineItem As LineItem
    Private zg1Pane As GraphPane
    Private zg1RollingPointPairList As RollingPointPairList
    Private zg2LineItem As LineItem
    Private zg2Pane As GraphPane
    Private zg2RollingPointPairList As RollingPointPairList
    Private zg3LineItem As LineItem
    Private zg3Pane As GraphPane
    Private zg3RollingPointPairList(7) As RollingPointPairList
    Private zg4Pane As GraphPane
    Private zg5LineItem As LineItem
    Private zg5Pane As GraphPane
    Private zg5RollingPointPairList As RollingPointPairList

#End Region

    ''' <summary>
    ''' InitializeComponent has to run first, because every WithEvents control field is Nothing
    ''' until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing when the form holds no container-owned components, so the
        ' check avoids a NullReferenceException. Managed cleanup runs only when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the form's own resources are released even when
        ' there is no container.
        MyBase.Dispose(disposing)
    End Sub

End Class
