<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlot2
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
        Me.picTD = New System.Windows.Forms.PictureBox
        Me.picR = New System.Windows.Forms.PictureBox
        Me.lblTD = New System.Windows.Forms.Label
        Me.lblR = New System.Windows.Forms.Label
        Me.lblDepth = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'picTD
        '
        Me.picTD.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        Me.picTD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTD.Location = New System.Drawing.Point(133, 93)
        Me.picTD.Name = "picTD"
        Me.picTD.Size = New System.Drawing.Size(266, 374)
        Me.picTD.TabIndex = 5
        Me.picTD.TabStop = False
        '
        'picR
        '
        Me.picR.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        Me.picR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picR.Location = New System.Drawing.Point(482, 93)
        Me.picR.Name = "picR"
        Me.picR.Size = New System.Drawing.Size(152, 374)
        Me.picR.TabIndex = 6
        Me.picR.TabStop = False
        '
        'lblTD
        '
        Me.lblTD.BackColor = System.Drawing.Color.Transparent
        Me.lblTD.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTD.Location = New System.Drawing.Point(171, 39)
        Me.lblTD.Name = "lblTD"
        Me.lblTD.Size = New System.Drawing.Size(191, 18)
        Me.lblTD.TabIndex = 7
        Me.lblTD.Text = "Time/Depth Section"
        Me.lblTD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblR
        '
        Me.lblR.BackColor = System.Drawing.Color.Transparent
        Me.lblR.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR.Location = New System.Drawing.Point(472, 39)
        Me.lblR.Name = "lblR"
        Me.lblR.Size = New System.Drawing.Size(171, 18)
        Me.lblR.TabIndex = 8
        Me.lblR.Text = "Reflection Coefficient"
        Me.lblR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDepth
        '
        Me.lblDepth.BackColor = System.Drawing.Color.Transparent
        Me.lblDepth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepth.Location = New System.Drawing.Point(133, 472)
        Me.lblDepth.Name = "lblDepth"
        Me.lblDepth.Size = New System.Drawing.Size(100, 18)
        Me.lblDepth.TabIndex = 9
        Me.lblDepth.Text = "Depth"
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.Location = New System.Drawing.Point(299, 472)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(100, 18)
        Me.lblTime.TabIndex = 10
        Me.lblTime.Text = "Time"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(354, 578)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(69, 25)
        Me.cmdClose.TabIndex = 11
        Me.cmdClose.Text = "&Close"
        '
        'frmPlot2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(776, 636)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.picTD)
        Me.Controls.Add(Me.picR)
        Me.Controls.Add(Me.lblTD)
        Me.Controls.Add(Me.lblR)
        Me.Controls.Add(Me.lblDepth)
        Me.Controls.Add(Me.lblTime)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlot2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time/Depth Section and Reflectivity Series"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents picTD As System.Windows.Forms.PictureBox
    Public WithEvents picR As System.Windows.Forms.PictureBox
    Public WithEvents lblTD As System.Windows.Forms.Label
    Public WithEvents lblR As System.Windows.Forms.Label
    Public WithEvents lblDepth As System.Windows.Forms.Label
    Public WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
#End Region 
End Class
