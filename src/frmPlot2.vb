' PLACEHOLDER: replaced by the real form.
Public Class frmPlot2
    Inherits System.Windows.Forms.Form
End Class
