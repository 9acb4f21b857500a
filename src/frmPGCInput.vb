''' <summary>
''' Stores a start time and a positive half gain time in PGC. A non-positive gain time warns and
''' keeps the form open, though StrtTime is already stored. Cancel sets ChkErr to 1.
''' </summary>
Public Class frmPGCInput

    Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click

        PGC.StrtTime = Val(editStrtTime.Text)
        If Val(editGainTime.Text) <= 0 Then
            MsgBox("Half gain time is invalid.", MsgBoxStyle.Exclamation, "Input Error")
            Exit Sub
        End If
        PGC.HalfGainTime = Val(editGainTime.Text)
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        ChkErr = 1
        Me.Close()

    End Sub

End Class
