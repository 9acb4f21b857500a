''' <summary>
''' Runs frmSynWave against a small shared model and checks the trace it leaves in the global
''' Seisgram for fixed, PGC, SGC and AGC gain, for attenuation, for a 2D section and for refused
''' input. Each test first sets the shared globals, then scripts the form with Fill and the gain
''' dialogs that follow. FixedTrace keeps an ungained copy, so a gained sample can be checked as the
''' gain function times the fixed sample. Tests that finish with ChkErr set put it back to 0,
''' because the globals persist from one test to the next.
''' </summary>
Public Class SynWaveTests

    ''' <summary>Three interfaces at 40, 140 and 240 ms two-way time (samples 21, 71, 121 at 2 ms).</summary>
    Private Shared Sub Set1DModel()
        ModelType = "1D"
        nLayers = 4
        nFaces = 3
        ReDim Layer(4)
        Dim dep() As Single = {0, 40, 140, 240}
        Dim r() As Single = {0, 0.2, -0.1, 0.3}
        For k = 1 To 3
            Layer(k).Dep = dep(k)
            ' Each two-way time equals its depth value in ms, so at 2 ms from 0 the sample is time
            ' / 2 + 1, e.g. 140 ms gives 71.
            Layer(k).RT2way = dep(k)
            Layer(k).R = r(k)
        Next
        SignalAttenuate = False
        ' Cleared here so a value left by an earlier test cannot carry into this one.
        ChkErr = 0
    End Sub

    ''' <summary>Fills frmSynWave with a 41-point Ricker at 2 ms, 0 to 300 ms, and the given gain button.</summary>
    Friend Shared Function Fill(ByVal gain As String, Optional ByVal attenuate As Boolean = False, Optional ByVal endTime As String = "300") As Action(Of Form)
        Return Sub(f As Form)
                   Dim w = CType(f, frmSynWave)
                   w.optRicker.Checked = True
                   w.editNumPts.Text = "41"
                   w.editSampIntv.Text = "2"
                   w.editStrtTime.Text = "0"
                   w.editEndTime.Text = endTime
                   ' The gain button is found by name, so gain must be a suffix such as Fixed,
                   ' PGC, SGC or AGC; an unknown name finds no control and the cast value is
                   ' Nothing.
                   CType(w.Frame3.Controls("opt" & gain), RadioButton).Checked = True
                   w.chkAttenuate.Checked = attenuate
               End Sub
    End Function

    ''' <summary>
    ''' Seisgram.Amp is shared and is overwritten by the next run, so a clone of the fixed-gain
    ''' trace is returned as the reference.
    ''' </summary>
    Private Shared Function FixedTrace() As Single()
        Using d As New Dialogs(Fill("Fixed"), "Accept")
            Call New frmSynWave().ShowDialog()
        End Using
        Return CType(Seisgram.Amp.Clone(), Single())
    End Function

    <Fact>
    Public Sub ReflectionWaveletStartsAtItsTwoWayTimeScaledByR()
        Set1DModel()
        Dim amp = FixedTrace()
        Assert.Equal(0, ChkErr)
        Assert.Equal(41, Wavelet.NumPts)
        ' 0 to 300 ms at 2 ms gives 300 / 2 + 1 = 151 samples.
        Assert.Equal(151, Seisgram.NumPts)
        ' Samples 1 to 20 lie before the first interface at sample 21, so nothing has reached
        ' them.
        For i = 1 To 20
            Assert.Equal(0.0F, amp(i))
        Next
        ' The 140 ms wavelet fills samples 71 to 111. The 40 ms one ends at 61 and the 240 ms one
        ' starts at 121, so each sample here holds only R = -0.1 times a wavelet point.
        For j = 1 To 41
            Assert.Equal(-0.1F * Wavelet.AmpFC(j), amp(70 + j), 3)
        Next
        ' Sample 91 takes the wavelet's 21st point.
        Assert.True(Math.Abs(amp(91)) > 1)
    End Sub

    <Fact>
    Public Sub PgcReachesHalfAtTheHalfGainTime()
        Set1DModel()
        Dim fixedAmp = FixedTrace()
        Using d As New Dialogs(Fill("PGC"), "Accept",
                               CType(Sub(f As Form)
                                         CType(f, frmPGCInput).editStrtTime.Text = "0"
                                         CType(f, frmPGCInput).editGainTime.Text = "100"
                                     End Sub, Action(Of Form)), "Accept", "Close")
            Call New frmSynWave().ShowDialog()
            Assert.Contains(d.Seen, Function(s) s.StartsWith("PGC Function"))
        End Using
        Assert.Equal(0, ChkErr)
        ' Sample 51 is (51 - 1) * 2 = 100 ms, the half-gain time entered above.
        Assert.Equal(0.5F, PGC.Func(51), 4)
        ' Sample 91 is 180 ms, where the gained value must be the function times the fixed value.
        Assert.Equal(PGC.Func(91) * fixedAmp(91), Seisgram.Amp(91), 3)
    End Sub

    <Fact>
    Public Sub PgcStartingAtTheRecordEndDrawsItsOneValue()
        Set1DModel()
        Dim red As Integer
        Using d As New Dialogs(Fill("PGC"), "Accept",
                               CType(Sub(f As Form)
                                         ' A start time of 300 ms is the record's last sample, so
                                         ' the function is left with one value.
                                         CType(f, frmPGCInput).editStrtTime.Text = "300"
                                         CType(f, frmPGCInput).editGainTime.Text = "400"
                                     End Sub, Action(Of Form)), "Accept",
                               CType(Sub(f As Form)
                                         f.Refresh()
                                         Dim bmp = CType(CType(f, frmPGC).picPGC.Image, Bitmap)
                                         ' Pixels are compared by ToArgb because Color equality
                                         ' would also compare the name, and a pixel read back
                                         ' never equals the named Color.Red.
                                         For x = 0 To bmp.Width - 1
                                             For y = 0 To bmp.Height - 1
                                                 If bmp.GetPixel(x, y).ToArgb() = Color.Red.ToArgb() Then red += 1
                                             Next
                                         Next
                                     End Sub, Action(Of Form)), "Close")
            Call New frmSynWave().ShowDialog()
            Assert.DoesNotContain(d.Seen, Function(s) s.Contains("Plot operation failed"))
        End Using
        Assert.Equal(1, PGC.nValues)
        Assert.True(red > 100)
    End Sub

    <Fact>
    Public Sub SgcRampsTheGainOverItsSegment()
        Set1DModel()
        Dim fixedAmp = FixedTrace()
        Using d As New Dialogs(Fill("SGC"), "Accept",
                               CType(Sub(f As Form)
                                         Dim s = CType(f, frmSGCInput)
                                         s.editStrtTime1.Text = "100" : s.editEndTime1.Text = "300"
                                         s.editStrtGain1.Text = "1" : s.editEndGain1.Text = "3"
                                     End Sub, Action(Of Form)), "Accept")
            Call New frmSynWave().ShowDialog()
        End Using
        Assert.Equal(0, ChkErr)
        ' 60 ms (sample 31) lies before the segment; 260 ms (sample 131) gets 1 + 2 * 160 / 200.
        Assert.Equal(fixedAmp(31), Seisgram.Amp(31))
        Assert.Equal(2.6F * fixedAmp(131), Seisgram.Amp(131), 3)
    End Sub

    <Fact>
    Public Sub AgcScalesEachSampleByItsFunction()
        Set1DModel()
        Dim fixedAmp = FixedTrace()
        Using d As New Dialogs(Fill("AGC"), "Accept",
                               CType(Sub(f As Form)
                                         Dim a = CType(f, frmAGCInput)
                                         ' AGC starts at 50 ms with 20 ms lag and lead windows,
                                         ' recomputed every 20 ms.
                                         a.editStrtTime.Text = "50" : a.editLagTime.Text = "20"
                                         a.editLeadTime.Text = "20" : a.editIntv.Text = "20"
                                     End Sub, Action(Of Form)), "Accept")
            Call New frmSynWave().ShowDialog()
        End Using
        Assert.Equal(0, ChkErr)
        Assert.Equal(AGC.Func(91) * fixedAmp(91), Seisgram.Amp(91), 3)
        ' The curve is scaled by its own maximum, which is not a whole number.
        Assert.Equal(1.0F, AGC.Func.Max(), 5)
        ' Sample 26 is 50 ms, the AGC start, and sample 91 is 180 ms, so different values show the
        ' function varies along the trace.
        Assert.NotEqual(AGC.Func(26), AGC.Func(91))
        Assert.NotEqual(fixedAmp(91), Seisgram.Amp(91))
    End Sub

    <Fact>
    Public Sub AgcBlankEntryIsRefusedAndChangesNothing()
        Set1DModel()
        ' 77 is a marker: if it survives, the refused entry stored nothing.
        AGC.StrtTime = 77
        ' The AGC fields start empty.
        Using d As New Dialogs(Fill("AGC"), "Accept", "Accept", "OK", "Cancel")
            Call New frmSynWave().ShowDialog()
            Assert.Contains(d.Seen, Function(s) s.Contains("AGC parameters are invalid."))
        End Using
        Assert.Equal(77.0F, AGC.StrtTime)
        Assert.Equal(1, ChkErr)
        ChkErr = 0
    End Sub

    <Fact>
    Public Sub AttenuationScalesEachReflectionByRattn()
        Set1DModel()
        Using d As New Dialogs(Fill("Fixed", True), "Accept")
            Call New frmSynWave().ShowDialog()
        End Using
        ' Rattn(2) = (1 - 0.2^2) * -0.1 * 0.5 / 140
        Assert.Equal(0.96F * -0.1F * 0.5F / 140.0F, Layer(2).Rattn, 6)
        ' Sample 91 is 20 samples past 71, the wavelet's 21st point, and no other interface's
        ' wavelet reaches it.
        Assert.Equal(Layer(2).Rattn * Wavelet.AmpFC(21), Seisgram.Amp(91), 5)
    End Sub

    <Fact>
    Public Sub TwoDModelTakesParametersFromTimeZero()
        ModelType = "2D"
        Sec.Faces = 2
        ' The depths fill only the first column for interfaces 1 and 2; the 999 in column 2 would
        ' change Rattn(2) if that column were read.
        ReDim Sec.R(3), Sec.Dep(3, 3)
        Sec.R(1) = 0.2 : Sec.R(2) = 0.1
        Sec.Dep(1, 1) = 100 : Sec.Dep(2, 1) = 250 : Sec.Dep(1, 2) = 999
        ChkErr = 0
        Using d As New Dialogs(Fill("Fixed", True), "Accept")
            Call New frmSynWave().ShowDialog()
        End Using
        Assert.Equal(0, ChkErr)
        Assert.Equal(0.0F, Seisgram.StrtTime)
        ' (1 - 0.2^2) * 0.1 * 0.5 / 250 uses Dep(2, 1) = 250, not the 999.
        Assert.Equal(0.96F * 0.1F * 0.5F / 250.0F, Sec.Rattn(2), 6)
    End Sub

    <Fact>
    Public Sub CancelInTheGainDialogClosesWithChkErrAndKeepsTheSetup()
        Set1DModel()
        ' Gaintype is preset to 1 so the test can show that a cancelled gain dialog keeps it.
        Seisgram.Gaintype = 1
        Using d As New Dialogs(Fill("PGC"), "Accept", "Cancel")
            Call New frmSynWave().ShowDialog()
            ' Three entries mean nothing else was shown after Cancel.
            Assert.Equal(3, d.Seen.Count)
        End Using
        Assert.Equal(1, ChkErr)
        Assert.Equal(1, Seisgram.Gaintype)
        ChkErr = 0
    End Sub

    <Fact>
    Public Sub EndTimeNotAboveStartIsRefusedAndCancelLeavesChkErr()
        Set1DModel()
        Dim stayedOpen As Boolean
        ' End time 0 equals start time 0, so Accept is refused; OK dismisses the message and the
        ' action records that the form is still open before Cancel.
        Using d As New Dialogs(Fill("Fixed", False, "0"), "Accept", "OK",
                               CType(Sub(f As Form) stayedOpen = f.Visible, Action(Of Form)), "Cancel")
            Call New frmSynWave().ShowDialog()
            Assert.Contains(d.Seen, Function(s) s.Contains("End time must be above start time."))
        End Using
        Assert.True(stayedOpen)
        Assert.Equal(1, ChkErr)
        ChkErr = 0
    End Sub

End Class
