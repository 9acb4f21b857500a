' PLACEHOLDER: replaced by the real form.
Public Class frmAGCErr
    Inherits System.Windows.Forms.Form
End Class
