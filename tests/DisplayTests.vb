''' <summary>
''' Checks how the form's display reacts to input: a wavelength setting colours its swatch,
''' ConvertLambda2RGB maps wavelengths to spectrum colours, and the input source and power scaling
''' factor relabel and rescale four sweep graphs. Each test runs inside WithForm, which shows a
''' fresh form on the shared UI thread. Because of that, setting a control's value raises the form's
''' change handler before the next assert reads the result.
''' </summary>
Public Class DisplayTests

    <Fact>
    Public Sub WavelengthColoursItsSwatch()
        WithForm(
            Sub(form)
                ' 650 lies at the red end, so the swatch should be opaque pure red. ToArgb
                ' compares only the packed value, not how the Color was made.
                form.numChannel2Wavelength.Value = 650
                Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), form.picChannel2Wavelength.BackColor.ToArgb())
            End Sub)
    End Sub

    ''' <summary>
    ''' 379 and 781 fall just outside the range and expect black. The rows at 400 and 740 expect
    ''' channels below 255, so intensity falls off near both ends.
    ''' </summary>
    <Theory>
    <InlineData(379, 0, 0, 0)>
    <InlineData(400, 131, 0, 181)>
    <InlineData(470, 0, 169, 255)>
    <InlineData(500, 0, 255, 146)>
    <InlineData(545, 146, 255, 0)>
    <InlineData(600, 255, 190, 0)>
    <InlineData(740, 181, 0, 0)>
    <InlineData(781, 0, 0, 0)>
    Public Sub ConvertLambda2RgbFollowsTheSpectrum(ByVal lambda As Integer, ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer)
        WithForm(
            Sub(form)
                ' CallPrivate invokes the private method by reflection and returns Object, so the
                ' Color has to be unboxed.
                Dim colour = CType(CallPrivate(form, "ConvertLambda2RGB", lambda), Color)
                ' Comparing the three channels as one integer array ignores alpha, and a failure
                ' shows all three channels at once.
                Assert.Equal({red, green, blue}, {CInt(colour.R), CInt(colour.G), CInt(colour.B)})
            End Sub)
    End Sub

    <Fact>
    Public Sub InputSourceAndScalingFactorRescaleTheSweepGraphs()
        WithForm(
            Sub(form)
                Dim panes = {form.zg0, form.zg1, form.zg2, form.zg5}.Select(Function(g) g.GraphPane).ToList()
                ' Index 1 is the photodiode input: the scaling factor is disabled and the axes
                ' show volts up to a fixed 10.1.
                form.cboInputSource.SelectedIndex = 1
                Assert.False(form.numPowerScalingFactor.Enabled)
                Assert.All(panes, Sub(p) Assert.Equal("Photodiode Voltage [V]", p.YAxis.Title.Text))
                Assert.All(panes, Sub(p) Assert.Equal(10.1, p.YAxis.Scale.Max))
                form.cboInputSource.SelectedIndex = 0
                ' Back on index 0, each axis maximum is the scaling factor plus 0.1, and its major
                ' step is a fifth of that: 50 gives 50.1 and 10.02.
                form.numPowerScalingFactor.Value = 50
                Assert.True(form.numPowerScalingFactor.Enabled)
                Assert.All(panes, Sub(p) Assert.Equal("Optical Power [mW]", p.YAxis.Title.Text))
                Assert.All(panes, Sub(p) Assert.Equal(50.1, p.YAxis.Scale.Max))
                Assert.All(panes, Sub(p) Assert.Equal(50.1 / 5, p.YAxis.Scale.MajorStep))
            End Sub)
    End Sub

End Class
