' Exception whose message always says that QueryPerformanceCounter in Kernel32 returned 0.
Option Strict On

Public Class StopwatchException
    Inherits ApplicationException
    Overrides ReadOnly Property Message() As String
        Get
            Return "Stopwatch: QueryPerformanceCounter[Kernel32] returned 0"
        End Get
    End Property

End Class
