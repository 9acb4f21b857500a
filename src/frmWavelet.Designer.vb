<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWavelet
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.lblNumPts = New System.Windows.Forms.Label
        Me.editNumPts = New System.Windows.Forms.TextBox
        Me.lblDecrement = New System.Windows.Forms.Label
        Me.editDecrement = New System.Windows.Forms.TextBox
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.lblFile = New System.Windows.Forms.Label
        Me.cmdAccept = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblCoefficients = New System.Windows.Forms.Label
        Me.editCoefficients = New System.Windows.Forms.TextBox
        Me.lblWavelet = New System.Windows.Forms.Label
        Me.picWavelet = New System.Windows.Forms.PictureBox
        Me.lblSynthesis = New System.Windows.Forms.Label
        Me.picSynthesis = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblNumPts)
        Me.Frame1.Controls.Add(Me.editNumPts)
        Me.Frame1.Controls.Add(Me.lblDecrement)
        Me.Frame1.Controls.Add(Me.editDecrement)
        Me.Frame1.Controls.Add(Me.cmdOpen)
        Me.Frame1.Controls.Add(Me.lblFile)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(230, 130)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Parameter Entry"
        '
        'lblNumPts
        '
        Me.lblNumPts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumPts.Location = New System.Drawing.Point(10, 24)
        Me.lblNumPts.Name = "lblNumPts"
        Me.lblNumPts.Size = New System.Drawing.Size(110, 13)
        Me.lblNumPts.Text = "Number of Points:"
        Me.lblNumPts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'editNumPts
        '
        Me.editNumPts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editNumPts.Location = New System.Drawing.Point(130, 22)
        Me.editNumPts.Name = "editNumPts"
        Me.editNumPts.Size = New System.Drawing.Size(60, 20)
        Me.editNumPts.TabIndex = 1
        Me.editNumPts.Text = ""
        '
        'lblDecrement
        '
        Me.lblDecrement.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDecrement.Location = New System.Drawing.Point(10, 52)
        Me.lblDecrement.Name = "lblDecrement"
        Me.lblDecrement.Size = New System.Drawing.Size(110, 13)
        Me.lblDecrement.Text = "Decrement (%):"
        Me.lblDecrement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'editDecrement
        '
        Me.editDecrement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editDecrement.Location = New System.Drawing.Point(130, 50)
        Me.editDecrement.Name = "editDecrement"
        Me.editDecrement.Size = New System.Drawing.Size(60, 20)
        Me.editDecrement.TabIndex = 2
        Me.editDecrement.Text = ""
        '
        'cmdOpen
        '
        Me.cmdOpen.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpen.Location = New System.Drawing.Point(10, 78)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(90, 24)
        Me.cmdOpen.TabIndex = 3
        Me.cmdOpen.Text = "&Open File..."
        '
        'lblFile
        '
        Me.lblFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.Location = New System.Drawing.Point(10, 106)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(210, 14)
        Me.lblFile.Text = ""
        '
        'cmdAccept
        '
        Me.cmdAccept.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAccept.Location = New System.Drawing.Point(60, 152)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(53, 24)
        Me.cmdAccept.TabIndex = 4
        Me.cmdAccept.Text = "&Accept"
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(130, 152)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(53, 24)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "&Close"
        '
        'lblCoefficients
        '
        Me.lblCoefficients.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoefficients.Location = New System.Drawing.Point(12, 188)
        Me.lblCoefficients.Name = "lblCoefficients"
        Me.lblCoefficients.Size = New System.Drawing.Size(230, 14)
        Me.lblCoefficients.Text = "Fourier Coefficients"
        '
        'editCoefficients
        '
        Me.editCoefficients.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.editCoefficients.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editCoefficients.Location = New System.Drawing.Point(12, 206)
        Me.editCoefficients.Multiline = True
        Me.editCoefficients.Name = "editCoefficients"
        Me.editCoefficients.ReadOnly = True
        Me.editCoefficients.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.editCoefficients.Size = New System.Drawing.Size(230, 252)
        Me.editCoefficients.TabIndex = 6
        Me.editCoefficients.TabStop = False
        Me.editCoefficients.Text = ""
        Me.editCoefficients.WordWrap = False
        '
        'lblWavelet
        '
        Me.lblWavelet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWavelet.Location = New System.Drawing.Point(260, 12)
        Me.lblWavelet.Name = "lblWavelet"
        Me.lblWavelet.Size = New System.Drawing.Size(390, 14)
        Me.lblWavelet.Text = "Wavelet"
        '
        'picWavelet
        '
        Me.picWavelet.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        Me.picWavelet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picWavelet.Location = New System.Drawing.Point(260, 30)
        Me.picWavelet.Name = "picWavelet"
        Me.picWavelet.Size = New System.Drawing.Size(390, 200)
        Me.picWavelet.TabStop = False
        '
        'lblSynthesis
        '
        Me.lblSynthesis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSynthesis.Location = New System.Drawing.Point(260, 240)
        Me.lblSynthesis.Name = "lblSynthesis"
        Me.lblSynthesis.Size = New System.Drawing.Size(390, 14)
        Me.lblSynthesis.Text = "Fourier Synthesis"
        '
        'picSynthesis
        '
        Me.picSynthesis.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        Me.picSynthesis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSynthesis.Location = New System.Drawing.Point(260, 258)
        Me.picSynthesis.Name = "picSynthesis"
        Me.picSynthesis.Size = New System.Drawing.Size(390, 200)
        Me.picSynthesis.TabStop = False
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "All Files (*.*)|*.*"
        '
        'frmWavelet
        '
        Me.AcceptButton = Me.cmdAccept
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(662, 472)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblCoefficients)
        Me.Controls.Add(Me.editCoefficients)
        Me.Controls.Add(Me.lblWavelet)
        Me.Controls.Add(Me.picWavelet)
        Me.Controls.Add(Me.lblSynthesis)
        Me.Controls.Add(Me.picSynthesis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWavelet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wavelet"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumPts As System.Windows.Forms.Label
    Friend WithEvents editNumPts As System.Windows.Forms.TextBox
    Friend WithEvents lblDecrement As System.Windows.Forms.Label
    Friend WithEvents editDecrement As System.Windows.Forms.TextBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents cmdAccept As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblCoefficients As System.Windows.Forms.Label
    Friend WithEvents editCoefficients As System.Windows.Forms.TextBox
    Friend WithEvents lblWavelet As System.Windows.Forms.Label
    Friend WithEvents picWavelet As System.Windows.Forms.PictureBox
    Friend WithEvents lblSynthesis As System.Windows.Forms.Label
    Friend WithEvents picSynthesis As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
#End Region
End Class
