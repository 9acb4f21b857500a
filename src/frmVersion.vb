Public Class frmVersion

    ''' <summary>
    ''' The version shown is the one the assembly carries, so it follows the build.
    ''' </summary>
    Private Sub frmVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "SynGen -- Reflection Seismogram Generator" & vbCrLf & vbCrLf & _
            "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
