''' <summary>
''' Runs the real start-up and menu forms under a Dialogs script, whose entries are either an action
''' given a shown form or a reply to a prompt, and whose Seen list records what appeared. Main is
''' expected to hand the action one form with the main window's title and to ask to quit when it
''' closes, and the exit item asks on each click.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainShowsTheSplashThenTheMainWindow()
        Dim shown As New List(Of String)
        ' frmMain is the modal window that Main waits on; closing it asks to quit.
        Using d As New Dialogs(CType(Sub(f As Form)
                                         shown.Add(f.Text)
                                         f.Close()
                                     End Sub, Action(Of Form)), "Yes")
            SynSeisMod.Class1.Main()
            Assert.Contains("End Program: Do you want to quit the program?", d.Seen(1))
        End Using
        Assert.Equal({"SynGen -- Reflection Seismogram Generator"}, shown)
        Assert.Equal("Cosine Modulated Sine, Zero Phase Approximation, 2.5 Cycles", NameWaveletType(1))
    End Sub

    <Fact>
    Public Sub ExitAsksOnceAndNoKeepsTheProgramRunning()
        Dim clickExit As Action(Of Form) = Sub(f As Form) CType(f, frmMain).mnuExit.PerformClick()
        Using d As New Dialogs(clickExit, "No", clickExit, "Yes")
            Dim main As New frmMain
            main.ShowDialog()
            ' The quit prompt sits at positions 1 and 3, so answering No left the window open for
            ' the second click, and the Yes that followed let ShowDialog return.
            Assert.Equal(4, d.Seen.Count)
            Assert.StartsWith("End Program", d.Seen(1))
            Assert.StartsWith("End Program", d.Seen(3))
        End Using
    End Sub

    <Fact>
    Public Sub VersionShowsTheAssemblyVersion()
        Using d As New Dialogs(CType(Sub(f As Form)
                                         Assert.Contains("Version " & GetType(frmVersion).Assembly.GetName().Version.ToString, CType(f, frmVersion).lblVersion.Text)
                                         CType(f, frmVersion).cmdClose.PerformClick()
                                     End Sub, Action(Of Form)))
            Dim version As New frmVersion
            version.ShowDialog()
        End Using
    End Sub
End Class
