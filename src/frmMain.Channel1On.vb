' Switches a device's channel 1 on by sending serial commands when its button is clicked, plus a
' wrapper that unpacks object arguments for status updates.
Imports System.Threading
Imports NationalInstruments.DAQmx
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Delegate Methods "

    Private Sub DelegateUpdateStatusListBox(ByVal objData1 As Object, ByVal objData2 As Object)
        ' CInt and CStr throw if the objects can't convert.
        UpdateStatusListBox(CInt(objData1), CStr(objData2))
    End Sub

#End Region

    Private Sub btnChannel1On_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChannel1On.Click
        Try
            ' A numeric value of 3 gives "COM3".
            serialPort.PortName = "COM" & numUSBComPort.Value
            serialPort.Open()
            SerialPortWrite("ch1", True)
            SerialPortWrite("on", False)
            SerialPortWrite("st", True)
            serialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.NewLine & ex.StackTrace)
        End Try
    End Sub


End Class
