''' <summary>File > New > 2-D Model through frmInput2D, and the geosection of the model it makes.</summary>
Public Class Input2DTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. The shared ChkErr
    ''' count and PrevData flag start clear no matter which test ran before.
    ''' </summary>
    Public Sub New()
        ChkErr = 0
        ' Each test enters a new model, as File > New does; an earlier test may leave PrevData set.
        PrevData = False
    End Sub

    ''' <summary>Fills frmInput2D as a user would: 3 metric layers at 3 distance points.</summary>
    Private Shared Function Fill(ByVal thickness As Boolean, ByVal secondVelocity As String) As Action(Of Form)
        ' The returned action runs on the open frmInput2D through Dialogs. secondVelocity lets a
        ' test blank the second layer's velocity to provoke the invalid-velocity message.
        Return Sub(f As Form)
                   Dim frm As frmInput2D = CType(f, frmInput2D)
                   frm.optMet.Checked = True
                   frm.editLayers.Text = "3"
                   frm.editDist.Text = "3"
                   frm.editTD.Text = "1000"
                   ' Each row is one layer: velocity, density and lithology. The impedances 4200,
                   ' 7200 and 11700 feed the reflection coefficients checked in AssertSection.
                   Dim parms As String(,) = {{"2000", "2.1", "Shale"}, {secondVelocity, "2.4", "Sandstone"}, {"4500", "2.6", "Limestone"}}
                   For i = 0 To 2
                       For j = 0 To 2
                           frm.sprdParms.Sheets(0).Cells(i, j).Text = parms(i, j)
                       Next
                       ' Distance points 0, 500 and 1000 m span the 1000 m total distance typed
                       ' into editTD.
                       frm.sprdDist.Sheets(0).Cells(i, 0).Text = (i * 500).ToString
                   Next
                   ' Depth is the default for a new model.
                   If thickness Then frm.optThk.Checked = True
                   ' In thickness mode the second row is added to the first. For example, 200 +
                   ' 300, 250 + 350 and 300 + 400 give depths 500, 600 and 700, the same as depth
                   ' mode. Both variants should therefore produce the same section.
                   Dim depths As String(,) = If(thickness, {{"200", "250", "300"}, {"300", "350", "400"}}, {{"200", "250", "300"}, {"500", "600", "700"}})
                   For i = 0 To 1
                       For j = 0 To 2
                           frm.sprdDepths.Sheets(0).Cells(i, j).Text = depths(i, j)
                       Next
                   Next
               End Sub
    End Function

    ''' <summary>
    ''' Checks the section made by Fill. At trace 3 (1000 m), layer 1 is 300 m at 2000 m/s, which
    ''' takes 150 ms. Layer 2 is 700 − 300 = 400 m at 3000 m/s, which takes 133.3 ms. The two-way
    ''' time is therefore 566.7 ms.
    ''' </summary>
    Private Shared Sub AssertSection()
        Assert.Equal("M", Units)
        Assert.Equal(3, Sec.Layers)
        Assert.Equal(2, Sec.Faces)
        Assert.Equal(1000.0F, Sec.Tdist)
        Assert.Equal(700.0F, Sec.Dep(2, 3))
        Assert.Equal(400.0F, Sec.Thk(2, 3))
        Assert.Equal((3000 * 2.4F - 2000 * 2.1F) / (3000 * 2.4F + 2000 * 2.1F), Sec.R(1), 5)
        Assert.Equal(2 * (150.0F + 400.0F / 3), Sec.RT2way(2, 3), 2)
        ' The RMS velocity weights each squared velocity by its one-way interval time in ms.
        Assert.Equal(Math.Sqrt((2000.0 ^ 2 * 150 + 3000.0 ^ 2 * 400 / 3) / (150 + 400 / 3)), Sec.Vrms(2, 3), 0)
        ' 700 m over 0.2833 s is about 2470.6 m/s.
        Assert.Equal(700 / (0.15 + 0.4 / 3), Sec.AveV(2, 3), 0)
        Assert.Equal("Limestone", Sec.Lith(3))
    End Sub

    <Fact>
    Public Sub NewModelFromDepthsFillsTheSection()
        Dim main As New frmMain
        ' The fill action runs first. The form stays open, so the next tick offers it "Accept".
        Using d As New Dialogs(Fill(False, "3000"), "Accept")
            main.mnu2DModelNew.PerformClick()
        End Using
        AssertSection()
        Assert.Equal("2D", ModelType)
        Assert.True(main.mnuGeoSection.Enabled)

        ' View and Edit shows the same values, and the geosection draws them.
        Using d As New Dialogs(CType(Sub(f As Form)
                                         Dim frm As frmInput2D = CType(f, frmInput2D)
                                         Assert.Equal("3", frm.editLayers.Text)
                                         Assert.True(frm.optMet.Checked)
                                         ' View shows the stored depths with one decimal. Cell (1,
                                         ' 2) is the second interface at the third distance point.
                                         Assert.Equal("700.0", frm.sprdDepths.Sheets(0).Cells(1, 2).Text)
                                         Assert.Equal("Sandstone", frm.sprdParms.Sheets(0).Cells(1, 2).Text)
                                     End Sub, Action(Of Form)), "Accept")
            main.mnu2DModelView.PerformClick()
        End Using
        AssertSection()
        ' Refresh forces a paint so picGeoSec.Image exists before the check. The action closes the
        ' form itself because no answer remains.
        Using d As New Dialogs(CType(Sub(f As Form)
                                         f.Refresh()
                                         Assert.NotNull(CType(f, frmModel2D).picGeoSec.Image)
                                         f.Close()
                                     End Sub, Action(Of Form)))
            main.mnuGeoSection.PerformClick()
            ' A failed plot would show up as a message box recorded in Seen.
            Assert.DoesNotContain(d.Seen, Function(s) s.Contains("Plot operation failed"))
        End Using
    End Sub

    <Fact>
    Public Sub NewModelFromThicknessesTurnsThemIntoDepths()
        ' Opening frmInput2D directly runs the same input path without frmMain.
        Using d As New Dialogs(Fill(True, "3000"), "Accept")
            Dim frm As New frmInput2D
            frm.ShowDialog()
            Assert.DoesNotContain(d.Seen, Function(s) s.Contains("Error in computations"))
        End Using
        AssertSection()
    End Sub

    <Fact>
    Public Sub BadEntriesAreRefusedAndCancelKeepsTheModel()
        ' This first accepted model is the state the two refused entries below must leave
        ' untouched.
        Using d As New Dialogs(Fill(False, "3000"), "Accept")
            Dim frm As New frmInput2D
            frm.ShowDialog()
        End Using
        ' Seen(0) is the fill and Seen(1) the form again, answered with Accept. Seen(2) is the
        ' error box, answered with OK. Seen(3) is the form offered once more, answered with
        ' Cancel.
        Using d As New Dialogs(Fill(False, ""), "Accept", "OK", "Cancel")
            Dim frm As New frmInput2D
            frm.ShowDialog()
            Assert.Contains("Velocity value for layer 2 is invalid!", d.Seen(2))
            Assert.StartsWith("Two-dimensional Model Input", d.Seen(3))
        End Using
        Using d As New Dialogs(CType(Sub(f As Form)
                                         Fill(True, "3000")(f)
                                         ' In thickness mode this zero becomes layer 1's
                                         ' thickness, which the form refuses.
                                         CType(f, frmInput2D).sprdDepths.Sheets(0).Cells(0, 0).Text = "0"
                                     End Sub, Action(Of Form)), "Accept", "OK", "Cancel")
            Dim frm As New frmInput2D
            frm.ShowDialog()
            Assert.Contains("Thickness value for layer 1 is invalid.", d.Seen(2))
        End Using
        ' After the refusals ChkErr is 1, and the model from the first fill is still in place.
        Assert.Equal(1, ChkErr)
        AssertSection()
    End Sub
End Class
