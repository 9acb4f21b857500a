''' <summary>
''' Opens each kind of wavelet from frmMain's menu and checks the shared Wavelet data and the
''' pictures frmWavelet leaves: the Ricker from its coefficients, a user file of two sine terms, a
''' one-point request and an unreadable file. OpenFromMenu builds the Dialogs script: the fill and
''' Accept go first, any extra replies next and Close last.
''' </summary>
Public Class WaveletTests

    ''' <summary>
    ''' Sets up frmMain as its Load handler does (wavelet names), then clicks the menu item, which
    ''' opens frmWavelet modally; fill runs on it and Accept is clicked, then the other answers go
    ''' to what follows and Close ends the form. Returns the form and the dialogs seen.
    ''' </summary>
    Private Shared Function OpenFromMenu(ByVal item As Func(Of frmMain, MenuItem), ByVal fill As Action(Of frmWavelet), ByVal ParamArray more() As Object) As (Form As frmWavelet, Seen As List(Of String))
        Dim main As New frmMain
        ' The handler is private and main is never shown, so reflection is the only way the
        ' wavelet names get loaded.
        GetType(frmMain).GetMethod("frmMain_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, New Object() {main, EventArgs.Empty})
        Dim shown As frmWavelet = Nothing
        Dim accept = Sub(f As Form)
                         shown = CType(f, frmWavelet)
                         fill(shown)
                         shown.cmdAccept.PerformClick()
                     End Sub
        Dim answers As New List(Of Object) From {CType(accept, Action(Of Form))}
        answers.AddRange(more)
        answers.Add("Close")
        ' Reset so an earlier test's error cannot pass through to the assertions.
        ChkErr = 0
        Using d As New Dialogs(answers.ToArray())
            item(main).PerformClick()
            ' main was only used for its menu and was never shown, so it is disposed here.
            main.Dispose()
            Return (shown, d.Seen)
        End Using
    End Function

    <Fact>
    Public Sub RickerIsSynthesizedFromTwentyCoefficients()
        Dim w = OpenFromMenu(Function(m) m.mnuRicker, Sub(f) f.editNumPts.Text = "41")
        Assert.Equal(NameWaveletType(3), w.Form.Text)
        Assert.Equal(41, Wavelet.NumPts)
        ' Counts only non-blank lines, so a trailing empty line in the box does not count as a
        ' coefficient.
        Assert.Equal(20, w.Form.editCoefficients.Lines.Count(Function(l) l.Trim() <> ""))
        For i = 1 To 41
            ' The synthesis from the coefficients must stay within 0.1 of every sample of the
            ' wavelet.
            Assert.InRange(Wavelet.AmpFC(i) - Wavelet.Amp(i), -0.1!, 0.1!)
        Next
        Assert.NotNull(w.Form.picWavelet.Image)
        Assert.NotNull(w.Form.picSynthesis.Image)
    End Sub

    <Fact>
    Public Sub UserFileGivesItsOwnSineTerms()
        ' Two sine terms over 21 points: the coefficients are 100 and 50, the synthesis the wavelet.
        Dim path = IO.Path.GetTempFileName()
        Dim lines As New List(Of String) From {"21", "1.5"}
        For i = 1 To 21
            ' Invariant culture writes '.' as the decimal point, whatever the machine's culture.
            ' Over 21 points, sin(PIE * (i - 1) / 20) is the first sine term and the 3 * PIE term
            ' is the third, which is why FC(2) must come out as 0.
            lines.Add((100 * Math.Sin(PIE * (i - 1) / 20) + 50 * Math.Sin(3 * PIE * (i - 1) / 20)).ToString(Globalization.CultureInfo.InvariantCulture))
        Next
        IO.File.WriteAllLines(path, lines)
        Dim w = OpenFromMenu(Function(m) m.mnuUserDefined, Sub(f) f.WaveletFile = path)
        IO.File.Delete(path)
        Assert.Equal(NameWaveletType(4), w.Form.Text)
        Assert.Equal("21", w.Form.editNumPts.Text)
        Assert.Equal(10, Wavelet.nFC)
        Assert.Equal(100.0!, Wavelet.FC(1), 2)
        Assert.Equal(0.0!, Wavelet.FC(2), 2)
        Assert.Equal(50.0!, Wavelet.FC(3), 2)
        For i = 2 To 21
            Assert.Equal(Wavelet.Amp(i), Wavelet.AmpFC(i), 2)
        Next
        Assert.NotNull(w.Form.picSynthesis.Image)
    End Sub

    <Fact>
    Public Sub OnePointIsRefused()
        ' One point is refused, OK dismisses the input error, and the form is left with no
        ' coefficients and no picture.
        Dim w = OpenFromMenu(Function(m) m.mnuCosine, Sub(f) f.editNumPts.Text = "1", "OK")
        Assert.StartsWith("Input Error: The number of points", w.Seen(1))
        Assert.Equal("", w.Form.editCoefficients.Text)
        Assert.Null(w.Form.picWavelet.Image)
    End Sub

    <Fact>
    Public Sub UnreadableFileShowsTheReadError()
        ' The path cannot be read, so a read error is shown and OK dismisses it; ChkErr stays 0.
        Dim w = OpenFromMenu(Function(m) m.mnuUserDefined, Sub(f) f.WaveletFile = "/nonexistent/wavelet.txt", "OK")
        Assert.StartsWith("File Error: Read file operation failed", w.Seen(1))
        Assert.Equal(0, ChkErr)
        Assert.Null(w.Form.picWavelet.Image)
    End Sub

End Class
