Public Class Plot2Tests
    Private Shared Sub OpenModel()
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, """M""" & vbCrLf & "4" & vbCrLf & "100,2000,2.1,""Shale""" & vbCrLf &
                             "150,2500,2.3,""Sandstone""" & vbCrLf & "200,3200,2.5,""Limestone""" & vbCrLf & "4000,2.7,""Granite""" & vbCrLf)
        Using d As New Dialogs("OK")
            GetType(frmMain).GetMethod("Read1DModelFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(New frmMain, New Object() {path})
        End Using
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub PaintsTheOpenedModelToItsDeepestInterface()
        ChkErr = 0
        OpenModel()
        ' Interfaces at 100, 250, 450 m; two-way times 100, 220, 345 ms.
        Assert.Equal(345.0!, Layer(nFaces).RT2way, 2)
        Dim plot As New frmPlot2
        Using d As New Dialogs(CType(Sub(f As Form) f.Refresh(), Action(Of Form)), "Close")
            plot.ShowDialog()
            Assert.Equal(2, d.Seen.Count)
            Assert.All(d.Seen, Sub(s) Assert.StartsWith("Time/Depth Section", s))
        End Using
        Assert.Equal(460.0!, plot.MaxDepth)
        Assert.Equal(350.0!, plot.MaxTime)
        Assert.Equal(0, ChkErr)
    End Sub

    <Fact>
    Public Sub ReportsAFailureWithoutAModel()
        Dim saved = Layer
        Layer = Nothing
        Try
            Using d As New Dialogs("OK")
                Dim plot As New frmPlot2
                GetType(frmPlot2).GetMethod("frmPlot2_Paint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(plot, New Object() {plot, Nothing})
                Assert.StartsWith("Plotting Error: Plot operation failed!", Assert.Single(d.Seen))
            End Using
        Finally
            Layer = saved
        End Try
    End Sub
End Class
