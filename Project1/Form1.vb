' Builds a two-tone test signal, runs a 1024-point FFT on it on each timer tick, and plots the
' power spectrum on both a line chart and a waterfall chart. Command1 resets the line chart and
' starts the timer, and Command2 stops it. Check1 and the option buttons set the waterfall's 2D/3D
' type and direction, but they only take effect after Form1_Load sets formdone. Crosshair events
' on either chart turn the pointer position into a frequency (SampleRate * bin / 1024). On the
' waterfall they also give an age, at 0.1 s per row.
Imports Microsoft.VisualBasic.Compatibility
Imports ULTIMAWATERFALLLib

Friend Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to 2000 in Form1_Load and used to turn a bin index into Hz: bin * SampleRate / 1024.
    ''' </summary>
    Private SampleRate As Double
    ''' <summary>
    ''' Set True when the timer starts and False when it stops.
    ''' </summary>
    Private bRunning As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Divisor for both sine terms, swept from 1 up toward 5 in steps of 0.01.
    ''' </summary>
    Private f As Double
    ''' <summary>
    ''' Stays False until Form1_Load finishes, so control changes made during loading don't reach
    ''' the waterfall.
    ''' </summary>
    Private formdone As Boolean
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        If Not formdone Then Exit Sub

        If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
            UltimaWaterfall1.ChartType = enumCharType.uw3D
            ' In 3D mode the two right-to-left direction options are disabled.
            Option5.Enabled = False
            Option6.Enabled = False
        Else
            UltimaWaterfall1.ChartType = enumCharType.uw2D
            Option5.Enabled = True
            Option6.Enabled = True
        End If
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Timer1.Enabled = False
        bRunning = False
        XChart1.Lock = True
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        XChart1.set_Ymin(0, 0)
        XChart1.SumWaveforms = False
        XChart1.Lock = False
        XChart1.DoubleActiveTrace = False
        XChart1.ScrollMode = False
        ' Restarts the sweep at f = 1. A 100 ms interval matches the 0.1 sec per row used in the
        ' crosshair time labels.
        f = 1
        Timer1.Interval = 100
        Label3.Text = "0Hz"
        ' Upper frequency label is half the sample rate: 2000 / 2 = 1000Hz.
        Label4.Text = VB6.Format(SampleRate / 2, "") & "Hz"
        Timer1.Enabled = True
        bRunning = True
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        UltimaWaterfall1.Copy2Clipboard()
    End Sub

    Private Sub Option5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option5.CheckedChanged
        If Not formdone Then Exit Sub
        If eventSender.Checked Then UltimaWaterfall1.ChartDirection = enumCharDir.uwR2L
    End Sub

    Private Sub Option6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option6.CheckedChanged
        If Not formdone Then Exit Sub
        If eventSender.Checked Then UltimaWaterfall1.ChartDirection = enumCharDir.uwR2Lx
    End Sub

    Private Sub XChart1_CrossHair(ByVal eventSender As System.Object, ByVal eventArgs As AxXCHARTLib._DXChartEvents_CrossHairEvent) Handles XChart1.CrossHair
        ' Clamps offset to 0..Xmax-1 so GetPowerPt gets a valid bin. For example, offset 256 gives
        ' 2000*256/1024 = 500.00Hz.
        If eventArgs.offset < 0 Then eventArgs.offset = 0
        If eventArgs.offset > XChart1.Xmax - 1 Then eventArgs.offset = XChart1.Xmax - 1
        Label1.Text = VB6.Format(SampleRate * eventArgs.offset / 1024, "0.00") & "Hz " & VB6.Format(FFT10241.GetPowerPt(CShort(eventArgs.offset)) / FFT10241.PowerScaler, "0.00dB")
    End Sub

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        bRunning = False

        UltimaWaterfall1.ChartType = enumCharType.uw3D
        UltimaWaterfall1.ChartDirection = enumCharDir.uwSlope

        ' Check1 and the Option buttons are set here while formdone is still False, so their
        ' handlers exit without writing back to the chart.
        Check1.CheckState = UltimaWaterfall1.ChartType
        If UltimaWaterfall1.ChartType = enumCharType.uw3D Then Option1.Text = "-45 degree"

        ' Both uwR2L and uwNSlope select Option1.
        Select Case UltimaWaterfall1.ChartDirection
            Case enumCharDir.uwR2L
                Option1.Checked = True
            Case enumCharDir.uwSlope
                Option2.Checked = True
            Case enumCharDir.uwB2T
                Option3.Checked = True
            Case enumCharDir.uwT2B
                Option4.Checked = True
            Case enumCharDir.uwNSlope
                Option1.Checked = True
        End Select

        SampleRate = 2000
        ' Only from here on do the Check1 and Option handlers act.
        formdone = True
    End Sub

    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        If Not formdone Then Exit Sub
        If eventSender.Checked Then UltimaWaterfall1.ChartDirection = enumCharDir.uwNSlope
    End Sub

    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If Not formdone Then Exit Sub
        If eventSender.Checked Then UltimaWaterfall1.ChartDirection = enumCharDir.uwSlope
    End Sub

    Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        If Not formdone Then Exit Sub
        If eventSender.Checked Then UltimaWaterfall1.ChartDirection = enumCharDir.uwB2T
    End Sub

    Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
        If Not formdone Then Exit Sub
        If eventSender.Checked Then UltimaWaterfall1.ChartDirection = enumCharDir.uwT2B
    End Sub


    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Dim i As Integer

        f = f + 0.01
        ' Keeps f in [1, 5), so 5 - f stays above zero and the second divisor is never zero.
        If f >= 5 Then f = 1

        For i = 0 To 1023
            ' Each sine is scaled by 16000, so the sum stays within ±32000 and fits CShort. For
            ' example, f = 2 gives sin(i/2) + sin(i/3).
            FFT10241.SetWaveformPt(CShort(i), CShort(16000 * Math.Sin(i / f) + 16000 * Math.Sin(i / (5 - f))))
        Next
        ' The FFT must run before Power is read; both charts receive the same spectrum.
        FFT10241.FFTNow(1024)
        XChart1.Chart(FFT10241.Power)
        UltimaWaterfall1.Chart(FFT10241.Power)
        ' Shows the peak bin as Hz and its power divided by PowerScaler as dB.
        Label1.Text = VB6.Format(SampleRate * FFT10241.GetPeakIdx / 1024, "0.00") & "Hz " & VB6.Format(FFT10241.GetPowerPt(FFT10241.GetPeakIdx) / FFT10241.PowerScaler, "0.00dB")
    End Sub
    Private Sub UltimaWaterfall1_CrossHair(ByVal eventSender As System.Object, ByVal eventArgs As AxULTIMAWATERFALLLib._DUltimaWaterfallEvents_CrossHairEvent) Handles UltimaWaterfall1.CrossHair
        Dim dcHeight, dcWidth As Long

        ' Converts the control size to twips and back to get its width and height in pixels, which
        ' are used as clamp limits.
        dcHeight = CLng(VB6.PixelsToTwipsY(UltimaWaterfall1.Height) / VB6.TwipsPerPixelY())
        dcWidth = CLng(VB6.PixelsToTwipsX(UltimaWaterfall1.Width) / VB6.TwipsPerPixelX())
        ' Clamps the pointer to the drawing area before mapping it.
        If eventArgs.x < 0 Then eventArgs.x = 0
        If eventArgs.x > dcWidth Then eventArgs.x = dcWidth
        If eventArgs.y < 0 Then eventArgs.y = 0
        If eventArgs.y > dcHeight Then eventArgs.y = dcHeight

        ' In each direction one axis is the frequency bin and the other is the row count, at 0.1
        ' sec per row.
        Select Case UltimaWaterfall1.ChartDirection
            Case enumCharDir.uwR2L
                ' Frequency runs along y, and age is the distance from the right edge.
                Label5.Text = VB6.Format(SampleRate * eventArgs.y / 1024, "0.00") & "Hz -" & VB6.Format((dcWidth - eventArgs.x) * 0.1, "0.00sec")
            Case enumCharDir.uwR2Lx
                ' Same as uwR2L, but y is measured from the bottom.
                Label5.Text = VB6.Format(SampleRate * (dcHeight - eventArgs.y) / 1024, "0.00") & "Hz -" & VB6.Format((dcWidth - eventArgs.x) * 0.1, "0.00sec")
            Case enumCharDir.uwSlope
                ' y is taken from the bottom, then x is shifted left by y to undo the diagonal
                ' offset. With dcHeight 300 and pointer (400,200): y=100, x=300, giving 585.94Hz
                ' and 10.00sec.
                eventArgs.y = dcHeight - eventArgs.y
                eventArgs.x = eventArgs.x - eventArgs.y
                Label5.Text = VB6.Format(SampleRate * eventArgs.x / 1024, "0.00") & "Hz -" & VB6.Format(eventArgs.y * 0.1, "0.00sec")
            Case enumCharDir.uwNSlope
                If UltimaWaterfall1.ChartType = enumCharType.uw2D Then
                    eventArgs.x = eventArgs.x - eventArgs.y
                    Label5.Text = VB6.Format(SampleRate * eventArgs.x / 1024, "0.00") & "Hz -" & VB6.Format(eventArgs.y * 0.1, "0.00sec")
                Else
                    ' In 3D, ColorDepth is subtracted from y before the diagonal shift.
                    eventArgs.y = eventArgs.y - UltimaWaterfall1.ColorDepth
                    eventArgs.x = eventArgs.x - eventArgs.y
                    Label5.Text = VB6.Format(SampleRate * eventArgs.x / 1024, "0.00") & "Hz -" & VB6.Format(eventArgs.y * 0.1, "0.00sec")
                End If
            Case enumCharDir.uwB2T
                ' Age is measured upward from the bottom edge.
                Label5.Text = VB6.Format(SampleRate * eventArgs.x / 1024, "0.00") & "Hz -" & VB6.Format((dcHeight - eventArgs.y) * 0.1, "0.00sec")
            Case enumCharDir.uwT2B
                ' Age is measured downward from the top edge.
                Label5.Text = VB6.Format(SampleRate * eventArgs.x / 1024, "0.00") & "Hz -" & VB6.Format(eventArgs.y * 0.1, "0.00sec")
        End Select
    End Sub

End Class
