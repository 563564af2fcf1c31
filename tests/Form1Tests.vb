Imports AxULTIMAWATERFALLLib
Imports AxXCHARTLib
Imports ULTIMAWATERFALLLib

' Each test opens Form1 as the program does, with the designer's controls and the stand-ins that
' the host creates, and drives it as a user would.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1()

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ' One tick of Timer1, as the timer raises it.
    Private Sub Tick()
        Dim handler = GetType(Form1).GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        handler.Invoke(form, New Object() {form.Timer1, EventArgs.Empty})
    End Sub

    ' What the control inside a host shows.
    Private Shared Function Picture(ByVal host As Control) As Bitmap
        Dim shown = host.Controls(0)
        Dim result As New Bitmap(shown.Width, shown.Height)
        shown.DrawToBitmap(result, New Rectangle(0, 0, shown.Width, shown.Height))
        Return result
    End Function

    Private Shared Function IsBlack(ByVal picture As Bitmap, ByVal x As Integer, ByVal y As Integer) As Boolean
        Return picture.GetPixel(x, y).ToArgb() = Color.Black.ToArgb()
    End Function

    <Fact>
    Public Sub LoadSets3DAnd45DegreeWithTheHandlersInert()
        Assert.Equal(CheckState.Checked, form.Check1.CheckState)
        Assert.True(form.Option2.Checked)
        Assert.Equal("45 degree", form.Option2.Text)
        Assert.Equal(enumCharType.uw3D, form.UltimaWaterfall1.ChartType)
        Assert.Equal(enumCharDir.uwSlope, form.UltimaWaterfall1.ChartDirection)
        ' Had Check1's handler acted while Load checked the box, the Right2Left options would be off.
        Assert.True(form.Option5.Enabled)
    End Sub

    <Fact>
    Public Sub StartLabelsTheAxisAndRunsTheTimer()
        form.Command1.PerformClick()
        Assert.Equal("0Hz", form.Label3.Text)
        Assert.Equal("1000Hz", form.Label4.Text)
        Assert.True(form.Timer1.Enabled)
        Assert.Equal(100, form.Timer1.Interval)
    End Sub

    <Fact>
    Public Sub TickShowsThePeakOfTheTones()
        form.Command1.PerformClick()
        Tick()
        ' The first tick's tones are sin(i / 1.01) and sin(i / 3.99): 1024 / (2π · 1.01) = 161.36
        ' and 1024 / (2π · 3.99) = 40.85 cycles in the 1024 samples. The second lies nearer to its
        ' bin, 41, so it loses less to leakage: 2000 · 41 / 1024 = 80.08Hz. Its magnitude is about
        ' 16000 · 1024 / 2 · sin(0.15π) / (0.15π) = 7.88e6, and 20 · log10(7.88e6) = 137.9dB.
        Dim parts = form.Label1.Text.Split(" "c)
        Assert.Equal("80.08Hz", parts(0))
        Assert.EndsWith("dB", parts(1))
        Assert.InRange(CDbl(parts(1).Replace("dB", "")), 137.5, 138.5)
    End Sub

    <Fact>
    Public Sub StopHaltsTheTimerAndKeepsTheSpectrum()
        form.Command1.PerformClick()
        Tick()
        form.Command2.PerformClick()
        Dim before = Picture(form.XChart1)
        Tick()
        Dim after = Picture(form.XChart1)
        Assert.False(form.Timer1.Enabled)
        For x = 0 To before.Width - 1
            For y = 0 To before.Height - 1
                Assert.Equal(before.GetPixel(x, y), after.GetPixel(x, y))
            Next
        Next
    End Sub

    <Fact>
    Public Sub ChartCursorReadsTheBinUnderItClampedToTheChart()
        form.Command1.PerformClick()
        Tick()
        form.Command2.PerformClick()
        Dim events As New AxXChartEventMulticaster(form.XChart1)
        Dim decibels = Function(bin As Short) (form.FFT10241.GetPowerPt(bin) / form.FFT10241.PowerScaler).ToString("0.00") & "dB"
        ' The other tone's bin: 2000 · 161 / 1024 = 314.45Hz.
        events.CrossHair(161)
        Assert.Equal("314.45Hz " & decibels(161), form.Label1.Text)
        events.CrossHair(-7)
        Assert.Equal("0.00Hz " & decibels(0), form.Label1.Text)
        ' Past the last of the 512 points: 2000 · 511 / 1024 = 998.05Hz.
        events.CrossHair(700)
        Assert.Equal("998.05Hz " & decibels(511), form.Label1.Text)
    End Sub

    <Fact>
    Public Sub TickAddsAWaterfallRow()
        form.Command1.PerformClick()
        Dim bottom = form.UltimaWaterfall1.Height - 1
        Assert.True(IsBlack(Picture(form.UltimaWaterfall1), 41, bottom))
        Tick()
        ' At 45 degree the newest row lies along the bottom, one pixel a bin.
        Assert.False(IsBlack(Picture(form.UltimaWaterfall1), 41, bottom))
    End Sub

    <Fact>
    Public Sub DirectionOptionSetsWhereRowsRun()
        form.Command1.PerformClick()
        form.Option4.Checked = True
        Assert.Equal(enumCharDir.uwT2B, form.UltimaWaterfall1.ChartDirection)
        Tick()
        ' Top2Bottom puts the newest row at the top.
        Assert.False(IsBlack(Picture(form.UltimaWaterfall1), 41, 0))
    End Sub

    <Fact>
    Public Sub ThreeDBoxSwitchesTheTypeAndTheRight2LeftOptions()
        form.Check1.CheckState = CheckState.Unchecked
        Assert.Equal(enumCharType.uw2D, form.UltimaWaterfall1.ChartType)
        Assert.True(form.Option5.Enabled)
        Assert.True(form.Option6.Enabled)
        form.Check1.CheckState = CheckState.Checked
        Assert.Equal(enumCharType.uw3D, form.UltimaWaterfall1.ChartType)
        Assert.False(form.Option5.Enabled)
        Assert.False(form.Option6.Enabled)
    End Sub

    <Fact>
    Public Sub WaterfallCursorReadsFrequencyAndTimeForEachDirection()
        ' A bin is 2000 / 1024 Hz and a row or column 0.1 s.
        Dim events As New AxUltimaWaterfallEventMulticaster(form.UltimaWaterfall1)
        Dim width = CShort(form.UltimaWaterfall1.Width), height = CShort(form.UltimaWaterfall1.Height)
        form.Check1.CheckState = CheckState.Unchecked
        ' Right2Left: bin 100 at y = 100, 81 columns from the right edge.
        form.Option5.Checked = True
        events.CrossHair(width - 81S, 100)
        Assert.Equal("195.31Hz -8.10sec", form.Label5.Text)
        ' iRight2Left: 0 Hz at the bottom, so bin 100 is 100 pixels up.
        form.Option6.Checked = True
        events.CrossHair(width - 81S, height - 100S)
        Assert.Equal("195.31Hz -8.10sec", form.Label5.Text)
        ' 45 degree: 21 rows up from the bottom, moved 21 pixels right, so bin 100 - 21 = 79.
        form.Option2.Checked = True
        events.CrossHair(100, height - 21S)
        Assert.Equal("154.30Hz -2.10sec", form.Label5.Text)
        ' -45 degree: 20 rows down from the top, bin 100 - 20 = 80.
        form.Option1.Checked = True
        events.CrossHair(100, 20)
        Assert.Equal("156.25Hz -2.00sec", form.Label5.Text)
        ' -45 degree in 3D: the newest row lies below the ColorDepth band of 32 pixels.
        form.Check1.CheckState = CheckState.Checked
        events.CrossHair(100, 52)
        Assert.Equal("156.25Hz -2.00sec", form.Label5.Text)
        ' Top2Bottom: bin 100, 20 rows down from the top.
        form.Option4.Checked = True
        events.CrossHair(100, 20)
        Assert.Equal("195.31Hz -2.00sec", form.Label5.Text)
        ' Bottom2Top, from below the control: clamped to its bottom edge, the newest row.
        form.Option3.Checked = True
        events.CrossHair(100, height + 50S)
        Assert.Equal("195.31Hz -0.00sec", form.Label5.Text)
    End Sub

    <Fact>
    Public Sub CopyPutsTheWaterfallOnTheClipboard()
        form.Command1.PerformClick()
        Tick()
        Clipboard.Clear()
        form.Command3.PerformClick()
        Assert.True(Clipboard.ContainsImage())
        ' A later row must leave the copied picture whole: under Mono, reading a disposed one throws.
        Tick()
        Clipboard.GetDataObject().GetData(DataFormats.Bitmap)
    End Sub
End Class
