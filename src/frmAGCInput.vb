' Dialog that copies four numeric entries into the shared AGC record on Accept, or sets ChkErr to
' 1 on Cancel, then closes.
Option Strict Off
Option Explicit On
Public Class frmAGCInput
	Inherits System.Windows.Forms.Form
Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
    ' Blank or non-numeric text is refused before any field is assigned, since CSng throws on it.
    If Not (IsNumeric(editStrtTime.Text) And IsNumeric(editLagTime.Text) And IsNumeric(editLeadTime.Text) And IsNumeric(editIntv.Text)) Then
        MsgBox("AGC parameters are invalid.", MsgBoxStyle.Exclamation, "Input Error")
        Exit Sub
    End If
    ' AGC is written only after all four texts pass the check, so a refused entry leaves its old
    ' values.
    With AGC
        .StrtTime = CSng(editStrtTime.Text)
        .LagTime = CSng(editLagTime.Text)
        .LeadTime = CSng(editLeadTime.Text)
        .WinIntv = CSng(editIntv.Text)
    End With
    Me.Close()
End Sub


Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
	' Accept never changes ChkErr, so this value marks a cancel.
	ChkErr = 1
	Me.Close()
End Sub
End Class
