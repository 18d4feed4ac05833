Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

' The tests share the card's sample file setting and the serial link, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs frmMain as the program does: shown on a thread of its own whose Windows Forms message loop
''' delivers clicks, timer ticks and the card's callbacks. A file dialog is answered with FileToOpen;
''' another dialog that the program opens is closed at once and its text kept in Dialogs, and a test
''' fails on any that it leaves there.
''' </summary>
Friend Module Harness

    Friend ReadOnly Dialogs As New List(Of String)

    ' The file that the next file dialog is answered with.
    Friend FileToOpen As String

    ' One UI thread for every test, as the program has one: here Mono's Windows Forms did not
    ' deliver the card's posted callbacks to the loop of a second thread.
    Private ReadOnly UiThread As SynchronizationContext = StartUiThread()

    Private Function StartUiThread() As SynchronizationContext
        Dim context As SynchronizationContext = Nothing
        Dim ready As New ManualResetEventSlim()
        Dim ui As New Thread(
            Sub()
                context = New WindowsFormsSynchronizationContext()
                SynchronizationContext.SetSynchronizationContext(context)
                ready.Set()
                Application.Run()
            End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ready.Wait()
        Return context
    End Function

    Friend Sub WithForm(ByVal body As Action(Of frmMain))
        Dim failure As Exception = Nothing
        UiThread.Send(
            Sub()
                Try
                    Dialogs.Clear()
                    Using form As New frmMain(), closer As New Windows.Forms.Timer() With {.Interval = 100}
                        AddHandler closer.Tick, Sub() CloseDialogs(form)
                        closer.Start()
                        form.Show()
                        Application.DoEvents()
                        body(form)
                        form.Close()
                    End Using
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub, Nothing)
        Assert.Empty(Dialogs)
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub CloseDialogs(ByVal main As Form)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim open = dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Open")
            If open IsNot Nothing AndAlso FileToOpen IsNot Nothing Then
                dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = FileToOpen
                FileToOpen = Nothing
                open.PerformClick()
            ElseIf dialog IsNot main Then
                Dim texts = dialog.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance) _
                                .Where(Function(f) f.FieldType Is GetType(String)) _
                                .Select(Function(f) CStr(f.GetValue(dialog)))
                Dialogs.Add(String.Join(" | ", texts))
                dialog.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pumps the message loop until the condition holds or the time runs out.
    ''' </summary>
    Friend Function WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        Loop While Date.Now < deadline
        Return False
    End Function

    ''' <summary>
    ''' Points the card stand-in at a fresh sample file holding these voltages.
    ''' </summary>
    Friend Sub UseSamples(ByVal voltages As IEnumerable(Of Double))
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(path, voltages.Select(Function(v) v.ToString(Globalization.CultureInfo.InvariantCulture)))
        Environment.SetEnvironmentVariable("DAQ_SAMPLES", path)
    End Sub

    ''' <summary>
    ''' Raises a control's event as a user's click or key press does, through its On... method.
    ''' </summary>
    Friend Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

    Friend Sub Click(ByVal target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' What socat and the laser driver stand-in said on standard error, "received: " left off.
    ''' </summary>
    Friend ReadOnly Received As New List(Of String)

    ''' <summary>
    ''' Received, once no line has come for 0.3 s.
    ''' </summary>
    Friend Function ReceivedSoFar() As List(Of String)
        Dim count As Integer = -1
        While count <> Received.Count
            count = Received.Count
            WaitUntil(Function() False, 0.3)
        End While
        Return Received
    End Function

    ''' <summary>
    ''' Links COM1 in the working folder, where the program opens it, to the given socat address, as
    ''' the README's start command does, for the length of the body.
    ''' </summary>
    Friend Sub WithLink(ByVal otherEnd As String, ByVal body As Action)
        Dim link As String = IO.Path.GetFullPath("COM1")
        Received.Clear()
        Using socat As New Process()
            socat.StartInfo = New ProcessStartInfo("socat", "pty,link=" & link & ",raw,echo=0 " & otherEnd) With {
                .UseShellExecute = False, .RedirectStandardError = True}
            AddHandler socat.ErrorDataReceived,
                Sub(sender, e)
                    If e.Data IsNot Nothing Then SyncLock Received : Received.Add(e.Data.Replace("received: ", "")) : End SyncLock
                End Sub
            socat.Start()
            socat.BeginErrorReadLine()
            Try
                For wait As Integer = 1 To 50
                    If IO.File.Exists(link) Then Exit For
                    Thread.Sleep(100)
                Next
                body()
            Finally
                socat.Kill()
                socat.WaitForExit()
                IO.File.Delete(link)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Runs the form with a fresh laser driver stand-in on COM1.
    ''' </summary>
    Friend Sub WithDriver(ByVal body As Action(Of frmMain))
        Dim driver As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LaserDriver.exe")
        WithLink("EXEC:""mono " & driver & """", Sub() WithForm(body))
    End Sub

    Friend Function CallPrivate(ByVal form As frmMain, ByVal name As String, ParamArray args() As Object) As Object
        Return GetType(frmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, args)
    End Function

    Friend Sub SetPrivateField(ByVal form As frmMain, ByVal name As String, ByVal value As Object)
        GetType(frmMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, value)
    End Sub

End Module
