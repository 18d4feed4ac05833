' Stand-in for the ALGLIB numerical library, which no package registry here serves: the complex
' number type and the real-input FFT that the program calls. The transform itself is done by
' MathNet.Numerics.
Imports System.Numerics
Imports MathNet.Numerics.IntegralTransforms

Namespace alglib

    Public Structure complex
        Public x As Double
        Public y As Double
    End Structure

End Namespace

Public Module XAlglib

    ''' <summary>
    ''' The full complex transform of real input of any length n, unscaled:
    ''' f(k) = sum over j of a(j) * exp(-2 * pi * i * j * k / n), for k = 0 to n - 1.
    ''' </summary>
    Public Sub fftr1d(ByVal a As Double(), ByRef f As alglib.complex())
        Dim samples(a.Length - 1) As Complex
        For j As Integer = 0 To a.Length - 1
            samples(j) = New Complex(a(j), 0)
        Next
        Fourier.Forward(samples, FourierOptions.Matlab)
        ReDim f(a.Length - 1)
        For k As Integer = 0 To a.Length - 1
            f(k).x = samples(k).Real
            f(k).y = samples(k).Imaginary
        Next
    End Sub

End Module
