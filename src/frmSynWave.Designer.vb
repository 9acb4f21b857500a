<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSynWave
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
        Me.optCosine = New System.Windows.Forms.RadioButton
        Me.optDamped = New System.Windows.Forms.RadioButton
        Me.optRicker = New System.Windows.Forms.RadioButton
        Me.optUser = New System.Windows.Forms.RadioButton
        Me.lblNumPts = New System.Windows.Forms.Label
        Me.editNumPts = New System.Windows.Forms.TextBox
        Me.lblDecrement = New System.Windows.Forms.Label
        Me.editDecrement = New System.Windows.Forms.TextBox
        Me.lblFile = New System.Windows.Forms.Label
        Me.editFile = New System.Windows.Forms.TextBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.lblSampIntv = New System.Windows.Forms.Label
        Me.editSampIntv = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.lblStrtTime = New System.Windows.Forms.Label
        Me.editStrtTime = New System.Windows.Forms.TextBox
        Me.lblEndTime = New System.Windows.Forms.Label
        Me.editEndTime = New System.Windows.Forms.TextBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.optFixed = New System.Windows.Forms.RadioButton
        Me.optPGC = New System.Windows.Forms.RadioButton
        Me.optSGC = New System.Windows.Forms.RadioButton
        Me.optAGC = New System.Windows.Forms.RadioButton
        Me.chkAttenuate = New System.Windows.Forms.CheckBox
        Me.cmdAccept = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.optCosine)
        Me.Frame1.Controls.Add(Me.optDamped)
        Me.Frame1.Controls.Add(Me.optRicker)
        Me.Frame1.Controls.Add(Me.optUser)
        Me.Frame1.Controls.Add(Me.lblNumPts)
        Me.Frame1.Controls.Add(Me.editNumPts)
        Me.Frame1.Controls.Add(Me.lblDecrement)
        Me.Frame1.Controls.Add(Me.editDecrement)
        Me.Frame1.Controls.Add(Me.lblFile)
        Me.Frame1.Controls.Add(Me.editFile)
        Me.Frame1.Controls.Add(Me.cmdBrowse)
        Me.Frame1.Controls.Add(Me.lblSampIntv)
        Me.Frame1.Controls.Add(Me.editSampIntv)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(16, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(488, 200)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Wavelet"
        '
        'optCosine
        '
        Me.optCosine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCosine.Location = New System.Drawing.Point(16, 22)
        Me.optCosine.Name = "optCosine"
        Me.optCosine.Size = New System.Drawing.Size(456, 17)
        Me.optCosine.TabIndex = 1
        Me.optCosine.Text = "Cosine"
        '
        'optDamped
        '
        Me.optDamped.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDamped.Location = New System.Drawing.Point(16, 42)
        Me.optDamped.Name = "optDamped"
        Me.optDamped.Size = New System.Drawing.Size(456, 17)
        Me.optDamped.TabIndex = 2
        Me.optDamped.Text = "Damped Cosine"
        '
        'optRicker
        '
        Me.optRicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRicker.Location = New System.Drawing.Point(16, 62)
        Me.optRicker.Name = "optRicker"
        Me.optRicker.Size = New System.Drawing.Size(456, 17)
        Me.optRicker.TabIndex = 3
        Me.optRicker.Text = "Ricker"
        '
        'optUser
        '
        Me.optUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUser.Location = New System.Drawing.Point(16, 82)
        Me.optUser.Name = "optUser"
        Me.optUser.Size = New System.Drawing.Size(456, 17)
        Me.optUser.TabIndex = 4
        Me.optUser.Text = "User-Defined"
        '
        'lblNumPts
        '
        Me.lblNumPts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumPts.Location = New System.Drawing.Point(16, 113)
        Me.lblNumPts.Name = "lblNumPts"
        Me.lblNumPts.Size = New System.Drawing.Size(150, 13)
        Me.lblNumPts.TabIndex = 5
        Me.lblNumPts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNumPts.Text = "Number of Points:"
        '
        'editNumPts
        '
        Me.editNumPts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editNumPts.Location = New System.Drawing.Point(170, 110)
        Me.editNumPts.Name = "editNumPts"
        Me.editNumPts.Size = New System.Drawing.Size(50, 20)
        Me.editNumPts.TabIndex = 6
        Me.editNumPts.Text = "41"
        '
        'lblDecrement
        '
        Me.lblDecrement.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDecrement.Location = New System.Drawing.Point(250, 113)
        Me.lblDecrement.Name = "lblDecrement"
        Me.lblDecrement.Size = New System.Drawing.Size(120, 13)
        Me.lblDecrement.TabIndex = 7
        Me.lblDecrement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDecrement.Text = "Decrement (%):"
        '
        'editDecrement
        '
        Me.editDecrement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editDecrement.Location = New System.Drawing.Point(374, 110)
        Me.editDecrement.Name = "editDecrement"
        Me.editDecrement.Size = New System.Drawing.Size(50, 20)
        Me.editDecrement.TabIndex = 8
        Me.editDecrement.Text = "50"
        '
        'lblFile
        '
        Me.lblFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.Location = New System.Drawing.Point(16, 141)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(150, 13)
        Me.lblFile.TabIndex = 9
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFile.Text = "Wavelet File:"
        '
        'editFile
        '
        Me.editFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editFile.Location = New System.Drawing.Point(170, 138)
        Me.editFile.Name = "editFile"
        Me.editFile.Size = New System.Drawing.Size(230, 20)
        Me.editFile.TabIndex = 10
        Me.editFile.Text = ""
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.Location = New System.Drawing.Point(410, 136)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(62, 24)
        Me.cmdBrowse.TabIndex = 11
        Me.cmdBrowse.Text = "&Browse..."
        '
        'lblSampIntv
        '
        Me.lblSampIntv.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSampIntv.Location = New System.Drawing.Point(16, 169)
        Me.lblSampIntv.Name = "lblSampIntv"
        Me.lblSampIntv.Size = New System.Drawing.Size(150, 13)
        Me.lblSampIntv.TabIndex = 12
        Me.lblSampIntv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSampIntv.Text = "Sample Interval (ms):"
        '
        'editSampIntv
        '
        Me.editSampIntv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editSampIntv.Location = New System.Drawing.Point(170, 166)
        Me.editSampIntv.Name = "editSampIntv"
        Me.editSampIntv.Size = New System.Drawing.Size(50, 20)
        Me.editSampIntv.TabIndex = 13
        Me.editSampIntv.Text = "2"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.lblStrtTime)
        Me.Frame2.Controls.Add(Me.editStrtTime)
        Me.Frame2.Controls.Add(Me.lblEndTime)
        Me.Frame2.Controls.Add(Me.editEndTime)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(16, 222)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(220, 80)
        Me.Frame2.TabIndex = 14
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Record"
        '
        'lblStrtTime
        '
        Me.lblStrtTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrtTime.Location = New System.Drawing.Point(8, 25)
        Me.lblStrtTime.Name = "lblStrtTime"
        Me.lblStrtTime.Size = New System.Drawing.Size(120, 13)
        Me.lblStrtTime.TabIndex = 15
        Me.lblStrtTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblStrtTime.Text = "Start Time (ms):"
        '
        'editStrtTime
        '
        Me.editStrtTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editStrtTime.Location = New System.Drawing.Point(134, 22)
        Me.editStrtTime.Name = "editStrtTime"
        Me.editStrtTime.Size = New System.Drawing.Size(60, 20)
        Me.editStrtTime.TabIndex = 16
        Me.editStrtTime.Text = "0"
        '
        'lblEndTime
        '
        Me.lblEndTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndTime.Location = New System.Drawing.Point(8, 53)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.Size = New System.Drawing.Size(120, 13)
        Me.lblEndTime.TabIndex = 17
        Me.lblEndTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEndTime.Text = "End Time (ms):"
        '
        'editEndTime
        '
        Me.editEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editEndTime.Location = New System.Drawing.Point(134, 50)
        Me.editEndTime.Name = "editEndTime"
        Me.editEndTime.Size = New System.Drawing.Size(60, 20)
        Me.editEndTime.TabIndex = 18
        Me.editEndTime.Text = "500"
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.optFixed)
        Me.Frame3.Controls.Add(Me.optPGC)
        Me.Frame3.Controls.Add(Me.optSGC)
        Me.Frame3.Controls.Add(Me.optAGC)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(252, 222)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(252, 80)
        Me.Frame3.TabIndex = 19
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Gain"
        '
        'optFixed
        '
        Me.optFixed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFixed.Location = New System.Drawing.Point(12, 24)
        Me.optFixed.Name = "optFixed"
        Me.optFixed.Size = New System.Drawing.Size(110, 17)
        Me.optFixed.TabIndex = 20
        Me.optFixed.Text = "Fixed"
        '
        'optPGC
        '
        Me.optPGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPGC.Location = New System.Drawing.Point(126, 24)
        Me.optPGC.Name = "optPGC"
        Me.optPGC.Size = New System.Drawing.Size(120, 17)
        Me.optPGC.TabIndex = 21
        Me.optPGC.Text = "Programmed (PGC)"
        '
        'optSGC
        '
        Me.optSGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSGC.Location = New System.Drawing.Point(12, 50)
        Me.optSGC.Name = "optSGC"
        Me.optSGC.Size = New System.Drawing.Size(110, 17)
        Me.optSGC.TabIndex = 22
        Me.optSGC.Text = "Segmented (SGC)"
        '
        'optAGC
        '
        Me.optAGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAGC.Location = New System.Drawing.Point(126, 50)
        Me.optAGC.Name = "optAGC"
        Me.optAGC.Size = New System.Drawing.Size(120, 17)
        Me.optAGC.TabIndex = 23
        Me.optAGC.Text = "Automatic (AGC)"
        '
        'chkAttenuate
        '
        Me.chkAttenuate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAttenuate.Location = New System.Drawing.Point(16, 312)
        Me.chkAttenuate.Name = "chkAttenuate"
        Me.chkAttenuate.Size = New System.Drawing.Size(488, 17)
        Me.chkAttenuate.TabIndex = 24
        Me.chkAttenuate.Text = "Attenuate the signal (transmission loss and spreading)"
        '
        'cmdAccept
        '
        Me.cmdAccept.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAccept.Location = New System.Drawing.Point(196, 346)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(53, 24)
        Me.cmdAccept.TabIndex = 25
        Me.cmdAccept.Text = "&Accept"
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(272, 346)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(53, 24)
        Me.cmdCancel.TabIndex = 26
        Me.cmdCancel.Text = "&Cancel"
        '
        'frmSynWave
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 390)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.chkAttenuate)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSynWave"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Synthetic Seismogram Setup"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents optCosine As System.Windows.Forms.RadioButton
    Friend WithEvents optDamped As System.Windows.Forms.RadioButton
    Friend WithEvents optRicker As System.Windows.Forms.RadioButton
    Friend WithEvents optUser As System.Windows.Forms.RadioButton
    Public WithEvents lblNumPts As System.Windows.Forms.Label
    Friend WithEvents editNumPts As System.Windows.Forms.TextBox
    Public WithEvents lblDecrement As System.Windows.Forms.Label
    Friend WithEvents editDecrement As System.Windows.Forms.TextBox
    Public WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents editFile As System.Windows.Forms.TextBox
    Public WithEvents cmdBrowse As System.Windows.Forms.Button
    Public WithEvents lblSampIntv As System.Windows.Forms.Label
    Friend WithEvents editSampIntv As System.Windows.Forms.TextBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents lblStrtTime As System.Windows.Forms.Label
    Friend WithEvents editStrtTime As System.Windows.Forms.TextBox
    Public WithEvents lblEndTime As System.Windows.Forms.Label
    Friend WithEvents editEndTime As System.Windows.Forms.TextBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents optFixed As System.Windows.Forms.RadioButton
    Friend WithEvents optPGC As System.Windows.Forms.RadioButton
    Friend WithEvents optSGC As System.Windows.Forms.RadioButton
    Friend WithEvents optAGC As System.Windows.Forms.RadioButton
    Friend WithEvents chkAttenuate As System.Windows.Forms.CheckBox
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
#End Region
End Class
