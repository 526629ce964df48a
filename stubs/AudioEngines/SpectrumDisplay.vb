' STAND-IN for the spectrum displays of the recording engine (AudioSoundRecorder) and the playback
' engine (AudioDjStudio), outside code: each draws a 64-band spectrum of the samples going through
' its engine into the window whose handle the program hands over.
Namespace AudioEnginesStandIn

    ''' <summary>The recording engine's display: one window.</summary>
    Public Class SpectrumDisplay
        Private Const BANDS As Integer = 64
        Private _target As Control
        Private _visible As Boolean

        ''' <summary>Width of one band in pixels; the bands are one pixel apart.</summary>
        Public Property BandsWidth As Short = 1

        Public Sub Create(ByVal hWnd As IntPtr)
            SetHwnd(hWnd)
        End Sub

        Public Sub SetHwnd(ByVal hWnd As IntPtr)
            _target = Control.FromHandle(hWnd)
        End Sub

        Public Sub Show(ByVal visible As Boolean)
            _visible = visible
            If Not visible Then Clear()
        End Sub

        ''' <summary>Wipes the bars (the engine stopped).</summary>
        Friend Sub Clear()
            If _target IsNot Nothing Then _target.Invalidate()
        End Sub

        ''' <summary>Draws the spectrum of the latest samples; may be called from any thread.</summary>
        Friend Sub Draw(ByVal samples As Short())
            Dim target As Control = _target
            If Not _visible OrElse target Is Nothing OrElse target.IsDisposed OrElse Not target.IsHandleCreated Then Return
            Dim levels As Double() = GetLevels(samples)
            Try
                target.BeginInvoke(New MethodInvoker(Sub() Paint(target, levels)))
            Catch ex As InvalidOperationException
                ' the window went away meanwhile
            End Try
        End Sub

        Private Sub Paint(ByVal target As Control, ByVal levels As Double())
            If Not _visible OrElse target.IsDisposed Then Return
            Using g As Graphics = target.CreateGraphics()
                g.Clear(target.BackColor)
                Dim h As Integer = target.ClientSize.Height
                For i As Integer = 0 To BANDS - 1
                    Dim bar As Integer = CInt(levels(i) * h)
                    g.FillRectangle(Brushes.LimeGreen, i * (BandsWidth + 1), h - bar, BandsWidth, bar)
                Next
            End Using
        End Sub

        ''' <summary>Band levels 0..1 (60 dB range) from a 128-point DFT of the first samples.</summary>
        Private Shared Function GetLevels(ByVal samples As Short()) As Double()
            Dim result(BANDS - 1) As Double
            Dim n As Integer = Math.Min(samples.Length, BANDS * 2)
            For k As Integer = 0 To BANDS - 1
                Dim re As Double = 0, im As Double = 0
                For t As Integer = 0 To n - 1
                    Dim a As Double = 2 * Math.PI * (k + 1) * t / (BANDS * 2)
                    re += samples(t) * Math.Cos(a)
                    im -= samples(t) * Math.Sin(a)
                Next
                Dim db As Double = 20 * Math.Log10(Math.Sqrt(re * re + im * im) / BANDS / 32768 + 0.000001)
                result(k) = Math.Max(0, Math.Min(1, (db + 60) / 60))
            Next
            Return result
        End Function

        ''' <summary>The first channel of PCM frames (8 or 16 bits) as 16-bit values.</summary>
        Friend Shared Function ToSamples(ByVal buffer As Byte(), ByVal count As Integer, ByVal bits As Integer, ByVal channels As Integer) As Short()
            Dim align As Integer = Math.Max(1, channels * (bits \ 8))
            Dim result(count \ align - 1) As Short
            For i As Integer = 0 To result.Length - 1
                If bits = 8 Then
                    result(i) = CShort((CInt(buffer(i * align)) - 128) << 8)
                Else
                    result(i) = BitConverter.ToInt16(buffer, i * align)
                End If
            Next
            Return result
        End Function
    End Class

    ''' <summary>The playback engine's display, one per player; the stand-in has player 0 only.</summary>
    Public Class PlayerSpectrumDisplay
        Friend ReadOnly View As New SpectrumDisplay

        Public Sub Create(ByVal player As Integer, ByVal hWnd As IntPtr)
            View.Create(hWnd)
        End Sub

        Public Sub SetHwnd(ByVal player As Integer, ByVal hWnd As IntPtr)
            View.SetHwnd(hWnd)
        End Sub

        Public Sub Show(ByVal player As Integer, ByVal visible As Boolean)
            View.Show(visible)
        End Sub

        Public Property BandsWidth(ByVal player As Integer) As Short
            Get
                Return View.BandsWidth
            End Get
            Set(ByVal value As Short)
                View.BandsWidth = value
            End Set
        End Property
    End Class

End Namespace
