<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModel2D
#Region "Windows Form Designer generated code"
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents picGeoSec As System.Windows.Forms.PictureBox
	Public WithEvents lblTitle As System.Windows.Forms.Label

	Private components As System.ComponentModel.IContainer

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer. 
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdClose = New System.Windows.Forms.Button
		Me.picGeoSec = New System.Windows.Forms.PictureBox
		Me.lblTitle = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(423, 585)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(53, 24)
		Me.cmdClose.TabIndex = 5
		Me.cmdClose.Text = "&Close"
		'
		'picGeoSec
		'
		Me.picGeoSec.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picGeoSec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picGeoSec.Cursor = System.Windows.Forms.Cursors.Default
		Me.picGeoSec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picGeoSec.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picGeoSec.Location = New System.Drawing.Point(124, 89)
		Me.picGeoSec.Name = "picGeoSec"
		Me.picGeoSec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picGeoSec.Size = New System.Drawing.Size(652, 401)
		Me.picGeoSec.TabIndex = 3
		Me.picGeoSec.TabStop = False
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.Color.Transparent
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle.Location = New System.Drawing.Point(124, 40)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(652, 24)
		Me.lblTitle.TabIndex = 4
		Me.lblTitle.Text = "Geosection for Two-Dimensional Model"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'frmModel2D
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(900, 648)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.picGeoSec)
		Me.Controls.Add(Me.lblTitle)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmModel2D"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Two-Dimensional Model Geosection"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
