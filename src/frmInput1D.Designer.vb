<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInput1D
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        '
        ' Required for Windows Form Designer support
        '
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents optMet As System.Windows.Forms.RadioButton
    Friend WithEvents optEng As System.Windows.Forms.RadioButton
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents lblLP As System.Windows.Forms.Label
    Public WithEvents lblLay As System.Windows.Forms.Label
    Friend WithEvents editLayers As System.Windows.Forms.TextBox
    Friend WithEvents sprdLayers As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprdLayers_Sheet1 As FarPoint.Win.Spread.SheetView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInput1D))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.optMet = New System.Windows.Forms.RadioButton
        Me.optEng = New System.Windows.Forms.RadioButton
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdAccept = New System.Windows.Forms.Button
        Me.lblLP = New System.Windows.Forms.Label
        Me.lblLay = New System.Windows.Forms.Label
        Me.editLayers = New System.Windows.Forms.TextBox
        Me.sprdLayers = New FarPoint.Win.Spread.FpSpread
        Me.sprdLayers_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Frame1.SuspendLayout()
        CType(Me.sprdLayers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprdLayers_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optMet)
        Me.Frame1.Controls.Add(Me.optEng)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(163, 24)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(187, 97)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Units"
        '
        'optMet
        '
        Me.optMet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMet.Location = New System.Drawing.Point(18, 59)
        Me.optMet.Name = "optMet"
        Me.optMet.Size = New System.Drawing.Size(162, 18)
        Me.optMet.TabIndex = 2
        Me.optMet.Text = "&Metric [meters, seconds]"
        '
        'optEng
        '
        Me.optEng.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEng.Location = New System.Drawing.Point(18, 28)
        Me.optEng.Name = "optEng"
        Me.optEng.Size = New System.Drawing.Size(162, 18)
        Me.optEng.TabIndex = 1
        Me.optEng.TabStop = True
        Me.optEng.Checked = True
        Me.optEng.Text = "&Engineering [feet, seconds]"
        '
        'lblLay
        '
        Me.lblLay.BackColor = System.Drawing.Color.Transparent
        Me.lblLay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLay.Location = New System.Drawing.Point(120, 145)
        Me.lblLay.Name = "lblLay"
        Me.lblLay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLay.Size = New System.Drawing.Size(159, 13)
        Me.lblLay.TabIndex = 22
        Me.lblLay.Text = "Number of Layers in Model:"
        Me.lblLay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'editLayers
        '
        Me.editLayers.Location = New System.Drawing.Point(288, 141)
        Me.editLayers.Name = "editLayers"
        Me.editLayers.Size = New System.Drawing.Size(52, 20)
        Me.editLayers.TabIndex = 3
        Me.editLayers.Text = ""
        '
        'lblLP
        '
        Me.lblLP.BackColor = System.Drawing.Color.Transparent
        Me.lblLP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLP.Location = New System.Drawing.Point(24, 180)
        Me.lblLP.Name = "lblLP"
        Me.lblLP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP.Size = New System.Drawing.Size(465, 13)
        Me.lblLP.TabIndex = 23
        Me.lblLP.Text = "Layer Parameters (the last layer is the half-space; its thickness is not used)"
        Me.lblLP.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'sprdLayers
        '
        Me.sprdLayers.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprdLayers.Location = New System.Drawing.Point(24, 204)
        Me.sprdLayers.Name = "sprdLayers"
        Me.sprdLayers.Sheets.Add(Me.sprdLayers_Sheet1)
        Me.sprdLayers.Size = New System.Drawing.Size(465, 285)
        Me.sprdLayers.TabIndex = 4
        Me.sprdLayers.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprdLayers.TabStripRatio = 0.5
        Me.sprdLayers.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprdLayers_Sheet1
        '
        Me.sprdLayers_Sheet1.Models = CType(resources.GetObject("sprdLayers_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.sprdLayers_Sheet1.SheetName = "Sheet1"
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(184, 510)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(53, 24)
        Me.cmdAccept.TabIndex = 5
        Me.cmdAccept.Text = "&Accept"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(256, 510)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(53, 24)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "&Cancel"
        '
        'frmInput1D
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(513, 556)
        Me.ControlBox = False
        Me.Controls.Add(Me.sprdLayers)
        Me.Controls.Add(Me.editLayers)
        Me.Controls.Add(Me.lblLP)
        Me.Controls.Add(Me.lblLay)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInput1D"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "One-dimensional Model Input"
        Me.Frame1.ResumeLayout(False)
        CType(Me.sprdLayers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprdLayers_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
