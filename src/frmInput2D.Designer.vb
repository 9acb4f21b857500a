Partial Class frmInput2D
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
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents optThk As System.Windows.Forms.RadioButton
    Friend WithEvents optDep As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents optMet As System.Windows.Forms.RadioButton
    Friend WithEvents optEng As System.Windows.Forms.RadioButton
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents lblDP As System.Windows.Forms.Label
    Public WithEvents lblTD As System.Windows.Forms.Label
    Public WithEvents lblDist As System.Windows.Forms.Label
    Public WithEvents lblDV As System.Windows.Forms.Label
    Public WithEvents lblLP As System.Windows.Forms.Label
    Public WithEvents lblLay As System.Windows.Forms.Label
    Friend WithEvents editLayers As System.Windows.Forms.TextBox
    Friend WithEvents editDist As System.Windows.Forms.TextBox
    Friend WithEvents editTD As System.Windows.Forms.TextBox
    Friend WithEvents sprdDepths As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprdDepths_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprdDist As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprdDist_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprdParms As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprdParms_Sheet1 As FarPoint.Win.Spread.SheetView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInput2D))
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.optThk = New System.Windows.Forms.RadioButton
        Me.optDep = New System.Windows.Forms.RadioButton
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.optMet = New System.Windows.Forms.RadioButton
        Me.optEng = New System.Windows.Forms.RadioButton
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdAccept = New System.Windows.Forms.Button
        Me.lblDP = New System.Windows.Forms.Label
        Me.lblTD = New System.Windows.Forms.Label
        Me.lblDist = New System.Windows.Forms.Label
        Me.lblDV = New System.Windows.Forms.Label
        Me.lblLP = New System.Windows.Forms.Label
        Me.lblLay = New System.Windows.Forms.Label
        Me.editLayers = New System.Windows.Forms.TextBox
        Me.editDist = New System.Windows.Forms.TextBox
        Me.editTD = New System.Windows.Forms.TextBox
        Me.sprdDepths = New FarPoint.Win.Spread.FpSpread
        Me.sprdDepths_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.sprdDist = New FarPoint.Win.Spread.FpSpread
        Me.sprdDist_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.sprdParms = New FarPoint.Win.Spread.FpSpread
        Me.sprdParms_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.sprdDepths, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprdDepths_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprdDist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprdDist_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprdParms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprdParms_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.optThk)
        Me.Frame2.Controls.Add(Me.optDep)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(471, 33)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(187, 97)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Interface Position as"
        '
        'optThk
        '
        Me.optThk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optThk.Location = New System.Drawing.Point(20, 61)
        Me.optThk.Name = "optThk"
        Me.optThk.Size = New System.Drawing.Size(91, 17)
        Me.optThk.TabIndex = 5
        Me.optThk.Text = "&Thick"
        '
        'optDep
        '
        Me.optDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDep.Location = New System.Drawing.Point(20, 29)
        Me.optDep.Name = "optDep"
        Me.optDep.Size = New System.Drawing.Size(91, 17)
        Me.optDep.TabIndex = 4
        Me.optDep.TabStop = True
        Me.optDep.Checked = True
        Me.optDep.Text = "&Depth"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optMet)
        Me.Frame1.Controls.Add(Me.optEng)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(259, 33)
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
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(468, 620)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(53, 24)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(396, 620)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(53, 24)
        Me.cmdAccept.TabIndex = 12
        Me.cmdAccept.Text = "&Accept"
        '
        'lblDP
        '
        Me.lblDP.BackColor = System.Drawing.Color.Transparent
        Me.lblDP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDP.Location = New System.Drawing.Point(504, 275)
        Me.lblDP.Name = "lblDP"
        Me.lblDP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDP.Size = New System.Drawing.Size(356, 13)
        Me.lblDP.TabIndex = 27
        Me.lblDP.Text = "Cross-Section Depth Values"
        Me.lblDP.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTD
        '
        Me.lblTD.BackColor = System.Drawing.Color.Transparent
        Me.lblTD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTD.Location = New System.Drawing.Point(348, 220)
        Me.lblTD.Name = "lblTD"
        Me.lblTD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTD.Size = New System.Drawing.Size(159, 13)
        Me.lblTD.TabIndex = 26
        Me.lblTD.Text = "Total Depth of Geosection:"
        Me.lblTD.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDist
        '
        Me.lblDist.BackColor = System.Drawing.Color.Transparent
        Me.lblDist.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDist.Location = New System.Drawing.Point(348, 192)
        Me.lblDist.Name = "lblDist"
        Me.lblDist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDist.Size = New System.Drawing.Size(159, 13)
        Me.lblDist.TabIndex = 25
        Me.lblDist.Text = "Number of Distance Values:"
        Me.lblDist.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDV
        '
        Me.lblDV.BackColor = System.Drawing.Color.Transparent
        Me.lblDV.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDV.Location = New System.Drawing.Point(344, 275)
        Me.lblDV.Name = "lblDV"
        Me.lblDV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDV.Size = New System.Drawing.Size(127, 13)
        Me.lblDV.TabIndex = 24
        Me.lblDV.Text = "Distance Values"
        Me.lblDV.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLP
        '
        Me.lblLP.BackColor = System.Drawing.Color.Transparent
        Me.lblLP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLP.Location = New System.Drawing.Point(56, 275)
        Me.lblLP.Name = "lblLP"
        Me.lblLP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP.Size = New System.Drawing.Size(257, 13)
        Me.lblLP.TabIndex = 23
        Me.lblLP.Text = "Layer Parameters"
        Me.lblLP.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLay
        '
        Me.lblLay.BackColor = System.Drawing.Color.Transparent
        Me.lblLay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLay.Location = New System.Drawing.Point(348, 165)
        Me.lblLay.Name = "lblLay"
        Me.lblLay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLay.Size = New System.Drawing.Size(159, 13)
        Me.lblLay.TabIndex = 22
        Me.lblLay.Text = "Number of Layers in Model:"
        Me.lblLay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'editLayers
        '
        Me.editLayers.Location = New System.Drawing.Point(516, 161)
        Me.editLayers.Name = "editLayers"
        Me.editLayers.Size = New System.Drawing.Size(52, 20)
        Me.editLayers.TabIndex = 6
        Me.editLayers.Text = ""
        '
        'editDist
        '
        Me.editDist.Location = New System.Drawing.Point(516, 190)
        Me.editDist.Name = "editDist"
        Me.editDist.Size = New System.Drawing.Size(52, 20)
        Me.editDist.TabIndex = 7
        Me.editDist.Text = ""
        '
        'editTD
        '
        Me.editTD.Location = New System.Drawing.Point(516, 219)
        Me.editTD.Name = "editTD"
        Me.editTD.Size = New System.Drawing.Size(52, 20)
        Me.editTD.TabIndex = 8
        Me.editTD.Text = ""
        '
        'sprdDepths
        '
        Me.sprdDepths.Location = New System.Drawing.Point(504, 299)
        Me.sprdDepths.Name = "sprdDepths"
        Me.sprdDepths.Sheets.Add(Me.sprdDepths_Sheet1)
        Me.sprdDepths.Size = New System.Drawing.Size(356, 285)
        Me.sprdDepths.TabIndex = 11
        Me.sprdDepths.TabStripRatio = 0.5
        '
        'sprdDepths_Sheet1
        '
        Me.sprdDepths_Sheet1.Models = CType(resources.GetObject("sprdDepths_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.sprdDepths_Sheet1.SheetName = "Sheet1"
        '
        'sprdDist
        '
        Me.sprdDist.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprdDist.Location = New System.Drawing.Point(344, 299)
        Me.sprdDist.Name = "sprdDist"
        Me.sprdDist.Sheets.Add(Me.sprdDist_Sheet1)
        Me.sprdDist.Size = New System.Drawing.Size(127, 285)
        Me.sprdDist.TabIndex = 10
        Me.sprdDist.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprdDist.TabStripRatio = 0.5
        Me.sprdDist.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprdDist_Sheet1
        '
        Me.sprdDist_Sheet1.Models = CType(resources.GetObject("sprdDist_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.sprdDist_Sheet1.SheetName = "Sheet1"
        '
        'sprdParms
        '
        Me.sprdParms.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprdParms.Location = New System.Drawing.Point(56, 299)
        Me.sprdParms.Name = "sprdParms"
        Me.sprdParms.Sheets.Add(Me.sprdParms_Sheet1)
        Me.sprdParms.Size = New System.Drawing.Size(257, 285)
        Me.sprdParms.TabIndex = 9
        Me.sprdParms.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprdParms.TabStripRatio = 0.5
        Me.sprdParms.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprdParms_Sheet1
        '
        Me.sprdParms_Sheet1.Models = CType(resources.GetObject("sprdParms_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.sprdParms_Sheet1.SheetName = "Sheet1"
        '
        'frmInput2D
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(917, 680)
        Me.ControlBox = False
        Me.Controls.Add(Me.sprdParms)
        Me.Controls.Add(Me.sprdDist)
        Me.Controls.Add(Me.sprdDepths)
        Me.Controls.Add(Me.editTD)
        Me.Controls.Add(Me.editDist)
        Me.Controls.Add(Me.editLayers)
        Me.Controls.Add(Me.lblDP)
        Me.Controls.Add(Me.lblTD)
        Me.Controls.Add(Me.lblDist)
        Me.Controls.Add(Me.lblDV)
        Me.Controls.Add(Me.lblLP)
        Me.Controls.Add(Me.lblLay)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInput2D"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Two-dimensional Model Input"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.sprdDepths, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprdDepths_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprdDist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprdDist_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprdParms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprdParms_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
