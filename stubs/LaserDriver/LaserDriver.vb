' Stand-in for the eight-channel laser driver, a device that is not to be had here. It holds the other
' end of the virtual serial link, its standard input and output, which socat joins to the COM port,
' and answers what the program sends. Commands end in CR: chN (1-8) selects a channel, on, off and
' mod set its state, am N its amplitude, fr X its frequency, and st replies with its status at once.
' Other text is ignored. Every command received is logged on standard error.
Imports System.Globalization
Imports System.IO
Imports System.Text

Module LaserDriver

    Private ReadOnly states() As String = Enumerable.Repeat("off", 8).ToArray()
    Private ReadOnly amplitudes(7) As Integer
    Private ReadOnly frequencies(7) As Double
    Private selected As Integer = 0

    Sub Main()
        Dim link As Stream = Console.OpenStandardInput()
        Dim replies As Stream = Console.OpenStandardOutput()
        Dim command As New StringBuilder()
        Dim value As Integer = link.ReadByte()
        While value >= 0
            If value = 13 Then
                Dim reply As Byte() = Encoding.ASCII.GetBytes(Answer(command.ToString()))
                replies.Write(reply, 0, reply.Length)
                replies.Flush()
                command.Clear()
            ElseIf value <> 10 Then
                command.Append(ChrW(value))
            End If
            value = link.ReadByte()
        End While
    End Sub

    ''' <summary>
    ''' Carries out one command on the selected channel; returns the reply, empty for all but st.
    ''' </summary>
    Private Function Answer(ByVal command As String) As String
        Console.Error.WriteLine("received: " & command)
        Dim words() As String = command.Trim().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim argument As String = If(words.Length = 2, words(1), "")
        Dim amplitude As Integer
        Dim frequency As Double
        Select Case If(words.Length > 0, words(0), "")
            Case "ch1", "ch2", "ch3", "ch4", "ch5", "ch6", "ch7", "ch8"
                selected = CInt(words(0).Substring(2)) - 1
            Case "on", "off", "mod"
                states(selected) = words(0)
            Case "am"
                If Integer.TryParse(argument, amplitude) Then amplitudes(selected) = amplitude
            Case "fr"
                If Double.TryParse(argument, NumberStyles.Float, CultureInfo.InvariantCulture, frequency) Then frequencies(selected) = frequency
            Case "st"
                Return String.Format(CultureInfo.InvariantCulture, "Ch {0}: ({1}){4}Am: {2:0000}{4}Freq {3:000.000}{4}Phase 0{4}",
                                     selected + 1, states(selected), amplitudes(selected), frequencies(selected), vbCr)
        End Select
        Return ""
    End Function

End Module
