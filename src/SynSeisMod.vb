Imports Microsoft.VisualBasic

''' <summary>
''' Arrays here are used from index 1. ReDim to N + 1 leaves index 0 and one spare slot unused.
''' </summary>
Module SynSeisMod
    Public Const PIE = 3.141592654

    Structure Model_1D_Info
        Dim Vel As Single
        Dim Thk As Single
        Dim Dep As Single
        Dim Den As Single
        Dim Z As Single
        Dim R As Single
        Dim Rattn As Single
        Dim IntvTT As Single
        Dim RT1way As Single
        Dim RT2way As Single
        Dim AveV As Single
        Dim Vrms As Single
        Dim Lith As String
    End Structure
    Public Layer() As Model_1D_Info

    Structure GeoSectionInfo
        Dim Tdist As Single
        Dim Tdepth As Single
        Dim DistPts As Integer
        Dim Dist() As Single
        Dim Faces As Integer
        Dim Layers As Integer
        Dim Vel() As Single
        Dim Thk(,) As Single
        Dim Dep(,) As Single
        Dim Den() As Single
        Dim Z() As Single
        Dim R() As Single
        Dim Rattn() As Single
        Dim IntvTT(,) As Single
        Dim RT1way(,) As Single
        Dim RT2way(,) As Single
        Dim AveV(,) As Single
        Dim Vrms(,) As Single
        Dim Lith() As String
    End Structure
    Public Sec As GeoSectionInfo

    Structure WaveletInfo
        Dim nType As Integer
        Dim NumPts As Integer
        Dim Amp() As Single
        Dim Length As Single
        Dim SampIntv As Single
        Dim nCycles As Single
        Dim nFC As Integer
        Dim FC() As Single
        Dim AmpFC() As Single
        Dim Decrement As Single
    End Structure
    Public Wavelet As WaveletInfo

    Structure SeismogramInfo
        Dim NumPts As Integer
        Dim StrtTime As Single
        Dim EndTime As Single
        Dim RecLen As Single
        Dim Gaintype As Integer
        Dim Wiggle As Boolean
        Dim Amp() As Single
        Dim AGC() As Single
        Dim PGC() As Single
        Dim SGC() As Single
    End Structure
    Public Seisgram As SeismogramInfo

    Structure TraceInfo
        Dim NumPts As Integer
        Dim StrtTime As Single
        Dim EndTime As Single
        Dim RecLen As Single
    End Structure
    Public Trace As TraceInfo
    Public nLayers As Integer
    Public nFaces As Integer
    Public TicLen As Short = 6
    Public Units As String
    Public TxtBuffer As String
    Public SignalAttenuate As Boolean = False
    Public PrevData As Boolean = False

    Structure AGC_Info
        Dim StrtTime As Single
        Dim EndTime As Single
        Dim LagTime As Single
        Dim WinLen As Single
        Dim LeadTime As Single
        Dim WinIntv As Single
        Dim ValperWin As Integer
        Dim nWin As Integer
        Dim nValues As Integer
        Dim Func() As Single
    End Structure
    Public AGC As AGC_Info

    Structure PGC_Info
        Dim StrtTime As Single
        Dim HalfGainTime As Single
        Dim Func() As Single
        Dim nValues As Integer
    End Structure
    Public PGC As PGC_Info

    Structure SGC_Info
        Dim StrtTime() As Single
        Dim EndTime() As Single
        Dim StrtGain() As Single
        Dim EndGain() As Single
        Dim nSeg As Integer
    End Structure
    Public SGC As SGC_Info

    Public NameWaveletType(5) As String
    Public ModelType As String 'Contains value either "1D" or "2D"
    Public ErrBuffer As String
    Public ProjFileName As String
    ''' <summary>
    ''' The routines here set this to 1 on failure and never clear it.
    ''' </summary>
    Public ChkErr As Short

    Public Class Class1
        Private Shared myTimer As New System.Windows.Forms.Timer()
        Private Shared alarmCounter As Integer = 1
        Private Shared exitFlag As Boolean = False

        <STAThread()> _
        Public Shared Sub Main()
            Dim mainForm As frmMain
            Dim Splash As frmSplash

            ' Add an event handler to process the Tick event.
            AddHandler myTimer.Tick, AddressOf TimerEventProcessor

            Splash = New frmSplash
            Splash.Show()

            ' Tick once per second.
            myTimer.Interval = 1000
            ' Each tick stops the timer and re-enables it. alarmCounter starts at 1 and exitFlag
            ' is set on the fourth tick, so the splash shows for about 4 seconds.
            myTimer.Start()
            ' Keep the splash screen up until the timer has finished.
            While exitFlag = False
                Application.DoEvents()
            End While
            Splash.Close()

            mainForm = New frmMain
            mainForm.ShowDialog()
        End Sub

        Private Shared Sub TimerEventProcessor(ByVal myObject As Object, _
                                        ByVal myEventArgs As EventArgs)
            myTimer.Stop()
            alarmCounter = alarmCounter + 1
            If alarmCounter < 5 Then
                myTimer.Enabled = True
            Else
                exitFlag = True
            End If
        End Sub
    End Class

    Sub ComputeCosModSin(ByRef N1 As Short)
        'Cosine modulated sine wave computation

        Dim i As Integer
        Dim a As Single
        Dim Beta As Single

        ReDim Wavelet.Amp(N1 + 1)

        Wavelet.nCycles = 2.5
        Beta = PIE * 2 / (N1 - 1)
        For i = 1 To N1
            ' This Hann taper is 0 at the first and last points. Beta = 2 * PIE / (N1 - 1), so N1
            ' must be above 1.
            Wavelet.Amp(i) = 0.5 * (1 - Math.Cos(Beta * (i - 1)))
            ' 2.5 * Beta puts 2.5 sine cycles across the taper, matching nCycles.
            a = 2.5 * Beta
            Wavelet.Amp(i) = Wavelet.Amp(i) * Math.Sin(a * (i - 1)) * 100
        Next i
        Wavelet.nFC = 7
    End Sub
    Sub Fourier_Coefficents()

        Dim nFC As Integer 'No. of Fourier Coefficents
        Dim PtI As Integer 'point index along waveform or time axis
        Dim FI As Integer 'index for frequency (station p/q or level of accuracy)
        Dim FC() As Single 'unrounded Fourier Coefficents
        Dim PtX() As Single 'wavelet amplitude (unrolled) at point t(PtI)
        Dim NP, N1 As Integer
        Dim Fbeta As Single 'frequency in radians/point or PIE/(number of points -1)
        Dim FD, TD, BufLine As String
        Dim FIText As String 'frequency index as text


        NP = Wavelet.NumPts
        nFC = Wavelet.nFC
        N1 = NP - 1
        ' PIE / N1 makes the wavelet span half a period of the lowest term, so this is a sine
        ' series. NumPts must be at least 2.
        Fbeta = PIE / N1
        ReDim FC(nFC + 1)
        ReDim PtX(N1 + 1)
        ReDim Wavelet.FC(nFC + 1)

        TxtBuffer = ""

        TD = "     "
        FD = "  "

        For FI = 1 To nFC
            FC(FI) = 0
            ' The first and last points are skipped because the sine is zero there, at arguments 0
            ' and PIE * FI.
            For PtI = 2 To N1
                PtX(PtI) = Wavelet.Amp(PtI) * Math.Sin(Fbeta * FI * (PtI - 1)) 'Necessary because full theory uses unrolled frequency axis not time (points) axis
                FC(FI) = FC(FI) + PtX(PtI)
            Next PtI
            ' For example, N1 = 100 gives 0.02 times the sum.
            FC(FI) = (FC(FI) * 2) / N1
            Wavelet.FC(FI) = FC(FI)
            BufLine = FC(FI).ToString("####0.#####0").PadLeft(12, " "c)
            FIText = FI.ToString("###").PadLeft(3, " "c)
            TxtBuffer = TxtBuffer & TD & FIText & FD & BufLine & vbCrLf
        Next FI

    End Sub
    Sub FourierSynthesis()

        Dim FI, nFC, PtI, NP As Integer 'Indexes for points and frequency level of accuracy
        Dim Att, Max, Err As Single
        Dim N1 As Integer
        Dim Fbeta As Single
        Dim Y(,) As Single

        NP = Wavelet.NumPts
        nFC = Wavelet.nFC
        N1 = NP - 1
        Max = -100000000
        For FI = 1 To nFC
            If Wavelet.FC(FI) > Max Then
                Max = Wavelet.FC(FI)
            End If
        Next FI
        ' Max is the largest signed coefficient, not the largest magnitude. Terms below 0.1 % of
        ' it are left out.
        Err = 0.001 * Max
        Fbeta = PIE / N1
        ' Row FI of Y holds the partial sum of the first FI terms, so row nFC is the full
        ' resynthesis.
        ReDim Y(nFC + 1, NP + 1)

        'Stage 1
        Att = Math.Abs(Wavelet.FC(1))
        If Att < Err Then
        Else
            For PtI = 2 To NP
                Y(1, PtI) = Wavelet.FC(1) * Math.Sin(Fbeta * (PtI - 1))
            Next PtI
        End If

        'Stage 2
        For FI = 2 To nFC
            Att = Math.Abs(Wavelet.FC(FI))
            For PtI = 2 To NP
                If Att < Err Then
                Else
                    Y(FI, PtI) = Wavelet.FC(FI) * Math.Sin((Fbeta * FI) * (PtI - 1))
                    ' This jumps past the zeroing below, so the term is kept before the previous
                    ' row is added.
                    GoTo Stage3
                End If
                Y(FI, PtI) = 0
