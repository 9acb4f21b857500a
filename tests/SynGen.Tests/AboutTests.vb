''' <summary>
''' Opens the About dialog modally; the Dialogs helper checks that its text mentions a synthetic
''' seismogram and clicks Close, so exactly one dialog is seen.
''' </summary>
Public Class AboutTests
    <Fact>
    Public Sub BackgroundShowsTheDescription()
        Using d As New Dialogs(CType(Sub(f As Form)
                                         Assert.Contains("synthetic seismogram", CType(f, frmAbout).TxtAbout.Text)
                                         CType(f, frmAbout).cmdClose.PerformClick()
                                     End Sub, Action(Of Form)))
            Dim about As New frmAbout
            about.ShowDialog()
            Assert.Single(d.Seen)
        End Using
    End Sub
End Class
