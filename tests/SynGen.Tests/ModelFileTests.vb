Imports System.Reflection

''' <summary>Open, Save and Save As of 1-D and 2-D model files through frmMain, and the plots of an opened model.</summary>
Public Class ModelFileTests

    ''' <summary>
    ''' Runs before each test, so a read failure in one test cannot leak its ChkErr into another.
    ''' </summary>
    Public Sub New()
        ChkErr = 0
    End Sub

    ''' <summary>
    ''' Units, layer count, then thickness, velocity, density and lithology per layer. The last
    ''' layer, the half-space, has no thickness. Depths come to 100, 250 and 450 m. Impedances are
    ''' 2000 × 2.1 = 4200, then 5750, 8000 and 10800.
    ''' </summary>
    Friend Const Model1D As String = """M""" & vbCrLf & "4" & vbCrLf &
        "100,2000,2.1,""Shale""" & vbCrLf & "150,2500,2.3,""Sandstone""" & vbCrLf &
        "200,3200,2.5,""Limestone""" & vbCrLf & "4000,2.7,""Granite""" & vbCrLf

    ''' <summary>
    ''' Units, total distance 1000, three distance points and their positions, two interfaces with
    ''' one depth row each, then velocity, density and lithology for each of the three layers.
    ''' </summary>
    Friend Const Model2D As String = """M""" & vbCrLf & "1000" & vbCrLf & "3" & vbCrLf & "0,500,1000" & vbCrLf &
        "2" & vbCrLf & "200,250,300" & vbCrLf & "500,600,700" & vbCrLf &
        "2000,2.1,""Shale""" & vbCrLf & "3000,2.4,""Sandstone""" & vbCrLf & "4500,2.6,""Limestone""" & vbCrLf

    ''' <summary>
    ''' The GUID name keeps files from different tests and runs apart. The extension is the
    ''' caller's.
    ''' </summary>
    Friend Shared Function WriteTemp(ByVal text As String, ByVal ext As String) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ext)
        File.WriteAllText(path, text)
        Return path
    End Function

    ''' <summary>Answers frmMain's open (or save) file dialog with the given path.</summary>
    Friend Shared Function ChooseFile(ByVal path As String) As Action(Of Form)
        ' Types the path into the editable combo box and clicks the first button reading Open or
        ' Save. Exit For stops after that single click.
        Return Sub(dialog As Form)
                   Dim box As ComboBox = FindFileNameBox(dialog)
                   box.Text = path
                   For Each b As Button In Buttons(dialog)
                       If b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save" Then b.PerformClick() : Exit For
                   Next
               End Sub
    End Function

    Private Shared Function FindFileNameBox(ByVal c As Control) As ComboBox
        For Each child As Control In c.Controls
            ' A DropDownList box cannot take typed text, so the first editable ComboBox found
            ' depth-first is taken as the file name box. Returns Nothing when there is none.
            If TypeOf child Is ComboBox AndAlso CType(child, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList Then Return CType(child, ComboBox)
            Dim inner As ComboBox = FindFileNameBox(child)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Yields buttons depth-first, each child's own button before the buttons nested inside it.
    ''' </summary>
    Private Shared Iterator Function Buttons(ByVal c As Control) As IEnumerable(Of Button)
        For Each child As Control In c.Controls
            If TypeOf child Is Button Then Yield CType(child, Button)
            For Each b In Buttons(child)
                Yield b
            Next
        Next
    End Function

    ''' <summary>
    ''' Calls a private frmMain method by name with a single path argument, skipping the file
    ''' dialog. Reflection wraps any exception the method throws in TargetInvocationException.
    ''' </summary>
    Friend Shared Sub Invoke(ByVal main As frmMain, ByVal name As String, ByVal path As String)
        GetType(frmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, New Object() {path})
    End Sub

    <Fact>
    Public Sub OpenOneDModelThroughTheMenuDerivesTheLayers()
        Dim main As New frmMain
        ' The file dialog gets the temp path. "OK" answers any message box that follows the read.
        Using d As New Dialogs(ChooseFile(WriteTemp(Model1D, ".1dm")), "OK")
            main.mnu1DModelOpen.PerformClick()
        End Using
        Assert.Equal(0, ChkErr)
        Assert.True(main.mnuPlotChar.Enabled)
        Assert.True(main.mnuModelAnalysis.Enabled)
        Assert.Equal("1D", ModelType)
        Assert.Equal(4, nLayers)
        Assert.Equal(3, nFaces)
        ' 100 + 150 + 200 m.
        Assert.Equal(450.0F, Layer(3).Dep)
        ' Z: 4200, 5750, 8000, 10800
        Assert.Equal((5750.0F - 4200.0F) / (5750.0F + 4200.0F), Layer(1).R, 5)
        ' The last interface lies between limestone (3200 × 2.5) and granite (4000 × 2.7).
        Assert.Equal((10800.0F - 8000.0F) / (10800.0F + 8000.0F), Layer(3).R, 5)
        ' 50 + 60 + 62.5 ms one way
        Assert.Equal(345.0F, Layer(3).RT2way, 3)
        ' The RMS velocity down to the second interface, from 50 ms at 2000 m/s and 60 ms at 2500
        ' m/s.
        Assert.Equal(Math.Sqrt((2000.0 ^ 2 * 50 + 2500.0 ^ 2 * 60) / 110), Layer(2).Vrms, 1)
        Assert.Equal("Granite", Layer(4).Lith)
    End Sub

    <Fact>
    Public Sub OpenTwoDModelDerivesEachTrace()
        Using d As New Dialogs("OK")
            ' The 2-D reader is called directly. "OK" covers a message box if one appears.
            Invoke(New frmMain, "Read2DModelFile", WriteTemp(Model2D, ".2dm"))
        End Using
        Assert.Equal(0, ChkErr)
        Assert.Equal(3, Sec.DistPts)
        Assert.Equal(1000.0F, Sec.Tdist)
        Assert.Equal(3, Sec.Layers)
        ' The second layer at the second distance point is 600 − 250 = 350 m thick.
        Assert.Equal(350.0F, Sec.Thk(2, 2))
        Assert.Equal((3000 * 2.4F - 2000 * 2.1F) / (3000 * 2.4F + 2000 * 2.1F), Sec.R(1), 5)
        ' trace 3: 300 m at 2000 m/s = 150 ms, 400 m at 3000 m/s = 133.3 ms, one way
        Assert.Equal(2 * (150.0F + 400.0F / 3), Sec.RT2way(2, 3), 2)
        Assert.Equal(Math.Sqrt((2000.0 ^ 2 * 150 + 3000.0 ^ 2 * 400 / 3) / (150 + 400 / 3)), Sec.Vrms(2, 3), 0)
        ' Depth over one-way time
        Assert.Equal(700 / (0.15 + 0.4 / 3), Sec.AveV(2, 3), 0)
    End Sub

    <Fact>
    Public Sub SavedModelsOpenAgainWithTheSameValues()
        Dim main As New frmMain
        ' Four OK answers cover any message boxes raised by the reads and the save.
        Using d As New Dialogs("OK", "OK", "OK", "OK")
            Invoke(main, "Read1DModelFile", WriteTemp(Model1D, ".1dm"))
            Dim saved1D As String = WriteTemp("", ".1dm")
            Invoke(main, "Save1DModel", saved1D)
            ' Spoils a value in memory, so a correct value after the re-read must come from the
            ' saved file.
            Layer(2).Vel = 1
            Invoke(main, "Read1DModelFile", saved1D)
            Assert.Equal(2500.0F, Layer(2).Vel)
            Assert.Equal(4000.0F, Layer(4).Vel)
            Assert.Equal("Limestone", Layer(3).Lith)
        End Using
        Using d As New Dialogs("OK", "OK", "OK")
            Invoke(main, "Read2DModelFile", WriteTemp(Model2D, ".2dm"))
            Dim saved2D As String = WriteTemp("", ".2dm")
            Invoke(main, "Save2DModel", saved2D)
            ' Same as above, for the 2-D section's deepest depth at the last trace.
            Sec.Dep(2, 3) = 1
            Invoke(main, "Read2DModelFile", saved2D)
            Assert.Equal(700.0F, Sec.Dep(2, 3))
            Assert.Equal(1000.0F, Sec.Tdepth)
            Assert.Equal(4500.0F, Sec.Vel(3))
            Assert.Equal("Limestone", Sec.Lith(3))
        End Using
        Assert.Equal(0, ChkErr)
    End Sub

    <Fact>
    Public Sub SaveAsThroughTheMenuKeepsTheNewName()
        Dim main As New frmMain
        ' Takes a fresh unique name and deletes the file, so Save As has to create it.
        Dim saved As String = WriteTemp("", ".1dm")
        File.Delete(saved)
        Using d As New Dialogs("OK")
            Invoke(main, "Read1DModelFile", WriteTemp(Model1D, ".1dm"))
        End Using
        ' ModelType is set explicitly so Save As acts on a 1-D model whatever earlier tests left
        ' in it.
        ModelType = "1D"
        ' The file dialog gets the new name. Two OK answers cover any message boxes after the
        ' write.
        Using d As New Dialogs(ChooseFile(saved), "OK", "OK")
            main.mnuSaveAsFile.PerformClick()
        End Using
        ' After Save As, the project file name follows the chosen path.
        Assert.Equal(saved, ProjFileName)
        Assert.Contains("""Granite""", File.ReadAllText(saved))
    End Sub

    <Fact>
    Public Sub SaveAfterNewIsReportedKeepsTheOpenedFileAndClearsTheFlag()
        Dim main As New frmMain
        Dim opened As String = WriteTemp(Model1D, ".1dm")
        Using d As New Dialogs(ChooseFile(opened), "OK")
            main.mnu1DModelOpen.PerformClick()
        End Using
        Dim rows As String()() = {New String() {"50", "1500", "2.0", "Sand"}, New String() {"", "2000", "2.2", "Clay"}}
        Using d As New Dialogs(CType(Sub(f As Form) Input1DTests.Fill(f, rows), Action(Of Form)), "Accept")
            ' A new model from the menu replaces the one that was opened.
            main.mnu1DModelNew.PerformClick()
        End Using
        ' The new model has no file name yet.
        Using d As New Dialogs("OK")
            ' Save with no file name for the new model fails with a message box, and nothing is
            ' written.
            main.mnuSaveFile.PerformClick()
            Assert.Contains("Save file operation failed", d.Seen.Single())
        End Using
        ' The file opened earlier keeps its original contents.
        Assert.Equal(Model1D, File.ReadAllText(opened))
        ' The next Open checks ChkErr after its read.
        Assert.Equal(0, ChkErr)
    End Sub

    <Fact>
    Public Sub MissingFileIsReportedAndTheModelStays()
        Using d As New Dialogs("OK")
            ' Loads a good model first, so the failed read below has something to keep.
            Invoke(New frmMain, "Read1DModelFile", WriteTemp(Model1D, ".1dm"))
        End Using
        Using d As New Dialogs("OK")
            ' This path does not exist, so the reader reports the failure and sets ChkErr.
            Invoke(New frmMain, "Read1DModelFile", "/nonexistent/model.1dm")
            Assert.Contains("Read file operation failed", d.Seen(0))
        End Using
        Assert.Equal(1, ChkErr)
        ' Cleared so the checks that follow see only the model values.
        ChkErr = 0
        Assert.Equal(4, nLayers)
        ' The model from the first read remains: four layers, with sandstone at 2500 m/s.
        Assert.Equal(2500.0F, Layer(2).Vel)
    End Sub

    <Fact>
    Public Sub VelocityDensityReflectionPlotPaints()
        Using d As New Dialogs("OK")
            Invoke(New frmMain, "Read1DModelFile", WriteTemp(Model1D, ".1dm"))
        End Using
        Using d As New Dialogs(CType(Sub(f As Form)
                                         Dim plot As frmPlot1 = CType(f, frmPlot1)
                                         ' Refresh forces the paint that creates picVelDen.Image.
                                         plot.Refresh()
                                         Assert.NotNull(plot.picVelDen.Image)
                                         plot.cmdClose.PerformClick()
                                     End Sub, Action(Of Form)))
            Dim plot As New frmPlot1
            plot.ShowDialog()
            Assert.DoesNotContain(d.Seen, Function(s) s.Contains("Plot operation failed"))
        End Using
    End Sub
End Class
