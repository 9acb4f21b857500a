Public Class Input1DTests

    ''' <summary>Sets the layer count, metric units and the cells of frmInput1D's sheet.</summary>
    Friend Shared Sub Fill(ByVal f As Form, ByVal rows As String()())
        Dim frm As frmInput1D = CType(f, frmInput1D)
        ' A new model starts in engineering units, as frmInput2D does.
        Assert.True(frm.optEng.Checked)
        frm.optMet.Checked = True
        frm.editLayers.Text = rows.Length.ToString
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To rows(r).Length - 1
                frm.sprdLayers.Sheets(0).Cells(r, c).Text = rows(r)(c)
            Next
        Next
    End Sub

    <Fact>
    Public Sub NewModelIsAcceptedWithDerivedValuesAndCanBePlotted()
        PrevData = False
        ChkErr = 0
        Dim main As New frmMain
        Dim rows As String()() = {
            New String() {"100", "2000", "2.0", "Shale"},
            New String() {"200", "2500", "2.2", "Sandstone"},
            New String() {"300", "3000", "2.5", "Limestone"},
            New String() {"", "4000", "2.5", "Granite"}}
        Using d As New Dialogs(CType(Sub(f As Form) Fill(f, rows), Action(Of Form)), "Accept")
            main.mnu1DModelNew.PerformClick()
            Assert.Equal(2, d.Seen.Count)
        End Using

        Assert.Equal(0, CInt(ChkErr))
        Assert.True(main.mnuPlotChar.Enabled)
        Assert.Equal("M", Units)
        Assert.Equal(4, nLayers)
        Assert.Equal(3, nFaces)
        Assert.Equal(0.0F, Layer(4).Thk)
        Assert.Equal("Granite", Layer(4).Lith)
        ' Depths 100, 300, 600 (the half-space top); impedances 4000, 5500, 7500, 10000.
        Assert.Equal(New Single() {100, 300, 600, 600}, {Layer(1).Dep, Layer(2).Dep, Layer(3).Dep, Layer(4).Dep})
        Assert.Equal(10000.0, Layer(4).Z, 2)
        Assert.Equal(1500 / 9500, Layer(1).R, 5)
        Assert.Equal(2000 / 13000, Layer(2).R, 5)
        Assert.Equal(2500 / 17500, Layer(3).R, 5)
        ' Interval times 50, 80, 100 ms; one-way 50, 130, 230; two-way twice that.
        Assert.Equal(80.0, Layer(2).IntvTT, 3)
        Assert.Equal(230.0, Layer(3).RT1way, 3)
        Assert.Equal(460.0, Layer(3).RT2way, 3)
        ' Depth 600 over 230 ms one way; Vrms = sqrt((4e6 * 50 + 6.25e6 * 80 + 9e6 * 100) / 230).
        Assert.Equal(600 / 0.23, Layer(3).AveV, 1)
        Assert.Equal(2320.48, Layer(2).Vrms, 2)
        Assert.Equal(2637.52, Layer(3).Vrms, 2)
    End Sub

    <Fact>
    Public Sub ZeroVelocityIsRejectedAndCancelKeepsTheModel()
        ' A model is loaded, so View and Edit must still show it after a cancelled New.
        PrevData = True
        ChkErr = 0
        nLayers = 2
        Dim old(2) As Model_1D_Info
        old(1).Vel = 1500
        Layer = old
        Dim rows As String()() = {
            New String() {"100", "2000", "2.0", "Shale"},
            New String() {"", "0", "2.5", "Granite"}}
        ' Accept is clicked inside the action, so the form is offered again after the message.
        Using d As New Dialogs(CType(Sub(f As Form)
                                         Fill(f, rows)
                                         CType(f, frmInput1D).cmdAccept.PerformClick()
                                     End Sub, Action(Of Form)), "OK", "Cancel")
            Call New frmMain().mnu1DModelNew.PerformClick()
            Assert.Equal(3, d.Seen.Count)
            Assert.StartsWith("Data Error", d.Seen(1))
            Assert.Contains("Velocity value for layer 2 is invalid!", d.Seen(1))
            Assert.StartsWith("One-dimensional Model Input", d.Seen(2))
        End Using

        Assert.True(PrevData)
        Assert.Equal(2, nLayers)
        Assert.Same(old, Layer)
    End Sub
End Class
