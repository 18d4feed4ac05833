Option Strict On

''' <summary>
''' Measures elapsed time in seconds with the high-resolution performance counter. Raises
''' StopwatchException when a counter call returns 0.
''' </summary>
Public Class clsStopwatch

    Private startCount As Long
    Private stopCount As Long
    Private frequency As Long
    Private running As Boolean

    ''' <summary>
    ''' Starts timing from now. The name only labels the measurement at the call site.
    ''' </summary>
    Public Sub Start(ByVal name As String)
        If QueryPerformanceFrequency(frequency) = 0 Then Throw New StopwatchException
        startCount = ReadCounter()
        running = True
    End Sub

    ''' <summary>
    ''' Seconds from Start to now, or to Done once it has been called.
    ''' </summary>
    Public Function ElapsedTime() As Double
        Dim endCount As Long = If(running, ReadCounter(), stopCount)
        Return (endCount - startCount) / frequency
    End Function

    ''' <summary>
    ''' Stops timing; ElapsedTime keeps the time measured until now.
    ''' </summary>
    Public Sub Done()
        stopCount = ReadCounter()
        running = False
    End Sub

    Private Function ReadCounter() As Long
        Dim count As Long
        If QueryPerformanceCounter(count) = 0 Then Throw New StopwatchException
        Return count
    End Function

End Class
