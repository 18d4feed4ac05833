' Provides helpers for the main form: sending carriage-return-terminated commands over a serial
' port, logging progress into two list boxes, probing a StreamWriter, and copying one channel's
' settings into its set of channel controls while highlighting that channel's label. Logging works
' in two steps: mode 0 adds an entry and selects it, then mode 1 extends that selected entry with
' a dot-padded result. Most helpers catch their own exceptions and show them in a message box
' instead of rethrowing, so callers cannot tell that a step failed.
Imports System.Math
Imports System.Threading.Thread
Imports ZedGraph
Imports System.Drawing
Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports System.Runtime.InteropServices
Imports dragonGB.Logger
Imports alglib
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Global Variables and Data Structures"

    ''' <summary>
    ''' Delegate signatures taking one, two or three untyped Object arguments, so any Sub of that
    ''' arity over Object parameters can be wrapped.
    ''' </summary>
    Private Delegate Sub Invoker1(obj1 As Object)
    Private Delegate Sub Invoker2(obj1 As Object, obj2 As Object)
    Private Delegate Sub Invoker3(obj1 As Object, obj2 As Object, obj3 As Object)

    ''' <summary>
    ''' Groups a cutoff value with four parallel arrays; the arrays stay Nothing until allocated,
    ''' and because this is a Structure, copying it copies the array references, so both copies
    ''' share the same arrays.
    ''' </summary>
    Private Structure Spectral

        Public cutf As Double
        Public freq() As Double
        Public magn() As Double
        Public thresh() As Double
        Public x() As Double

    End Structure

#End Region

#Region "Communication Subroutines"

    ''' <summary>
    ''' The status entry is added before the write, so a log line appears even when the write then
    ''' fails; vbCr is appended as the terminator, and when isReadCommand is True the response is
    ''' read straight after the write with the same command text.
    ''' </summary>
    Private Sub SerialPortWrite(command As String, isReadCommand As Boolean)

        Try
            ' ### Update status information
            UpdateStatusListBox(0, "  sending string '" & command & "'")

            ' ### Send command to serial port.
            serialPort.Write(command & vbCr)

            ' ### Update the serial in box with the response.
            If isReadCommand = True Then

                SerialPortRead(command)

            End If

        Catch ex As Exception

            ' Errors such as writing to a closed port end up here and are not rethrown, so the
            ' caller carries on as if the command had been sent.
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)

        End Try

    End Sub

#End Region