Stage3:
                Y(FI, PtI) = Y(FI - 1, PtI) + Y(FI, PtI)
            Next PtI
        Next FI

        ' AmpFC(1) is 0, because sample 1 is never filled.
        ReDim Wavelet.AmpFC(NP + 1)

        For PtI = 1 To NP
            Wavelet.AmpFC(PtI) = Y(nFC, PtI)
        Next PtI

    End Sub
    Sub DrawWavelet(ByRef Amp() As Single, ByRef Pts As Short, ByRef DrawPic As PictureBox)

        'The following function draws a wavelet seismogram

        Dim LinePen As New System.Drawing.Pen(System.Drawing.Color.Black, 2)
        Dim ZeroPen As New System.Drawing.Pen(System.Drawing.Color.Red)
        Dim MaxAbs As Single
        Dim PtI As Integer
        Dim Strt As Single
        Dim Max, Min, Intv As Single, HfPicY As Single
        Dim DeltaX As Single = 0, DeltaY, xi, yi, xo, yo As Single
        Dim PicWidth, PicHeight As Single
        Dim Graphics As Graphics

        Graphics = GetGraphicsObject(DrawPic)
        Graphics.Clear(DrawPic.BackColor)
        Strt = 0
        PicHeight = DrawPic.ClientRectangle.Height
        PicWidth = DrawPic.ClientRectangle.Width
        HfPicY = PicHeight / 2
        Graphics.DrawLine(ZeroPen, Strt, HfPicY, Strt + PicWidth, HfPicY)

        'Draw wavelet wiggle trace
        Max = -10000000
        Min = 10000000
        For PtI = 1 To Pts
            If Amp(PtI) >= Max Then Max = Amp(PtI)
            If Amp(PtI) < Min Then Min = Amp(PtI)
        Next PtI
        ' MaxAbs is the largest magnitude, so the peak reaches the top or bottom edge of the
        ' picture.
        If Max >= Math.Abs(Min) Then MaxAbs = Max
        If Math.Abs(Min) > Max Then MaxAbs = Math.Abs(Min)

        DeltaX = 0        'Adjust center point off 
        Intv = PicWidth / Pts
        DeltaY = PicHeight / 2
        xi = 0
        yi = DeltaY - (HfPicY * (Amp(1) / MaxAbs))
        For PtI = 2 To Pts
            xo = DeltaX + (PtI * Intv)
            yo = DeltaY - (HfPicY * (Amp(PtI) / MaxAbs))
            Graphics.DrawLine(LinePen, xi, yi, xo, yo)
            xi = xo
            yi = yo
        Next PtI
        LinePen.Dispose()
        ZeroPen.Dispose()
        Graphics.Dispose()

    End Sub
    ''' <summary>
    ''' RCattn must already hold at least NL + 1 elements, since indexes 1 to NL are written.
    ''' </summary>
    Sub Attenuate(ByRef NL As Integer, ByRef RC() As Single, ByRef Dep() As Single, ByRef RCattn() As Single)

        Dim Lyr As Integer
        Dim TempVal, Attentn As Single
        Dim Spreading() As Single 'Spreading factor of each interface

        ReDim Spreading(NL + 1)

        Attentn = 1.0
        RCattn(1) = RC(1)
        ' Each interface passes 1 - R^2 of the energy, and the product over all shallower
        ' interfaces scales each deeper coefficient. RC(1) is left as is. For example, RC(1) = 0.2
        ' and RC(2) = 0.1 give RCattn(2) = 0.96 * 0.1 = 0.096.
        For Lyr = 2 To NL
            TempVal = 1.0 - (RC(Lyr - 1) ^ 2)
            Attentn = TempVal * Attentn
            RCattn(Lyr) = (Attentn * RC(Lyr)) 'This equation is reverse of that found in text so that RC1 remains unchanged
        Next Lyr

        ' Each coefficient is divided by twice its depth, so Dep must be nonzero. A depth of 100
        ' scales 0.096 to 0.00048.
        For Lyr = 1 To NL
            Spreading(Lyr) = 0.5 / Dep(Lyr)
            RCattn(Lyr) = (Spreading(Lyr) * RCattn(Lyr))
        Next Lyr

    End Sub
    Sub ComputeDampedCosModSin(ByRef N1 As Integer, ByRef Dec As Single)

        Dim BetaA As Single
        Dim i As Integer
        Dim Beta As Single

        ReDim Wavelet.Amp(N1 + 1)

        Wavelet.nCycles = 2.0
        ' Dec is ByRef, so the caller's value becomes 0.001 too.
        If Dec = 100 Then Dec = 0.001
        ' Dec is a percentage and must be above 0. The envelope exp(BetaA * j) falls to (Dec /
        ' 100) ^ nCycles at the last point, so Dec = 50 gives 0.25.
        BetaA = Math.Log(Dec / 100)
        Beta = PIE * 2 * Wavelet.nCycles / (N1 - 1)
        BetaA = (BetaA * Wavelet.nCycles) / (N1 - 1)
        Wavelet.Amp(1) = 0
        For i = 1 To N1
            Dim j As Integer, Alpha1 As Single, A1 As Double
            j = i - 1
            Alpha1 = Math.Exp(BetaA * j)
            A1 = Alpha1 * Math.Sin(Beta * j)
            Wavelet.Amp(i) = A1 * (1 - Math.Cos((Beta / Wavelet.nCycles) * j))
            Wavelet.Amp(i) = Wavelet.Amp(i) * 1000
        Next i
        ' The Double quotient is rounded to Integer with banker's rounding. N1 = 50 gives 24.5,
        ' which is stored as 24.
        Wavelet.nFC = (N1 - 1) / 2


    End Sub
    Sub ComputeRickerWavelet(ByRef N1 As Short)
        Dim Beta, half_N1, factor As Single
        Dim i As Integer
        Dim j, ExpArg As Single

        ReDim Wavelet.Amp(N1 + 1)

        Wavelet.nCycles = 1.5
        Beta = PIE / 20
        ' This is the centre of the 1-based samples. For N1 = 41 it is 21.
        half_N1 = 0.5 * (N1 + 1)
        For i = 1 To N1
            j = i - half_N1
            ExpArg = Beta * j * Beta * j
            ' exp(-9.8) is about 5.5e-5, so those samples keep the zero from ReDim. With Beta =
            ' PIE / 20 the pulse stays within about 20 points of the centre, whatever N1 is.
            If ExpArg > 9.8 Then GoTo Line10
            factor = 1 - 2 * ExpArg
            Wavelet.Amp(i) = factor * Math.Exp(ExpArg * (-1)) * 100
Line10:
        Next i
        Wavelet.Amp(1) = 0
        Wavelet.Amp(N1) = 0
        Wavelet.nFC = 20

    End Sub
    ''' <summary>
    ''' Fills Wavelet.Amp (NumPts points) and Wavelet.nFC with the routine of the wavelet's type. A
    ''' user wavelet's amplitudes are read from its file beforehand. frmWavelet and frmSynWave call it.
    ''' </summary>
    Sub ComputeWavelet()

        Select Case Wavelet.nType
            Case 1
                ComputeCosModSin(Wavelet.NumPts)
            Case 2
                ComputeDampedCosModSin(Wavelet.NumPts, Wavelet.Decrement)
            Case 3
                ComputeRickerWavelet(Wavelet.NumPts)
            Case 4
                Wavelet.nFC = (Wavelet.NumPts - 1) / 2
        End Select

    End Sub
    Function MaxValue(ByRef ZZ() As Single, ByRef n As Short) As Single
        Dim j As Short
        Dim Max As Single
        Max = -10000000000.0#
        For j = 1 To n
            If ZZ(j) >= Max Then Max = ZZ(j)
        Next j
        MaxValue = Max

    End Function
    ''' <summary>
    ''' Derives Dep, Z, R, IntvTT, RT1way, RT2way, AveV and Vrms of Layer(1 to nLayers) from Thk, Vel
    ''' and Den. nLayers and nFaces must be set first. Read1DModelFile and frmInput1D call it.
    ''' </summary>
    Sub Compute1DLayers()
        Dim K As Integer

        '*** All following calculations assume that top layer is an interface.

        ' -- Compute depths to interfaces
        Layer(1).Dep = Layer(1).Thk		' -- Thk = Dep for upper layer

        ' -- First interface
        Layer(1).Z = Layer(1).Vel * Layer(1).Den

        ' -- All other interfaces
        For K = 2 To nLayers
            Layer(K).Dep = Layer(K - 1).Dep + Layer(K).Thk
            Layer(K).Z = Layer(K).Vel * Layer(K).Den
        Next K

        Dim Sum1, Sum2, TT As Single
        Sum1 = 0.0
        Sum2 = 0.0
        TT = 0.0

        ' The loop runs only over faces, so Layer(K + 1) reaches at most the half-space. No
        ' reflection or travel time is computed below the half-space.
        For K = 1 To nFaces
            ' -- Compute reflection coefficient
            Layer(K).R = (Layer(K + 1).Z - Layer(K).Z) / (Layer(K + 1).Z + Layer(K).Z)
            ' -- Compute interval traveltime & reflection coefficient
            Layer(K).IntvTT = (Layer(K).Thk / Layer(K).Vel) * 1000
            ' -- Compute 1-way and 2-way reflection times
            TT = TT + Layer(K).IntvTT
            Layer(K).RT1way = TT
            Layer(K).RT2way = 2 * Layer(K).RT1way
            ' -- Compute average velocity & root mean square velocity
            Sum1 = Sum1 + Layer(K).Thk
            ' This is the depth over the one-way time. For example, 100 at 2000 and 300 at 3000
            ' give 400 / 150 ms, about 2667.
            Layer(K).AveV = Sum1 / TT * 1000					' -- Average velocity
            ' Vrms is the square root of sum(v² t) / sum(t) over the layers above. For
            ' example, v 2000 for 100 and v 3000 for 200 gives (4e8 + 1.8e9) / 300 ≈ 7.33e6,
            ' and Vrms ≈ 2708.
            Sum2 = Sum2 + Layer(K).Vel * Layer(K).Vel * Layer(K).IntvTT
            Layer(K).Vrms = Math.Sqrt(Sum2 / TT)				' -- Rms velocity
        Next K
    End Sub
    Sub AGC_Function(ByRef AmpAGC() As Single, ByRef Amp() As Single)

        Dim RMS() As Single 'RMS value of each AGC window
        Dim RMS2() As Single
        Dim xWins() As Single 'Start point of each AGC window
        Dim vals() As Single
        Dim val3() As Single
        Dim RMSExt() As Single
        Dim SincMtx(,) As Single
        Dim Coef() As Single
        Dim ConvTerm() As Single
        Dim GainFunc() As Single
        Dim StrtT, EndT, SampIntv As Single
        Dim AGC_StrtTime, AGC_LeadTime, AGC_LagTime, AGC_Win_Length As Single
        Dim StrtPt, ValsRMS, NumPtMax As Single
        Dim Incr, dT, EndP As Single
        Dim vals2, AvgRMS As Single
        Dim RMSRise, TrendVal As Single
        Dim r, g, Ti, mLat As Single
        Dim Sum, DR, Sm As Single
        Dim NumPts, nWin, NumPtsArray, Npts As Integer
        Dim i, j, h, k, km, kw, j1, m1, StrtP, Cnt As Integer
        Dim DL, Mcon, Ndel As Integer
        Dim MaxVInAV, Sn As Single

        Try

            ' ModelType must be "1D" or "2D". Any other value leaves the start time, end time and
            ' point count at zero.
            If ModelType = "1D" Then
                StrtT = Seisgram.StrtTime
                EndT = Seisgram.EndTime
                NumPts = Seisgram.NumPts
            ElseIf ModelType = "2D" Then
                StrtT = Trace.StrtTime
                EndT = Trace.EndTime
                NumPts = Trace.NumPts
            End If
            SampIntv = Wavelet.SampIntv
            AGC_StrtTime = AGC.StrtTime
            AGC_LeadTime = AGC.LeadTime
            AGC_LagTime = AGC.LagTime

            StrtPt = ((AGC_StrtTime - StrtT) / SampIntv) + 1

            'Note: the lead and lag times are in ms, like SampIntv
            AGC_Win_Length = AGC_LagTime + AGC_LeadTime
            AGC.WinLen = AGC_Win_Length

            ' With lag 100 ms, lead 100 ms and a sample interval of 2 ms, the window is 200 ms
            ' long and holds 101 points.
            ValsRMS = (AGC_Win_Length / SampIntv) + 1 'Number of points in an AGC window
            AGC.ValperWin = ValsRMS

            Incr = AGC.WinIntv 'Step between successive AGC windows
            dT = Incr / SampIntv 'Window step in points

            ' Int truncates, so a trailing part shorter than one step gets no window.
            nWin = Int((EndT - AGC_StrtTime) / Incr) 'Tells us the number of windows
            EndP = AGC_StrtTime + Incr * (nWin - 1) 'Recalculate the endpoint in the last rolling window
            If EndP <= EndT Then GoTo Line200
            nWin = nWin - 1 'because end point is greater than end time of data
            EndP = AGC_StrtTime + Incr * (nWin - 1) 'Recalculate the endpoint in the last rolling window

Line200:
            AGC.nWin = nWin
            AGC.EndTime = EndP

            If AGC.EndTime > EndT Then
                MessageBox.Show("AGC end time is greater than seismogram end time!", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ChkErr = 1
                Return
            End If

            NumPtsArray = (EndP - StrtT) / SampIntv + 1 'Last point of the AGC function in the seismogram
            Npts = (EndP - AGC_StrtTime) / SampIntv + 1 'Total Number of points
            AGC.nValues = Npts

            ReDim RMS(nWin + 1)
            ReDim vals(ValsRMS + 1)
            ReDim val3(ValsRMS + 1)
            ReDim xWins(nWin + 1)
            ' The first window starts the lag time before the AGC start. The AGC start must
            ' therefore lie at least the lag after the first sample, or the index drops below 1
            ' and the Catch block runs.
            xWins(1) = StrtPt - (AGC_LagTime / SampIntv)  ' Compute the beginning of the windows to be rolled along (xWins)
            For j = 2 To nWin
                xWins(j) = xWins(j - 1) + dT ' Compute all the beginnings of the windows to
                ' be rolled along (xWins)
            Next j


            For j = 1 To nWin
                StrtP = xWins(j) - 1
                vals2 = 0
                For i = 1 To ValsRMS
                    StrtP = StrtP + 1
                    ' Compute the value of each sample of all the AGC function windows, 
                    ' Find the Root Mean Square (RMS) value of each window
                    vals(i) = Amp(StrtP)

                    vals2 = vals(i) + vals2
                Next i
                AvgRMS = vals2 / ValsRMS

                vals2 = 0
                For i = 1 To ValsRMS
                    val3(i) = vals(i) - AvgRMS
                    val3(i) = val3(i) * val3(i)
                    vals2 = vals2 + val3(i)
                Next i
                ' This is the square root of the summed squared deviations from the window mean.
                ' It is not divided by the window size, so it grows with ValsRMS.
                RMS(j) = Math.Sqrt(vals2)
            Next j

            DL = nWin - 1
            RMSRise = RMS(nWin) - RMS(1)
            dT = RMSRise / DL
            TrendVal = RMS(1)
            ReDim RMS2(nWin + 1)
            ' This removes the straight line from RMS(1) to RMS(nWin). RMS2(1) and RMS2(nWin) stay
            ' zero from the ReDim, which the odd extension below relies on.
            For j = 2 To DL
                TrendVal = TrendVal + dT
                RMS2(j) = RMS(j) - TrendVal
            Next j

            ' Mcon is the number of points interpolated between adjacent window centres, rounded
            ' to Integer. For Npts 501 and nWin 11 it is (501 - 11) / 10 = 49, so Ndel = 10 * 50 +
            ' 1 = 501 values.
            Mcon = (Npts - nWin) / (nWin - 1)
            mLat = Mcon + 1
            NumPtMax = (nWin * 2) - 1
            MaxVInAV = DL * 2
            ReDim RMSExt(NumPtMax + 1)

            For i = 1 To nWin
                RMSExt(i) = RMS2(i)
            Next i
            h = 0
            ' The negated values are appended in reverse, so RMSExt is odd about its ends. Because
            ' RMS2 is zero at both ends, the extension has no jump.
            For i = DL To 1 Step -1
                h = h + 1
                RMSExt(i + nWin) = -RMS2(h)
            Next i

            'Compute the coefficents Fr(k,n)
            ReDim SincMtx(MaxVInAV + 1, Mcon + 1)

            For j = 1 To MaxVInAV
                For k = 1 To Mcon
                    r = k / mLat
                    g = j - nWin + 1
                    Ti = PIE * (r - g)
                    ' This is a periodic sinc kernel over MaxVInAV = 2 * DL samples. It
                    ' interpolates the odd-extended series in RMSExt at fractional position k /
                    ' mLat between window centres.
                    SincMtx(j, k) = Math.Sin(Ti) / (MaxVInAV * Math.Tan(Ti / MaxVInAV))
                Next k
            Next j

            Ndel = DL * (Mcon + 1) + 1
            ReDim Coef(Ndel + 1)
            ReDim ConvTerm(DL)

            kw = 1
            For i = 1 To DL
                For km = 1 To Mcon
                    kw = kw + 1
                    ' Start of the convolution: multiply and sum the coefficents
                    Sum = 0
                    For j1 = 1 To (DL - 1)
                        h = j1 - i + 1 + DL
                        m1 = (0 - j1) - i + 1 + DL
                        If (0 - j1) - i >= (0 - (DL - 1)) Then GoTo Line700
                        m1 = m1 + (2 * DL)
Line700:
                        If m1 > MaxVInAV Then m1 = m1 - MaxVInAV
                        ConvTerm(j1) = RMSExt(1 + j1) * (SincMtx(h, km) - SincMtx(m1, km))
                        Sum = Sum + ConvTerm(j1)
                    Next j1
                    Coef(kw) = Sum
                Next km
                kw = kw + 1
                Coef(kw) = RMSExt(i + 1)
            Next i

            'Add the linear trend and the first RMS value back
            DR = -RMSRise / (Ndel - 1)
            Sm = -DR
            ReDim GainFunc(Ndel + 1)
            For k = 1 To Ndel
                Sm = Sm + DR
                GainFunc(k) = Coef(k) - Sm
                GainFunc(k) = RMS(1) + GainFunc(k)
                ' The removed trend and RMS(1) are added back, then the value is negated so that
                ' quiet windows get the largest gain.
                GainFunc(k) = -GainFunc(k)
            Next k

            ' The curve is shifted so its first value is 1 before it is scaled by its maximum.
            Sn = -GainFunc(1) + 1
            For k = 1 To Ndel
                GainFunc(k) = Sn + GainFunc(k)
            Next k

            MaxVInAV = MaxValue(GainFunc, Ndel)
            For k = 1 To Ndel
                GainFunc(k) = GainFunc(k) / MaxVInAV
            Next k

            ReDim AmpAGC(NumPts + 1)
            ReDim AGC.Func(NumPts + 1)
            For j = 1 To NumPts
                AmpAGC(j) = Amp(j)
            Next j

            For j = 1 To (StrtPt - 1)
                AmpAGC(j) = GainFunc(j) * Amp(j)
                AGC.Func(j) = GainFunc(j)
            Next j

            Cnt = 0
            For j = StrtPt To NumPtsArray
                Cnt = Cnt + 1
                AmpAGC(j) = GainFunc(Cnt) * Amp(j)
                AGC.Func(j) = GainFunc(Cnt)
            Next j

        Catch ex As Exception
            MessageBox.Show("Error computing the AGC function:" & vbCrLf & ex.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ChkErr = 1

            ErrBuffer = "An error has occurred while computing the AGC function: #" & Err.Number & ":  " & Err.Description
            Dim frmAGCErr As New frmAGCErr
            frmAGCErr.ShowDialog()
            Exit Sub
        End Try
    End Sub
    Sub FindNearestGeosectionDepths(ByRef xDist As Single, ByRef nSec As Short)
        Dim m1, mm As Integer

        mm = Sec.DistPts
        ' The first bracketing interval wins, so a point on a station boundary takes the lower
        ' interval. A point outside all intervals leaves nSec unchanged.
        For m1 = 1 To mm - 1
            'Search for which two stations distances do the input data point lies in between
            If (xDist >= Sec.Dist(m1)) And (xDist <= Sec.Dist(m1 + 1)) Then
                nSec = m1
                Exit For 'The search stops at the first matching station
            End If
        Next m1
    End Sub
    Sub ReadUserWaveletFile(ByRef FileName As String)
        Dim FN As Short
        Dim NumPts, l As Integer
        Dim errdata As System.Exception
        Try
            FN = FreeFile()
            FileOpen(FN, FileName, OpenMode.Input)
            ' The file holds the point count, then the cycle count, then that many amplitudes.
            Input(FN, Wavelet.NumPts) 'data header
            NumPts = Wavelet.NumPts
            Input(FN, Wavelet.nCycles)
            ReDim Wavelet.Amp(NumPts + 1)
            For l = 1 To NumPts
                Input(FN, Wavelet.Amp(l))
            Next l
            FileClose(FN)
        Catch errdata
            ' On failure, Wavelet.NumPts and Amp may already hold partial data from the file.
            FileClose(FN)
            ChkErr = 1
            MessageBox.Show("Read file operation failed " & vbCrLf & errdata.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End Try
    End Sub
    Sub PGC_Function(ByRef AmpPGC() As Single, ByRef Amp() As Single)
        Dim l, Lent, StrtPt, NumPts As Integer
        Dim StrtTime, SampIntv, HlfGainTime, PGCStrtTime As Single
        Dim expo As Single
        Dim Alpha As Single
        Dim Resp() As Single
        Dim errdata As System.Exception

        Try
            If ModelType = "1D" Then
                NumPts = Seisgram.NumPts
                StrtTime = Seisgram.StrtTime
            ElseIf ModelType = "2D" Then
                NumPts = Trace.NumPts
                StrtTime = Trace.StrtTime
            End If
            SampIntv = Wavelet.SampIntv
            PGCStrtTime = PGC.StrtTime
            HlfGainTime = PGC.HalfGainTime
            ReDim Resp(NumPts + 1)

            ' With start 0 ms, PGC start 100 ms and interval 2 ms, StrtPt is 51.
            StrtPt = (PGCStrtTime - StrtTime) / SampIntv + 1
            If StrtTime > PGCStrtTime Then
                MsgBox("Seismogram start time is greater than PGC start time!", MsgBoxStyle.Critical, "Error")
                ChkErr = 1
                Exit Sub
            End If

            HlfGainTime = (HlfGainTime - PGCStrtTime) / SampIntv

            expo = (Math.Log(2)) / HlfGainTime
            Lent = 0
            ' Resp rises from 0 at StrtPt toward 1. Samples before StrtPt keep the zero from
            ' ReDim, so their output is zero.
            For l = StrtPt To NumPts
                Lent = Lent + 1
                Alpha = expo * (l - StrtPt)
                Resp(l) = 1 - Math.Exp(-Alpha)
                ' PGC.Func grows by one element each sample. It holds only the values from StrtPt
                ' on, at indexes 1 to Lent.
                ReDim Preserve PGC.Func(Lent)
                PGC.Func(Lent) = Resp(l)
            Next l
            PGC.nValues = Lent

            ReDim AmpPGC(NumPts + 1)
            For l = 1 To NumPts
                AmpPGC(l) = Resp(l) * Amp(l)
            Next l
        Catch errdata
            ChkErr = 1
            MessageBox.Show("An error has occurred while computing the PGC function:" & vbCrLf & errdata.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End Try

    End Sub
    Sub SGC_Function(ByRef AmpSGC() As Single, ByRef Amp() As Single)
        Dim errdata As System.Exception
        Dim j, i, m, NumPts, nSeg As Integer
        Dim StrtTime, SampIntv As Single
        Dim dgdt As Single
        Dim Resp(), SegStrt(), SegEnd() As Single
        Dim tm(), tn(), pm() As Integer

        Try
            If ModelType = "1D" Then
                NumPts = Seisgram.NumPts
                StrtTime = Seisgram.StrtTime
            ElseIf ModelType = "2D" Then
                NumPts = Trace.NumPts
                StrtTime = Trace.StrtTime
            End If
            nSeg = SGC.nSeg
            SampIntv = Wavelet.SampIntv
            ReDim Resp(NumPts + 1)
            ReDim tm(nSeg + 1)
            ReDim tn(nSeg + 1)
            ReDim pm(nSeg + 1)
            ReDim SegStrt(nSeg + 1)
            ReDim SegEnd(nSeg + 1)

            For j = 1 To nSeg
                SegStrt(j) = SGC.StrtTime(j)
                SegEnd(j) = SGC.EndTime(j)
                tm(j) = (SegStrt(j) - StrtTime) / SampIntv + 1
                tn(j) = (SegEnd(j) - StrtTime) / SampIntv + 1
                pm(j) = tn(j) - tm(j)
                Resp(tm(j)) = SGC.StrtGain(j)
                Resp(tn(j)) = SGC.EndGain(j)
                ' For example, a start gain of 1 and an end gain of 3 over 100 samples give a
                ' slope of 0.02 per sample.
                dgdt = (Resp(tn(j)) - Resp(tm(j))) / pm(j)
                For i = 1 To pm(j)
                    Resp(tm(j) + i) = (dgdt * i) + Resp(tm(j))
                Next i
            Next j

            ' AmpSGC is not resized here, so the caller must size it to at least NumPts + 1.
            For m = 1 To NumPts
                AmpSGC(m) = Amp(m)
            Next m

            ' Samples before the first start and after the last end keep their amplitude. Samples
            ' in gaps between segments keep Resp 0 and become zero. Where segments share a sample,
            ' the later segment sets it.
            For m = tm(1) To tn(nSeg)
                AmpSGC(m) = Resp(m) * Amp(m)
            Next m

        Catch errdata
            ChkErr = 1
            MessageBox.Show("An error has occurred while computing the SGC function:" & vbCrLf & errdata.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End Try

    End Sub

    Function GetGraphicsObject(ByVal PltWindow As PictureBox) As Graphics
        Dim bm As Bitmap
        Dim PltGraphics As Graphics

        ' Every call replaces the PictureBox image with a new blank bitmap of the control's size, and
        ' releases the one it replaces.
        bm = New Bitmap(PltWindow.Width, PltWindow.Height)
        If PltWindow.Image IsNot Nothing Then PltWindow.Image.Dispose()
        PltWindow.Image = bm
        PltGraphics = Graphics.FromImage(bm)

        Return PltGraphics
    End Function
End Module
