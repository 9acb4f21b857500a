''' <summary>
''' Checks that frmPlot2's time/depth section scales to a 1-D model read from the ModelFileTests
''' sample file. Also checks that painting with no layer data reports a plot failure. OpenModel
''' loads the model through frmMain's private reader under a Dialogs helper, which answers any
''' message.
''' </summary>
Public Class Plot2Tests
    Private Shared Sub OpenModel()
        Using d As New Dialogs("OK")
            ModelFileTests.Invoke(New frmMain, "Read1DModelFile", ModelFileTests.WriteTemp(ModelFileTests.Model1D, ".1dm"))
        End Using
    End Sub

    <Fact>
    Public Sub PaintsTheOpenedModelToItsDeepestInterface()
        ChkErr = 0
        OpenModel()
        ' Interfaces at 100, 250, 450 m; two-way times 100, 220, 345 ms.
        Assert.Equal(345.0!, Layer(nFaces).RT2way, 2)
        Dim plot As New frmPlot2
        ' The form is seen twice: once for the Refresh action and once for Close. Both captions
        ' start with the section title.
        Using d As New Dialogs(CType(Sub(f As Form) f.Refresh(), Action(Of Form)), "Close")
            plot.ShowDialog()
            Assert.Equal(2, d.Seen.Count)
            Assert.All(d.Seen, Sub(s) Assert.StartsWith("Time/Depth Section", s))
        End Using
        ' The axis maxima lie beyond the deepest interface's 450 m and 345 ms.
        Assert.Equal(460.0!, plot.MaxDepth)
        Assert.Equal(350.0!, plot.MaxTime)
        Assert.Equal(0, ChkErr)
    End Sub

    <Fact>
    Public Sub ReportsAFailureWithoutAModel()
        Dim saved = Layer
        ' With Layer emptied, painting fails. Finally restores the shared model for the tests that
        ' follow.
        Layer = Nothing
        Try
            Using d As New Dialogs("OK")
                Dim plot As New frmPlot2
                ' Calls the Paint handler directly, with Nothing for the event arguments. The
                ' failure surfaces as a single message box.
                GetType(frmPlot2).GetMethod("frmPlot2_Paint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(plot, New Object() {plot, Nothing})
                Assert.StartsWith("Plotting Error: Plot operation failed!", Assert.Single(d.Seen))
            End Using
        Finally
            Layer = saved
        End Try
    End Sub
End Class