#Region "Utility Subroutines"

    ' ### Verify stream wrier is open (ready).
    Private Function StreamWriterOpenCheck(sw As IO.StreamWriter) As Boolean

        ' ### Determine if stream writer is open.
        Try

            ' Seeking zero bytes from the current position leaves the stream where it is, but
            ' throws if the writer is Nothing, its stream is closed, or the stream cannot seek;
            ' all of these return False.
            sw.BaseStream.Seek(0, IO.SeekOrigin.Current)

        Catch ex As Exception

            Return False

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Enables only the label of the given channel (1 to 8) and disables the other seven, e.g. 3
    ''' leaves lblChannel3 alone enabled; there is no Case Else, so any other number leaves every
    ''' label as it was.
    ''' </summary>
    Private Sub UpdateActiveChannelLabel(channelNumber As Integer)

        Try

            Select Case channelNumber

                Case Is = 1
                    lblChannel1.Enabled = True
                    lblChannel2.Enabled = False
                    lblChannel3.Enabled = False
                    lblChannel4.Enabled = False
                    lblChannel5.Enabled = False
                    lblChannel6.Enabled = False
                    lblChannel7.Enabled = False
                    lblChannel8.Enabled = False

                Case Is = 2
                    lblChannel1.Enabled = False
                    lblChannel2.Enabled = True
                    lblChannel3.Enabled = False
                    lblChannel4.Enabled = False
                    lblChannel5.Enabled = False
                    lblChannel6.Enabled = False
                    lblChannel7.Enabled = False
                    lblChannel8.Enabled = False

                Case Is = 3
                    lblChannel1.Enabled = False
                    lblChannel2.Enabled = False
                    lblChannel3.Enabled = True
                    lblChannel4.Enabled = False
                    lblChannel5.Enabled = False
                    lblChannel6.Enabled = False
                    lblChannel7.Enabled = False
                    lblChannel8.Enabled = False

                Case Is = 4
                    lblChannel1.Enabled = False
                    lblChannel2.Enabled = False
                    lblChannel3.Enabled = False
                    lblChannel4.Enabled = True
                    lblChannel5.Enabled = False
                    lblChannel6.Enabled = False
                    lblChannel7.Enabled = False
                    lblChannel8.Enabled = False

                Case Is = 5
                    lblChannel1.Enabled = False
                    lblChannel2.Enabled = False
                    lblChannel3.Enabled = False
                    lblChannel4.Enabled = False
                    lblChannel5.Enabled = True
                    lblChannel6.Enabled = False
                    lblChannel7.Enabled = False
                    lblChannel8.Enabled = False

                Case Is = 6
                    lblChannel1.Enabled = False
                    lblChannel2.Enabled = False
                    lblChannel3.Enabled = False
                    lblChannel4.Enabled = False
                    lblChannel5.Enabled = False
                    lblChannel6.Enabled = True
                    lblChannel7.Enabled = False
                    lblChannel8.Enabled = False

                Case Is = 7
                    lblChannel1.Enabled = False
                    lblChannel2.Enabled = False
                    lblChannel3.Enabled = False
                    lblChannel4.Enabled = False
                    lblChannel5.Enabled = False
                    lblChannel6.Enabled = False
                    lblChannel7.Enabled = True
                    lblChannel8.Enabled = False

                Case Is = 8
                    lblChannel1.Enabled = False
                    lblChannel2.Enabled = False
                    lblChannel3.Enabled = False
                    lblChannel4.Enabled = False
                    lblChannel5.Enabled = False
                    lblChannel6.Enabled = False
                    lblChannel7.Enabled = False
                    lblChannel8.Enabled = True

            End Select

        Catch ex As Exception

            MsgBox(ex.Message & vbNewLine & ex.StackTrace)

        End Try

    End Sub

    ''' <summary>
    ''' Same two-mode scheme as UpdateStatusListBox, applied to lstTimerEvents; any mode other than
    ''' 0 or 1 only refreshes the list.
    ''' </summary>
    Private Sub UpdateRawDataListBox(mode As Integer, strText As String)

        Try

            ' ### Update status listbox. Mode 0 adds a new item. Mode 1 updates current item.
            Select Case mode

                Case Is = 0
                    lstTimerEvents.Items.Add(strText)
                    ' Selecting the new last item scrolls it into view and makes it the entry that
                    ' a later mode 1 call will extend.
                    lstTimerEvents.SelectedIndex = lstTimerEvents.Items.Count - 1

                Case Is = 1
                    ' Mode 1 relies on a prior mode 0 call having selected the last item; with no
                    ' selection, SelectedItem is Nothing and the resulting exception goes to the
                    ' message box. The text is padded with dots to 100 characters before strText
                    ' is appended, e.g. a 20-character entry plus "OK" becomes the entry, 80 dots,
                    ' then "OK"; entries already 100 characters or longer get no dots.
                    Dim strLast As String = lstTimerEvents.SelectedItem.ToString
                    lstTimerEvents.Items.Item(lstTimerEvents.Items.Count - 1) = strLast.PadRight(100, ".") & strText

            End Select

            ' ### Refresh the listbox.
            lstTimerEvents.Refresh()

        Catch ex As Exception

            MsgBox(ex.Message & vbNewLine & ex.StackTrace)

        End Try

    End Sub

    ''' <summary>
    ''' channelNumber arrives as a String and is converted to a number for the Case comparisons, so
    ''' "3" selects channel 3, while non-numeric text throws and is reported. Amplitude is
    ''' zero-padded to 4 characters and frequency to 7, e.g. "25" becomes "0025" and "1000" becomes
    ''' "0001000"; longer strings are left unchanged. A wavelength of -1, the default, leaves the
    ''' wavelength control unchanged.
    ''' </summary>
    Private Sub UpdateCurrentSettings(amplitude As String, channelNumber As String, channelState As String, frequency As String, phase As String, Optional wavelength As Integer = -1)

        Try

            Select Case channelNumber

                Case 1
                    txtChannel1Amplitude.Text = amplitude.PadLeft(4, "0")
                    txtChannel1Frequency.Text = frequency.PadLeft(7, "0")
                    txtChannel1State.Text = channelState
                    If wavelength <> -1 Then
                        ' A wavelength outside this control's Minimum and Maximum throws, and the
                        ' jump to the Catch block then also skips the label update below.
                        numChannel1Wavelength.Value = wavelength
                    End If

                Case 2
                    txtChannel2Amplitude.Text = amplitude.PadLeft(4, "0")
                    txtChannel2Frequency.Text = frequency.PadLeft(7, "0")
                    txtChannel2State.Text = channelState
                    If wavelength <> -1 Then
                        numChannel2Wavelength.Value = wavelength
                    End If

                Case 3
                    txtChannel3Amplitude.Text = amplitude.PadLeft(4, "0")
                    txtChannel3Frequency.Text = frequency.PadLeft(7, "0")
                    txtChannel3State.Text = channelState
                    If wavelength <> -1 Then
                        numChannel3Wavelength.Value = wavelength
                    End If

                Case 4
                    txtChannel4Amplitude.Text = amplitude.PadLeft(4, "0")
                    txtChannel4Frequency.Text = frequency.PadLeft(7, "0")
                    txtChannel4State.Text = channelState
                    If wavelength <> -1 Then
                        numChannel4Wavelength.Value = wavelength
                    End If

                Case 5
                    txtChannel5Amplitude.Text = amplitude.PadLeft(4, "0")
                    txtChannel5Frequency.Text = frequency.PadLeft(7, "0")
                    txtChannel5State.Text = channelState
                    If wavelength <> -1 Then
                        numChannel5Wavelength.Value = wavelength
                    End If

                Case 6
                    txtChannel6Amplitude.Text = amplitude.PadLeft(4, "0")
                    txtChannel6Frequency.Text = frequency.PadLeft(7, "0")
                    txtChannel6State.Text = channelState
                    If wavelength <> -1 Then
                        numChannel6Wavelength.Value = wavelength
                    End If

                Case 7
                    txtChannel7Amplitude.Text = amplitude.PadLeft(4, "0")
                    txtChannel7Frequency.Text = frequency.PadLeft(7, "0")
                    txtChannel7State.Text = channelState
                    If wavelength <> -1 Then
                        numChannel7Wavelength.Value = wavelength
                    End If

                Case 8
                    txtChannel8Amplitude.Text = amplitude.PadLeft(4, "0")
                    txtChannel8Frequency.Text = frequency.PadLeft(7, "0")
                    txtChannel8State.Text = channelState
                    If wavelength <> -1 Then
                        numChannel8Wavelength.Value = wavelength
                    End If

            End Select

            ' Runs after the text fields are filled, for any channel value; a number outside 1 to
            ' 8 reaches this call but changes no label.
            UpdateActiveChannelLabel(channelNumber)

        Catch ex As Exception

            MsgBox(ex.Message & vbNewLine & ex.StackTrace)

        End Try

    End Sub

    ''' <summary>
    ''' Mode 0 appends strText as a new entry and selects it; mode 1 extends the currently selected
    ''' entry, which SerialPortWrite's mode 0 call sets up.
    ''' </summary>
    Private Sub UpdateStatusListBox(mode As Integer, strText As String)

        Try

            ' ### Update status listbox. Mode 0 adds a new item. Mode 1 updates current item.
            Select Case mode

                Case Is = 0
                    lstStatus.Items.Add(strText)
                    lstStatus.SelectedIndex = lstStatus.Items.Count - 1

                Case Is = 1
                    ' Writes the extended text over the last item, not over the selected index, so
                    ' the two must coincide; this holds only while mode 0 is the last thing to
                    ' change the selection.
                    Dim strLast As String = lstStatus.SelectedItem.ToString
                    lstStatus.Items.Item(lstStatus.Items.Count - 1) = strLast.PadRight(100, ".") & strText

            End Select

            ' ### Refresh the listbox.
            lstStatus.Refresh()

        Catch ex As Exception

            MsgBox(ex.Message & vbNewLine & ex.StackTrace)

        End Try

    End Sub

#End Region

End Class
