' Stand-in for the Windows DLL kernel32, which is not to be had here: the calls the program makes,
' written in Visual Basic.
Public Module Kernel32

    ''' <summary>
    ''' The current count of the high-resolution counter; returns non-zero on success.
    ''' </summary>
    Public Function QueryPerformanceCounter(ByRef lpPerformanceCount As Long) As Integer
        lpPerformanceCount = Stopwatch.GetTimestamp()
        Return 1
    End Function

    ''' <summary>
    ''' Counts per second of the high-resolution counter; returns non-zero on success.
    ''' </summary>
    Public Function QueryPerformanceFrequency(ByRef lpFrequency As Long) As Integer
        lpFrequency = Stopwatch.Frequency
        Return 1
    End Function

End Module
