Partial Class frmPlot1

    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Public WithEvents picR As System.Windows.Forms.PictureBox
    Public WithEvents picVelDen As System.Windows.Forms.PictureBox
    Public WithEvents lblVel As System.Windows.Forms.Label
    Public WithEvents lblR As System.Windows.Forms.Label
    Public WithEvents lblDen As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.picR = New System.Windows.Forms.PictureBox
        Me.picVelDen = New System.Windows.Forms.PictureBox
        Me.lblVel = New System.Windows.Forms.Label
        Me.lblR = New System.Windows.Forms.Label
        Me.lblDen = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'picR
        '
        Me.picR.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        Me.picR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picR.Cursor = System.Windows.Forms.Cursors.Default
        Me.picR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picR.Location = New System.Drawing.Point(482, 93)
        Me.picR.Name = "picR"
        Me.picR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picR.Size = New System.Drawing.Size(152, 374)
        Me.picR.TabIndex = 6
        Me.picR.TabStop = False
        '
        'picVelDen
        '
        Me.picVelDen.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        Me.picVelDen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picVelDen.Cursor = System.Windows.Forms.Cursors.Default
        Me.picVelDen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picVelDen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picVelDen.Location = New System.Drawing.Point(133, 93)
        Me.picVelDen.Name = "picVelDen"
        Me.picVelDen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picVelDen.Size = New System.Drawing.Size(266, 374)
        Me.picVelDen.TabIndex = 5
        Me.picVelDen.TabStop = False
        '
        'lblVel
        '
        Me.lblVel.BackColor = System.Drawing.Color.Transparent
        Me.lblVel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVel.ForeColor = System.Drawing.Color.Red
        Me.lblVel.Location = New System.Drawing.Point(167, 509)
        Me.lblVel.Name = "lblVel"
        Me.lblVel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVel.Size = New System.Drawing.Size(187, 18)
        Me.lblVel.TabIndex = 9
        Me.lblVel.Text = "Interval Velocity in ft/sec"
        Me.lblVel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblR
        '
        Me.lblR.BackColor = System.Drawing.Color.Transparent
        Me.lblR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblR.Location = New System.Drawing.Point(472, 39)
        Me.lblR.Name = "lblR"
        Me.lblR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR.Size = New System.Drawing.Size(171, 18)
        Me.lblR.TabIndex = 8
        Me.lblR.Text = "Reflection Coefficient"
        Me.lblR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen
        '
        Me.lblDen.BackColor = System.Drawing.Color.Transparent
        Me.lblDen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDen.Location = New System.Drawing.Point(171, 39)
        Me.lblDen.Name = "lblDen"
        Me.lblDen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen.Size = New System.Drawing.Size(191, 18)
        Me.lblDen.TabIndex = 7
        Me.lblDen.Text = "Interval Density (gm/cc)"
        Me.lblDen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(354, 578)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(69, 25)
        Me.cmdClose.TabIndex = 10
        Me.cmdClose.Text = "&Close"
        '
        'frmPlot1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(776, 636)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdClose, Me.picR, Me.picVelDen, Me.lblVel, Me.lblR, Me.lblDen})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlot1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Interval Velocity in ft/sec"
        Me.ResumeLayout(False)

    End Sub

End Class
