Imports System.IO

''' <summary>
''' Tests the serial exchange with the driver. Buttons and typed commands send lines and then st,
''' and SerialPortRead parses the replies into a channel's row.
''' </summary>
Public Class SerialTests

    <Fact>
    Public Sub ChannelButtonsSendTheStateAndShowTheDriversReply()
        WithDriver(
            Sub(form)
                ' Each channel button sends the channel select and the state, then st. The row is
                ' then filled from the status reply.
                Click(form.btnChannel3On)
                Assert.Equal("on", form.txtChannel3State.Text)
                ' Only the addressed channel's label is enabled.
                Assert.True(form.lblChannel3.Enabled)
                Assert.False(form.lblChannel1.Enabled)
                Click(form.btnChannel3Mod)
                Assert.Equal("mod", form.txtChannel3State.Text)
                Click(form.btnChannel3Off)
                Assert.Equal("off", form.txtChannel3State.Text)
                ' Turning a channel off shows zero amplitude and frequency in fixed widths of four
                ' and seven characters.
                Assert.Equal("0000", form.txtChannel3Amplitude.Text)
                Assert.Equal("000.000", form.txtChannel3Frequency.Text)
                ' ReceivedSoFar waits until 0.3 s pass with no new line, so all nine commands have
                ' arrived before the comparison.
                Assert.Equal({"ch3", "on", "st", "ch3", "mod", "st", "ch3", "off", "st"}, ReceivedSoFar())
            End Sub)
    End Sub

    <Fact>
    Public Sub TypedCommandIsSentWithStatusAndAnEmptyOneIsRefused()
        WithDriver(
            Sub(form)
                form.txtCommand.Text = "am 512"
                ' Character 13 is Enter, which sends the typed text.
                Raise(form.txtCommand, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                ' The reply to the following st fills channel 1's row, with 512 padded to four
                ' digits.
                Assert.Equal("0512", form.txtChannel1Amplitude.Text)
                form.txtCommand.Text = ""
                Raise(form.txtCommand, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                Assert.Equal("cannot send null command", form.lstStatus.Items(form.lstStatus.Items.Count - 1))
                Assert.Equal({"am 512", "st"}, ReceivedSoFar())
            End Sub)
    End Sub

    <Fact>
    Public Sub ImportFromDriverFillsEveryRowAndStopsTheFlashing()
        WithDriver(
            Sub(form)
                Click(form.btnChannel5Mod)
                ' Blanks some rows so that the import has to refill them.
                For Each box In {form.txtChannel1State, form.txtChannel5State, form.txtChannel8State}
                    box.Text = ""
                Next
                Click(form.btnImportSettingsFromDriver)
                Assert.Equal("mod", form.txtChannel5State.Text)
                Assert.Equal("off", form.txtChannel1State.Text)
                Assert.Equal("off", form.txtChannel8State.Text)
                ' The import addresses all eight channels in order, each followed by st.
                Assert.Equal(Enumerable.Range(1, 8).SelectMany(Function(ch) {"ch" & ch, "st"}), ReceivedSoFar().Skip(3))
                ' Once the import is done, the flash timer stops within 3 s and the button stays
                ' WhiteSmoke.
                Assert.True(WaitUntil(Function() Not form.tmrFlash.Enabled, 3))
                Assert.Equal(Color.WhiteSmoke, form.btnImportSettingsFromDriver.ButtonGradientColor1)
            End Sub)
    End Sub

    <Fact>
    Public Sub SerialPortReadParsesTheLinesThatCome()
        ' Here a second pseudo-terminal takes the driver's place, so the test writes the replies
        ' itself.
        Dim peer As String = Path.GetFullPath("COM1-peer")
        WithLink("pty,link=" & peer & ",raw,echo=0",
            Sub()
                WithForm(
                    Sub(form)
                        Using driverEnd As New FileStream(peer, FileMode.Open, FileAccess.Write)
                            form.serialPort.PortName = "COM1"
                            form.serialPort.Open()
                            Dim reply = Sub(text As String)
                                            ' ASCII gives one byte per character, so text.Length
                                            ' is the byte count.
                                            driverEnd.Write(System.Text.Encoding.ASCII.GetBytes(text), 0, text.Length)
                                            driverEnd.Flush()
                                            ' Passing st makes SerialPortRead parse the text as a
                                            ' status reply.
                                            CallPrivate(form, "SerialPortRead", "st")
                                        End Sub
                            ' NUL and LF are dropped; a last line without CR is left out.
                            reply("Ch 6: (mod)" & vbCrLf & "Am: 0042" & vbCr & Chr(0) & "Freq 123.456" & vbCr & "Phase 7" & vbCr & "Ch 2: (on")
                            Assert.Equal({"mod", "0042", "123.456"}, {form.txtChannel6State.Text, form.txtChannel6Amplitude.Text, form.txtChannel6Frequency.Text})
                            ' Channel 2's line has no CR, so its row keeps the zero frequency.
                            Assert.Equal("000.000", form.txtChannel2Frequency.Text)
                            ' Lines that do not come give empty fields.
                            reply("Ch 4: (on)" & vbCr & "Am: 0100" & vbCr)
                            ' With no Freq line, the frequency field shows seven zeros.
                            Assert.Equal({"on", "0100", "0000000"}, {form.txtChannel4State.Text, form.txtChannel4Amplitude.Text, form.txtChannel4Frequency.Text})
                            ' A line too short to parse ends in a message, and no row changes.
                            reply("Ch 7: (on)" & vbCr & "X" & vbCr)
                            Assert.Equal("off", form.txtChannel7State.Text)
                            ' Exactly one dialog is expected, for the line X.
                            Assert.Single(Dialogs)
                            Dialogs.Clear()
                            ' Closes the port while the peer stream is still open.
                            form.serialPort.Close()
                        End Using
                    End Sub)
            End Sub)
    End Sub

End Class
