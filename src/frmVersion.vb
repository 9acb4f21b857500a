' PLACEHOLDER: replaced by the real form.
Public Class frmVersion
    Inherits System.Windows.Forms.Form
End Class
