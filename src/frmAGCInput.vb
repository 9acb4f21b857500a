Option Strict Off
Option Explicit On
Public Class frmAGCInput
	Inherits System.Windows.Forms.Form
Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
    With AGC
        ' CSng throws on blank or non-numeric text, and fields already assigned stay changed.
        .StrtTime = CSng(editStrtTime.Text)
        .LagTime = CSng(editLagTime.Text)
        .LeadTime = CSng(editLeadTime.Text)
        .WinIntv = CSng(editIntv.Text)
    End With
    Me.Close()
End Sub


Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
	' ChkErr of 1 marks the operation as cancelled.
	ChkErr = 1
	Me.Close()
End Sub
End Class
