''' <summary>
''' Up to three gain segments, each a start and end time in ms with the gain at each end. A row
''' whose start time is empty ends the list.
''' </summary>
Public Class frmSGCInput

    Private Sub cmdAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        Dim Rows(,) As TextBox = {{editStrtTime1, editEndTime1, editStrtGain1, editEndGain1}, _
                                  {editStrtTime2, editEndTime2, editStrtGain2, editEndGain2}, _
                                  {editStrtTime3, editEndTime3, editStrtGain3, editEndGain3}}
        Dim n, j As Integer

        Do While n < 3
            If Trim(Rows(n, 0).Text) = "" Then Exit Do
            If Val(Rows(n, 1).Text) <= Val(Rows(n, 0).Text) Then
                MsgBox("Segment " & (n + 1) & ": end time must be above start time.", MsgBoxStyle.Exclamation, "Input Error")
                Exit Sub
            End If
            n = n + 1
        Loop
        If n = 0 Then
            MsgBox("Enter at least one segment.", MsgBoxStyle.Exclamation, "Input Error")
            Exit Sub
        End If

        SGC.nSeg = n
        ReDim SGC.StrtTime(n + 1), SGC.EndTime(n + 1), SGC.StrtGain(n + 1), SGC.EndGain(n + 1)
        For j = 1 To n
            SGC.StrtTime(j) = Val(Rows(j - 1, 0).Text)
            SGC.EndTime(j) = Val(Rows(j - 1, 1).Text)
            SGC.StrtGain(j) = Val(Rows(j - 1, 2).Text)
            SGC.EndGain(j) = Val(Rows(j - 1, 3).Text)
        Next j
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ChkErr = 1
        Me.Close()

    End Sub

End Class
