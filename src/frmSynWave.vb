' PLACEHOLDER: replaced by the real form.
Public Class frmSynWave
    Inherits System.Windows.Forms.Form
End Class
