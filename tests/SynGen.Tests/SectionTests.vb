Imports System.Drawing.Printing
Imports System.Reflection

Public Class SectionTests
    ''' <summary>
    ''' Binding flags for reaching the private handlers of frmSection by reflection.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ' ModelFileTests.Model1D reflects at 100, 220 and 345 ms two-way; the Ricker peak comes 40 ms
    ' after each. The first interface here dips from 100 m (100 ms) at 0 to 200 m (200 ms) at 1000 m.
    Private Const Model2D As String = """M""" & vbCrLf & "1000" & vbCrLf & "3" & vbCrLf & "0,500,1000" & vbCrLf & "2" & vbCrLf &
        "100,150,200" & vbCrLf & "300,300,350" & vbCrLf & "2000,2.1,""Shale""" & vbCrLf & "2500,2.3,""Sandstone""" & vbCrLf &
        "3200,2.5,""Limestone""" & vbCrLf

    ''' <summary>Opens the model and defines the waveform through frmSynWave: a 41-point Ricker at 2 ms, 0 to 500 ms.</summary>
    Private Shared Sub Prepare(ByVal kind As String, ByVal gain As Integer)
        ChkErr = 0
        Using d As New Dialogs("OK")
            ' Builds the reader name from kind ("Read1DModelFile" or "Read2DModelFile") and writes
            ' the matching sample to a temp file.
            ModelFileTests.Invoke(New frmMain, "Read" & kind & "ModelFile", ModelFileTests.WriteTemp(If(kind = "1D", ModelFileTests.Model1D, Model2D), ".model"))
        End Using
        ' Set explicitly, since frmSection is drawn from whichever model type is current.
        ModelType = kind
        ' A 500 ms end time is the limit that OneDEndTimeBeyondTheDefinedOneIsRefused exceeds with
        ' 600 ms.
        Using d As New Dialogs(SynWaveTests.Fill("Fixed", endTime:="500"), "Accept")
            Call New frmSynWave().ShowDialog()
        End Using
        ' A 2-D section applies its gain per trace from these parameters.
        Seisgram.Gaintype = gain
        ' AGC windows in ms, read when Gaintype asks for automatic gain.
        AGC.StrtTime = 100 : AGC.LagTime = 50 : AGC.LeadTime = 50 : AGC.WinIntv = 50
    End Sub

    Private Shared Function Draw(ByVal nTraces As Integer, ByVal variableArea As Boolean) As frmSection
        Dim f As New frmSection
        ' Show and DoEvents let the form load and size its picture boxes before the draw reads
        ' them.
        f.Show()
        Application.DoEvents()
        f.editnTraces.Text = nTraces.ToString()
        ' Checked draws variable area. Unchecked leaves plain wiggles with far less dark ink.
        f.chkWiggle.Checked = variableArea
        f.cmdDrawTraces.PerformClick()
        Return f
    End Function

    ''' <summary>Dark pixels in a rectangle of the image.</summary>
    Private Shared Function Ink(ByVal img As Image, ByVal x0 As Integer, ByVal x1 As Integer, ByVal y0 As Integer, ByVal y1 As Integer) As Integer
        ' Counts pixels that are more than half opaque and darker than 0.3 brightness. Both ranges
        ' are inclusive, and GetPixel throws outside the bitmap.
        Dim bmp As Bitmap = CType(img, Bitmap)
        Dim n As Integer = 0
        For y As Integer = y0 To y1
            For x As Integer = x0 To x1
                Dim c As Color = bmp.GetPixel(x, y)
                If c.A > 128 AndAlso c.GetBrightness() < 0.3 Then n += 1
            Next
        Next
        Return n
    End Function

    Private Shared Function Row(ByVal f As frmSection, ByVal ms As Single) As Integer
        ' Maps a time to a pixel row, assuming the box spans 0 to 500 ms. For example, with a
        ' height of 400, 140 ms gives row 112.
        Return CInt(f.picSynSection.ClientSize.Height * ms / 500)
    End Function

    <Fact>
    Public Sub OneDSectionDrawsTracesAtTheReflectionsBesideTheColumn()
        Prepare("1D", 1)
        Using d As New Dialogs()
            Dim f As frmSection = Draw(5, True)
            Dim w As Integer = f.picSynSection.ClientSize.Width - 1
            ' 138 to 142 ms brackets the peak at 140 ms, 40 ms after the first reflection at 100
            ' ms.
            Dim filled As Integer = Ink(f.picSynSection.Image, 0, w, Row(f, 138), Row(f, 142))
            Assert.True(filled > 100, "variable area ink " & filled)
            ' Before the first reflection, the limit is 10 dark pixels a row, which is two for
            ' each of the five traces.
            Assert.True(Ink(f.picSynSection.Image, 0, w, Row(f, 40), Row(f, 80)) < 5 * (Row(f, 80) - Row(f, 40) + 1) * 2)
            ' The peak of the third reflection, 345 + 40 = 385 ms.
            Assert.True(Ink(f.picSynSection.Image, 0, w, Row(f, 383), Row(f, 387)) > 100)
            Dim col As Bitmap = CType(f.picGeoSec.Image, Bitmap)
            ' 50 ms lies in the first layer, 160 ms in the second (100 to 220 ms), and 450 ms
            ' below the last interface in the half-space.
            Assert.Equal(Color.LightGreen.ToArgb(), col.GetPixel(5, Row(f, 50)).ToArgb())
            Assert.Equal(Color.LightCyan.ToArgb(), col.GetPixel(5, Row(f, 160)).ToArgb())
            Assert.Equal(Color.Brown.ToArgb(), col.GetPixel(5, Row(f, 450)).ToArgb())
            Assert.True(f.cmdPrint.Enabled)

            f.chkWiggle.Checked = False
            f.cmdDrawTraces.PerformClick()
            ' The same traces drawn as plain wiggles leave less than half the ink of variable
            ' area.
            Assert.True(Ink(f.picSynSection.Image, 0, w, Row(f, 138), Row(f, 142)) < filled / 2)
            f.Close()
            Assert.Empty(d.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub OneDSectionDrawsTheChosenTimeWindow()
        Prepare("1D", 1)
        Using d As New Dialogs()
            Dim f As New frmSection
            f.Show()
            Application.DoEvents()
            f.editnTraces.Text = "5"
            f.chkWiggle.Checked = True
            f.editStrtTime.Text = "100"
            f.editEndTime.Text = "300"
            ' The box now spans 100 to 300 ms instead of 0 to 500.
            f.cmdDrawTraces.PerformClick()
            ' 100 to 300 ms fills the box: the peaks at 140 and 260 ms fall at 1/5 and 4/5 of it,
            ' and 180 to 220 ms, between the two wavelets, is quiet.
            Dim w As Integer = f.picSynSection.ClientSize.Width - 1
            Dim h As Integer = f.picSynSection.ClientSize.Height
            ' The 140 ms peak falls at (140 − 100) / 200 = 0.2 of the height. The 260 ms peak, 220
            ' + 40, falls at 0.8.
            Assert.True(Ink(f.picSynSection.Image, 0, w, CInt(h * 0.19), CInt(h * 0.21)) > 100)
            ' 0.42 to 0.58 is about 184 to 216 ms. Again about two dark pixels a row per trace are
            ' allowed.
            Assert.True(Ink(f.picSynSection.Image, 0, w, CInt(h * 0.42), CInt(h * 0.58)) < 5 * CInt(h * 0.16) * 2)
            Assert.True(Ink(f.picSynSection.Image, 0, w, CInt(h * 0.79), CInt(h * 0.81)) > 100)
            ' The column starts at 100 ms, inside the sandstone.
            Assert.Equal(Color.LightCyan.ToArgb(), CType(f.picGeoSec.Image, Bitmap).GetPixel(5, CInt(h * 0.1)).ToArgb())
            f.Close()
            Assert.Empty(d.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub OneDEndTimeBeyondTheDefinedOneIsRefused()
        Prepare("1D", 1)
        Using d As New Dialogs("OK")
            Dim f As New frmSection
            f.Show()
            Application.DoEvents()
            f.editnTraces.Text = "5"
            ' 600 ms exceeds the 500 ms end time given in frmSynWave.
            f.editEndTime.Text = "600"
            f.cmdDrawTraces.PerformClick()
            Assert.Contains("Ending time is greater than previously defined!", d.Seen.Single())
            ' The refusal draws nothing and leaves printing disabled.
            Assert.Null(f.picSynSection.Image)
            Assert.False(f.cmdPrint.Enabled)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TwoDSectionFollowsTheDippingInterfaceAndOverlaysIt()
        Prepare("2D", 1)
        Using d As New Dialogs()
            Dim f As frmSection = Draw(24, True)
            ' Each of the 24 traces gets an equal slot. The last slot starts at 23 slot widths.
            Dim slot As Integer = CInt(f.picSynSection.ClientSize.Width / 24)
            Dim last As Integer = 23 * slot
            ' Trace 1 sits at 20.8 m (reflection 102 ms), trace 24 at 979 m (198 ms); peaks 40 ms later.
            Assert.True(Ink(f.picSynSection.Image, 0, slot - 1, Row(f, 140), Row(f, 144)) > 15)
            Assert.True(Ink(f.picSynSection.Image, 0, slot - 1, Row(f, 236), Row(f, 240)) < 12)
            Assert.True(Ink(f.picSynSection.Image, last, last + slot - 1, Row(f, 236), Row(f, 240)) > 15)
            Assert.True(Ink(f.picSynSection.Image, last, last + slot - 1, Row(f, 140), Row(f, 144)) < 12)

            ' Overlays the interfaces on the section. Halfway along, at 500 m, the first interface
            ' is at 150 m and 150 ms, so brown must appear within 8 rows from 146 ms.
            f.cmdDrawGeoSec.PerformClick()
            Dim brown As Integer = Color.Brown.ToArgb()
            Dim bmp As Bitmap = CType(f.picSynSection.Image, Bitmap)
            Dim x As Integer = f.picSynSection.ClientSize.Width \ 2
            Assert.Contains(Enumerable.Range(Row(f, 146), 8), Function(y) bmp.GetPixel(x, y).ToArgb() = brown)
            f.Close()
            Assert.Empty(d.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub TwoDAutomaticGainControlGainsEachTrace()
        ' Gaintype 4 is paired here with the AGC windows set in Prepare.
        Prepare("2D", 4)
        Using d As New Dialogs()
            Dim f As frmSection = Draw(5, True)
            Assert.Empty(d.Seen)
            Assert.Equal(0, ChkErr)
            Dim w As Integer = f.picSynSection.ClientSize.Width - 1
            ' From 140 to 300 ms the gained traces still carry plenty of ink.
            Assert.True(Ink(f.picSynSection.Image, 0, w, Row(f, 140), Row(f, 300)) > 200)
            ' The draw fills AGC.Func, so the gain curve holds a non-zero value at index 200.
            Assert.NotEqual(0.0!, AGC.Func(200))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TwoDPeakGainIsHalfAtTheHalfGainTime()
        Prepare("2D", 2)
        ' The peak gain starts at 50 ms and falls to half 150 ms after that.
        PGC.StrtTime = 50 : PGC.HalfGainTime = 150
        Using d As New Dialogs()
            Dim f As frmSection = Draw(5, True)
            ' 100 ms after the PGC start is the 51st value of the gain curve.
            Assert.Equal(0.5!, PGC.Func(51), 3)
            Assert.Empty(d.Seen)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TwoDSegmentedGainSilencesAZeroGainSegment()
        Prepare("2D", 3)
        SGC.nSeg = 1
        ' ReDim leaves StrtGain and EndGain at zero, so segment 1, from 0 to 190 ms, has zero
        ' gain.
        ReDim SGC.StrtTime(2), SGC.EndTime(2), SGC.StrtGain(2), SGC.EndGain(2)
        SGC.StrtTime(1) = 0 : SGC.EndTime(1) = 190
        Using d As New Dialogs()
            Dim f As frmSection = Draw(5, True)
            Dim slot As Integer = CInt(f.picSynSection.ClientSize.Width / 5)
            ' Trace 1 (100 m) reflects at 110 ms, inside the segment, and at 262 ms, after it.
            Assert.True(Ink(f.picSynSection.Image, 0, slot - 1, Row(f, 140), Row(f, 160)) < 25)
            ' 292 to 312 ms brackets the second peak, 262 + 40 = 302 ms, which lies after the
            ' segment.
            Assert.True(Ink(f.picSynSection.Image, 0, slot - 1, Row(f, 292), Row(f, 312)) > 50)
            Assert.Empty(d.Seen)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PrintHandsTheChosenPrinterSettingsToTheDocument()
        Prepare("1D", 1)
        ' Drawn outside any Dialogs helper, because no message box is expected here.
        Dim f As frmSection = Draw(5, True)
        ' Cancel in Page Setup stops before anything is printed.
        Using p As New Dialogs(CType(Sub(dialog As Form)
                                         dialog.Controls.OfType(Of GroupBox).Single(Function(g) g.Text = "Copies").Controls.OfType(Of NumericUpDown).Single().Value = 3
                                         dialog.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK").PerformClick()
                                     End Sub, Action(Of Form)), "Cancel")
            f.cmdPrint.PerformClick()
            ' The captions of the dialogs seen, in the order they opened.
            Assert.Equal({"Print", "Page Setup"}, p.Seen.Select(Function(s) s.Split(":"c)(0)))
        End Using
        ' The copies chosen in the Print dialog reach the document even though Page Setup was
        ' cancelled.
        Assert.Equal(3, f.PrintDoc.PrinterSettings.Copies)
        f.Close()
    End Sub

    ' Mono's page settings need an installed printer (here the CUPS PDF queue), even for a bitmap page.
    <Theory>
    <InlineData("1D", False)>
    <InlineData("2D", True)>
    Public Sub PrintPagePutsTheSectionOnThePage(ByVal kind As String, ByVal landscape As Boolean)
        ' The theory runs twice: a 1-D model in portrait and a 2-D model in landscape.
        Prepare(kind, 1)
        Using d As New Dialogs()
            Dim f As frmSection = Draw(5, True)
            ' Letter paper in hundredths of an inch, with one-inch margins.
            f.PrintDoc.DefaultPageSettings.PaperSize = New PaperSize("Letter", 850, 1100)
            f.PrintDoc.DefaultPageSettings.Margins = New Margins(100, 100, 100, 100)
            f.PrintDoc.DefaultPageSettings.Landscape = landscape
            Dim page As New Bitmap(If(landscape, 1100, 850), If(landscape, 850, 1100))
            ' At 100 dpi, one pixel is one hundredth of an inch, matching the page units.
            page.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                ' Calls the PrintPage handler directly, with margin bounds 100, 100, 650, 900, so
                ' no printer job is sent.
                Dim e As New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, page.Width, page.Height), f.PrintDoc.DefaultPageSettings)
                GetType(frmSection).GetMethod("PrintDoc_PrintPage", Flags).Invoke(f, New Object() {f.PrintDoc, e})
            End Using
            ' The box's top is 2 in down and its time axis runs 4 in (portrait) or 5 in (landscape).
            Dim top As Integer = 200, height As Integer = If(landscape, 500, 400)
            ' Ink from 10 to 80 ms, before any reflection. Columns 260 px in from each edge are
            ' left out.
            Dim quiet As Integer = Ink(page, 260, page.Width - 260, top + CInt(height * 10 / 500), top + CInt(height * 80 / 500))
            ' 130 to 200 ms holds the 140 ms peak, so it must carry more than three times that
            ' ink.
            Assert.True(Ink(page, 260, page.Width - 260, top + CInt(height * 130 / 500), top + CInt(height * 200 / 500)) > 3 * quiet)
            ' On a 1-D page the column's first layer is drawn at x = 190, 20 px below the box top.
            If kind = "1D" Then Assert.Equal(Color.LightGreen.ToArgb(), page.GetPixel(190, top + 20).ToArgb())
            Assert.Equal(0, ChkErr)
            f.Close()
            Assert.Empty(d.Seen)
        End Using
    End Sub
End Class
