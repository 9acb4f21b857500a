''' <summary>
''' Waveform definition: the wavelet, the record times, the gain and attenuation. All times are in
''' ms, like Wavelet.SampIntv and Layer().RT2way, so every gain routine turns a time into a sample
''' index by dividing by SampIntv. For a 1-D model Accept also builds Seisgram.Amp, the trace that
''' frmSection draws. Closing without a successful Accept leaves ChkErr at 1.
''' </summary>
Public Class frmSynWave

    Private Accepted As Boolean

    Private Sub frmSynWave_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        optCosine.Text = NameWaveletType(1)
        optDamped.Text = NameWaveletType(2)
        optRicker.Text = NameWaveletType(3)
        optUser.Text = NameWaveletType(4)
        ' Wavelet type 3 (Ricker) is also the choice for a zero or unknown nType, so one option is
        ' always checked.
        Select Case Wavelet.nType
            Case 1 : optCosine.Checked = True
            Case 2 : optDamped.Checked = True
            Case 4 : optUser.Checked = True
            Case Else : optRicker.Checked = True
        End Select
        ' This is called once by hand so that the enabled fields match the checked option even if
        ' no CheckedChanged event fired above.
        SetWaveletFields(Nothing, Nothing)
        If Wavelet.SampIntv > 0 Then editSampIntv.Text = Wavelet.SampIntv.ToString()
        ' An EndTime above 0 marks a record that is already defined; otherwise the time boxes keep
        ' whatever they held.
        If Seisgram.EndTime > 0 Then
            editStrtTime.Text = Seisgram.StrtTime.ToString()
            editEndTime.Text = Seisgram.EndTime.ToString()
        End If
        ' A 2-D section is computed from time 0.
        If ModelType = "2D" Then
            editStrtTime.Text = "0"
            editStrtTime.ReadOnly = True
        End If
        ' Gain types are 1 fixed, 2 PGC, 3 SGC and 4 AGC, the same encoding that Accept writes
        ' back, with any other value shown as fixed.
        Select Case Seisgram.Gaintype
            Case 2 : optPGC.Checked = True
            Case 3 : optSGC.Checked = True
            Case 4 : optAGC.Checked = True
            Case Else : optFixed.Checked = True
        End Select
        chkAttenuate.Checked = SignalAttenuate

    End Sub

    ''' <summary>
    ''' The four wavelet options share this handler. A user wavelet (type 4) takes its point count
    ''' from the file, and only the damped type uses the decrement.
    ''' </summary>
    Private Sub SetWaveletFields(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCosine.CheckedChanged, optDamped.CheckedChanged, optRicker.CheckedChanged, optUser.CheckedChanged

        editNumPts.Enabled = Not optUser.Checked
        editDecrement.Enabled = optDamped.Checked
        editFile.Enabled = optUser.Checked
        cmdBrowse.Enabled = optUser.Checked

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        Dim Dlg As New OpenFileDialog
        If Dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then editFile.Text = Dlg.FileName

    End Sub

    Private Sub cmdAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        Dim nType, GainType, NumPts, i, j, k, N0 As Integer
        Dim SampIntv, StrtTime, EndTime, Dec, RC As Single
        Dim Msg As String = ""

        ChkErr = 0
        ' The nested Ifs return the first checked option, giving 1 to 4 in the order Load reads
        ' them.
        nType = If(optCosine.Checked, 1, If(optDamped.Checked, 2, If(optRicker.Checked, 3, 4)))
        NumPts = Val(editNumPts.Text)
        Dec = Val(editDecrement.Text)
        SampIntv = Val(editSampIntv.Text)
        StrtTime = Val(editStrtTime.Text)
        EndTime = Val(editEndTime.Text)
        ' Each check overwrites Msg, so only the last failing rule is shown. For example, 2 points
        ' with a sample interval of 0 reports the sample interval.
        If nType <> 4 And NumPts < 3 Then Msg = "Number of points must be at least 3."
        If nType = 2 And Dec <= 0 Then Msg = "Decrement must be above 0."
        If SampIntv <= 0 Then Msg = "Sample interval must be above 0."
        If EndTime <= StrtTime Then Msg = "End time must be above start time."
        If Msg <> "" Then
            MsgBox(Msg, MsgBoxStyle.Exclamation, "Input Error")
            Exit Sub
        End If

        ' -- Gain parameters, taken first so that Cancel in a gain dialog changes nothing else.
        GainType = If(optFixed.Checked, 1, If(optPGC.Checked, 2, If(optSGC.Checked, 3, 4)))
        Dim GainInput As Form = Nothing
        Select Case GainType
            Case 2 : GainInput = New frmPGCInput
            Case 3 : GainInput = New frmSGCInput
            Case 4 : GainInput = New frmAGCInput
        End Select
        ' Fixed gain (type 1) opens no dialog. A gain dialog that sets ChkErr, as Cancel does,
        ' closes this form too, and FormClosing then keeps ChkErr at 1 because Accepted is still
        ' False.
        If GainInput IsNot Nothing Then
            GainInput.ShowDialog()
            If ChkErr <> 0 Then
                Me.Close()
                Exit Sub
            End If
        End If

        ' -- Wavelet
        Wavelet.nType = nType
        Wavelet.SampIntv = SampIntv
        Wavelet.Decrement = Dec
        If nType = 4 Then
            ReadUserWaveletFile(editFile.Text)
            ' If reading the file leaves ChkErr nonzero, this form stays open so another file can
            ' be chosen.
            If ChkErr <> 0 Then Exit Sub
            If Wavelet.NumPts < 3 Then
                MsgBox("The wavelet file must hold at least 3 points.", MsgBoxStyle.Exclamation, "Input Error")
                Exit Sub
            End If
            NumPts = Wavelet.NumPts
        End If
        Wavelet.NumPts = NumPts
        ComputeWavelet()
        ' The length spans NumPts - 1 intervals, so 51 points at 2 ms give 100 ms.
        Wavelet.Length = (NumPts - 1) * SampIntv
        ' The coefficients are taken from Wavelet.Amp, and the synthesis from them fills
        ' Wavelet.AmpFC, which is the wavelet the seismogram below adds.
        Fourier_Coefficents()
        FourierSynthesis()

        ' -- Record, gain and attenuation
        Seisgram.StrtTime = StrtTime
        Seisgram.EndTime = EndTime
        Seisgram.RecLen = EndTime - StrtTime
        Seisgram.Gaintype = GainType
        SignalAttenuate = chkAttenuate.Checked
        ' This must run before the 1-D loop, which reads Layer().Rattn when attenuation is on.
        If SignalAttenuate Then AttenuateModel()

        ' -- 1-D seismogram: each interface adds its wavelet from the sample of its two-way time.
        If ModelType = "1D" Then
            ' For example, 0 to 1000 ms at 2 ms gives 500 intervals and so 501 samples.
            Seisgram.NumPts = CInt((EndTime - StrtTime) / SampIntv) + 1
            ' ReDim without Preserve makes a new zeroed 1-based array, so the sums below start
            ' from 0.
            ReDim Seisgram.Amp(Seisgram.NumPts + 1)
            For k = 1 To nFaces
                RC = If(SignalAttenuate, Layer(k).Rattn, Layer(k).R)
                ' N0 is the sample just before the interface time. With RT2way 100, StrtTime 0 and
                ' SampIntv 2, N0 is 50, so wavelet point 1 lands on sample 51, which is time 100.
                N0 = CInt(((Layer(k).RT2way - StrtTime) / SampIntv) + 1) - 1
                For j = 1 To Wavelet.NumPts
                    i = N0 + j
                    ' Samples outside the record are skipped, so an interface near either end adds
                    ' only the part of its wavelet that falls inside, and overlapping wavelets
                    ' sum.
                    If i >= 1 And i <= Seisgram.NumPts Then Seisgram.Amp(i) = Seisgram.Amp(i) + RC * Wavelet.AmpFC(j)
                Next j
            Next k

            ' Each gain writes its own Seisgram array and only then replaces Amp, so a gain
            ' routine that sets ChkErr leaves Amp holding the ungained sum.
            Select Case Seisgram.Gaintype
                Case 2
                    PGC_Function(Seisgram.PGC, Seisgram.Amp)
                    If ChkErr <> 0 Then Exit Sub
                    Seisgram.Amp = Seisgram.PGC
                    Dim GainCurve As New frmPGC
                    GainCurve.ShowDialog()
                Case 3
                    ' Only the SGC output is sized here, to the same length as Amp.
                    ReDim Seisgram.SGC(Seisgram.NumPts + 1)
                    SGC_Function(Seisgram.SGC, Seisgram.Amp)
                    If ChkErr <> 0 Then Exit Sub
                    Seisgram.Amp = Seisgram.SGC
                Case 4
                    AGC_Function(Seisgram.AGC, Seisgram.Amp)
                    If ChkErr <> 0 Then Exit Sub
                    Seisgram.Amp = Seisgram.AGC
            End Select
        End If

        ' Set just before Close so that FormClosing leaves ChkErr at 0.
        Accepted = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets Layer().Rattn for a 1-D model, or Sec.Rattn for a 2-D one from the depths at the first
    ''' distance point.
    ''' </summary>
    Private Sub AttenuateModel()

        Dim k As Integer
        Dim RC(), Dep(), RCattn() As Single

        ' Attenuate works on 1-based arrays, so the 1-D values are copied out of Layer() and the
        ' results copied back.
        If ModelType = "1D" Then
            ReDim RC(nFaces + 1), Dep(nFaces + 1), RCattn(nFaces + 1)
            For k = 1 To nFaces
                RC(k) = Layer(k).R
                Dep(k) = Layer(k).Dep
            Next k
            Attenuate(nFaces, RC, Dep, RCattn)
            For k = 1 To nFaces
                Layer(k).Rattn = RCattn(k)
            Next k
        Else
            ReDim Dep(Sec.Faces + 1), Sec.Rattn(Sec.Faces + 1)
            For k = 1 To Sec.Faces
                ' Sec.Dep is indexed by (face, point), so column 1 gives each interface's depth at
                ' the first distance point.
                Dep(k) = Sec.Dep(k, 1)
            Next k
            Attenuate(Sec.Faces, Sec.R, Dep, Sec.Rattn)
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' FormClosing sees every way the form closes, including the title-bar button, so any close
    ''' without an accepted input reports ChkErr = 1.
    ''' </summary>
    Private Sub frmSynWave_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        If Not Accepted Then ChkErr = 1

    End Sub

End Class
