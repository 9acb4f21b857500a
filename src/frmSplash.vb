' PLACEHOLDER: replaced by the real form.
Public Class frmSplash
    Inherits System.Windows.Forms.Form
End Class
