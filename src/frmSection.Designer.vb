<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.editEndTime = New System.Windows.Forms.TextBox
        Me.editStrtTime = New System.Windows.Forms.TextBox
        Me.editnTraces = New System.Windows.Forms.TextBox
        Me.chkWiggle = New System.Windows.Forms.CheckBox
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdDrawGeoSec = New System.Windows.Forms.Button
        Me.cmdDrawTraces = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblStrtTime = New System.Windows.Forms.Label
        Me.lblnTraces = New System.Windows.Forms.Label
        Me.picSynSection = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.picGeoSec = New System.Windows.Forms.PictureBox
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdClose)
        Me.Frame1.Controls.Add(Me.editEndTime)
        Me.Frame1.Controls.Add(Me.editStrtTime)
        Me.Frame1.Controls.Add(Me.editnTraces)
        Me.Frame1.Controls.Add(Me.chkWiggle)
        Me.Frame1.Controls.Add(Me.cmdPrint)
        Me.Frame1.Controls.Add(Me.cmdDrawGeoSec)
        Me.Frame1.Controls.Add(Me.cmdDrawTraces)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.lblStrtTime)
        Me.Frame1.Controls.Add(Me.lblnTraces)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(138, 671)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(746, 72)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(654, 21)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(78, 36)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "&Close"
        '
        'editEndTime
        '
        Me.editEndTime.Location = New System.Drawing.Point(251, 44)
        Me.editEndTime.Name = "editEndTime"
        Me.editEndTime.Size = New System.Drawing.Size(44, 20)
        Me.editEndTime.TabIndex = 4
        Me.editEndTime.Text = ""
        '
        'editStrtTime
        '
        Me.editStrtTime.Location = New System.Drawing.Point(251, 17)
        Me.editStrtTime.Name = "editStrtTime"
        Me.editStrtTime.Size = New System.Drawing.Size(44, 20)
        Me.editStrtTime.TabIndex = 3
        Me.editStrtTime.Text = ""
        '
        'editnTraces
        '
        Me.editnTraces.Location = New System.Drawing.Point(109, 19)
        Me.editnTraces.Name = "editnTraces"
        Me.editnTraces.Size = New System.Drawing.Size(39, 20)
        Me.editnTraces.TabIndex = 1
        Me.editnTraces.Text = ""
        '
        'chkWiggle
        '
        Me.chkWiggle.BackColor = System.Drawing.SystemColors.Control
        Me.chkWiggle.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWiggle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWiggle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWiggle.Location = New System.Drawing.Point(15, 44)
        Me.chkWiggle.Name = "chkWiggle"
        Me.chkWiggle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWiggle.Size = New System.Drawing.Size(135, 17)
        Me.chkWiggle.TabIndex = 2
        Me.chkWiggle.Text = "Variable Area Traces"
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(555, 21)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(78, 36)
        Me.cmdPrint.TabIndex = 7
        Me.cmdPrint.Text = "&Print"
        '
        'cmdDrawGeoSec
        '
        Me.cmdDrawGeoSec.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDrawGeoSec.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDrawGeoSec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDrawGeoSec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDrawGeoSec.Location = New System.Drawing.Point(456, 21)
        Me.cmdDrawGeoSec.Name = "cmdDrawGeoSec"
        Me.cmdDrawGeoSec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDrawGeoSec.Size = New System.Drawing.Size(78, 36)
        Me.cmdDrawGeoSec.TabIndex = 6
        Me.cmdDrawGeoSec.Text = "Draw &Section"
        '
        'cmdDrawTraces
        '
        Me.cmdDrawTraces.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDrawTraces.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDrawTraces.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDrawTraces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDrawTraces.Location = New System.Drawing.Point(357, 21)
        Me.cmdDrawTraces.Name = "cmdDrawTraces"
        Me.cmdDrawTraces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDrawTraces.Size = New System.Drawing.Size(78, 36)
        Me.cmdDrawTraces.TabIndex = 5
        Me.cmdDrawTraces.Text = "Draw &Traces"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(188, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "End Time:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStrtTime
        '
        Me.lblStrtTime.BackColor = System.Drawing.Color.Transparent
        Me.lblStrtTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStrtTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrtTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStrtTime.Location = New System.Drawing.Point(188, 20)
        Me.lblStrtTime.Name = "lblStrtTime"
        Me.lblStrtTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStrtTime.Size = New System.Drawing.Size(63, 13)
        Me.lblStrtTime.TabIndex = 12
        Me.lblStrtTime.Text = "Start Time:"
        Me.lblStrtTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblnTraces
        '
        Me.lblnTraces.BackColor = System.Drawing.Color.Transparent
        Me.lblnTraces.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblnTraces.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnTraces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblnTraces.Location = New System.Drawing.Point(8, 18)
        Me.lblnTraces.Name = "lblnTraces"
        Me.lblnTraces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblnTraces.Size = New System.Drawing.Size(99, 13)
        Me.lblnTraces.TabIndex = 11
        Me.lblnTraces.Text = "Number of Traces:"
        Me.lblnTraces.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picSynSection
        '
        Me.picSynSection.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picSynSection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSynSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSynSection.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSynSection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSynSection.Location = New System.Drawing.Point(223, 138)
        Me.picSynSection.Name = "picSynSection"
        Me.picSynSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSynSection.Size = New System.Drawing.Size(661, 436)
        Me.picSynSection.TabIndex = 12
        Me.picSynSection.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(468, 70)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(134, 16)
        Me.lblTitle.TabIndex = 13
        Me.lblTitle.Text = "Trace Number"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picGeoSec
        '
        Me.picGeoSec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGeoSec.Location = New System.Drawing.Point(139, 138)
        Me.picGeoSec.Name = "picGeoSec"
        Me.picGeoSec.Size = New System.Drawing.Size(80, 436)
        Me.picGeoSec.TabIndex = 15
        Me.picGeoSec.TabStop = False
        Me.picGeoSec.Visible = False
        '
        'frmSection
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1022, 815)
        Me.Controls.Add(Me.picGeoSec)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.picSynSection)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SyntheticTime Section"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents chkWiggle As System.Windows.Forms.CheckBox
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdDrawGeoSec As System.Windows.Forms.Button
    Public WithEvents cmdDrawTraces As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblStrtTime As System.Windows.Forms.Label
    Public WithEvents lblnTraces As System.Windows.Forms.Label
    Public WithEvents picSynSection As System.Windows.Forms.PictureBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents editnTraces As System.Windows.Forms.TextBox
    Friend WithEvents editStrtTime As System.Windows.Forms.TextBox
    Friend WithEvents editEndTime As System.Windows.Forms.TextBox
    Friend WithEvents picGeoSec As System.Windows.Forms.PictureBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
End Class
