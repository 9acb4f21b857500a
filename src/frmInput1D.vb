' PLACEHOLDER: replaced by the real form.
Public Class frmInput1D
    Inherits System.Windows.Forms.Form
End Class
