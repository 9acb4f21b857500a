''' <summary>
''' Shows the AGC failure held in ErrBuffer.
''' </summary>
Public Class frmAGCErr

    Private Sub frmAGCErr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        editErr.Text = ErrBuffer

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

End Class
