' PLACEHOLDER: replaced by the real form.
Public Class frmWavelet
    Inherits System.Windows.Forms.Form
End Class
