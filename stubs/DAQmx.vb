' Stand-in for the NationalInstruments.DAQmx driver of the analog-input card, a device that is not to
' be had here. Its voltages come from a plain text file, one value a line, named by the environment
' variable DAQ_SAMPLES; each read takes the next values, wrapping at the end of the file, and
' completes after the time its samples take at the configured rate.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.Remoting.Messaging
Imports System.Threading

Namespace NationalInstruments.DAQmx

    Public Enum AITerminalConfiguration
        [Default] = -1
    End Enum

    Public Enum AIVoltageUnits
        Volts
    End Enum

    Public Enum SampleClockActiveEdge
        Rising
    End Enum

    Public Enum SampleQuantityMode
        FiniteSamples
    End Enum

    Public Enum TaskAction
        Verify
    End Enum

    Public Class Task
        Implements IDisposable

        Private samples As Double()
        Private position As Integer

        Public Sub New()
            Stream = New DaqStream(Me)
        End Sub

        Public ReadOnly Property AIChannels() As New AIChannelCollection
        Public ReadOnly Property Timing() As New Timing
        Public ReadOnly Property Stream() As DaqStream

        ''' <summary>
        ''' Verify loads the sample file, so a missing or unreadable file fails here.
        ''' </summary>
        Public Sub Control(ByVal action As TaskAction)
            Dim path As String = Environment.GetEnvironmentVariable("DAQ_SAMPLES")
            If String.IsNullOrEmpty(path) Then
                Throw New InvalidOperationException("DAQmx stand-in: DAQ_SAMPLES names no sample file; set it to a text file of voltages, one a line.")
            End If
            Try
                samples = File.ReadAllLines(path).Where(Function(line) line.Trim() <> "") _
                              .Select(Function(line) Double.Parse(line, CultureInfo.InvariantCulture)).ToArray()
            Catch ex As Exception
                Throw New InvalidOperationException("DAQmx stand-in: the sample file '" & path & "' named by DAQ_SAMPLES cannot be read: " & ex.Message, ex)
            End Try
            If samples.Length = 0 Then
                Throw New InvalidOperationException("DAQmx stand-in: the sample file '" & path & "' named by DAQ_SAMPLES holds no values.")
            End If
            position = 0
        End Sub

        ''' <summary>
        ''' The next samplesPerChannel values for every channel, as Double(channel, sample).
        ''' </summary>
        Friend Function TakeSamples(ByVal samplesPerChannel As Integer) As Double(,)
            Dim data(AIChannels.Count - 1, samplesPerChannel - 1) As Double
            SyncLock Me
                For channel As Integer = 0 To AIChannels.Count - 1
                    For sample As Integer = 0 To samplesPerChannel - 1
                        data(channel, sample) = samples(position)
                        position = (position + 1) Mod samples.Length
                    Next
                Next
            End SyncLock
            Return data
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            samples = Nothing
        End Sub

    End Class

    Public Class AIChannelCollection

        Public ReadOnly Property Count() As Integer

        ''' <summary>
        ''' Every argument is ignored and only the channel count grows, so no physical channel is
        ''' bound. Each channel just reads the next values of the one shared sample file in turn,
        ''' where the real driver samples a separate input per channel.
        ''' </summary>
        Public Sub CreateVoltageChannel(ByVal physicalChannelName As String, ByVal nameToAssignChannel As String, ByVal terminalConfiguration As AITerminalConfiguration, ByVal minimumValue As Double, ByVal maximumValue As Double, ByVal units As AIVoltageUnits)
            _Count += 1
        End Sub

    End Class

    Public Class Timing

        Friend Property Rate() As Double

        ''' <summary>
        ''' Only the rate is kept; the clock source, edge, sample mode and sample count are ignored.
        ''' Here the rate serves only to set how long a read waits before it completes.
        ''' </summary>
        Public Sub ConfigureSampleClock(ByVal signalSource As String, ByVal rate As Double, ByVal activeEdge As SampleClockActiveEdge, ByVal sampleMode As SampleQuantityMode, ByVal samplesPerChannel As Long)
            Me.Rate = rate
        End Sub

    End Class

    Public Class DaqStream

        Friend ReadOnly Task As Task

        Friend Sub New(ByVal owner As Task)
            Task = owner
        End Sub

    End Class

    Public Class AnalogMultiChannelReader

        Private ReadOnly task As Task
        ' Callbacks go back to the thread that created the reader when SynchronizeCallbacks is set.
        Private ReadOnly context As SynchronizationContext = SynchronizationContext.Current

        Public Sub New(ByVal stream As DaqStream)
            task = stream.Task
        End Sub

        Public Property SynchronizeCallbacks() As Boolean

        Public Function BeginReadMultiSample(ByVal samplesPerChannel As Integer, ByVal callback As AsyncCallback, ByVal state As Object) As IAsyncResult
            Dim read As Func(Of Double(,)) =
                Function()
                    Dim data As Double(,) = task.TakeSamples(samplesPerChannel)
                    Thread.Sleep(CInt(1000 * samplesPerChannel / task.Timing.Rate))
                    Return data
                End Function
            Return read.BeginInvoke(
                Sub(ar)
                    If SynchronizeCallbacks AndAlso context IsNot Nothing Then
                        context.Post(Sub(unused) callback(ar), Nothing)
                    Else
                        callback(ar)
                    End If
                End Sub, state)
        End Function

        Public Function EndReadMultiSample(ByVal asyncResult As IAsyncResult) As Double(,)
            Dim read = DirectCast(DirectCast(asyncResult, AsyncResult).AsyncDelegate, Func(Of Double(,)))
            Return read.EndInvoke(asyncResult)
        End Function

    End Class

End Namespace
