Partial Class frmMain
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
	Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
	Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
	Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuNewFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOpenFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSaveFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSaveAsFile As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPlotChar As System.Windows.Forms.MenuItem
	Friend WithEvents mnuVDC As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSeries As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWavelet As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCosine As System.Windows.Forms.MenuItem
	Friend WithEvents mnuDampedCosine As System.Windows.Forms.MenuItem
	Friend WithEvents mnuRicker As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUserDefined As System.Windows.Forms.MenuItem
	Friend WithEvents mnuModelAnalysis As System.Windows.Forms.MenuItem
	Friend WithEvents mnuGeoSection As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWaveForm As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSynSeismogram As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
	Friend WithEvents mnuBackground As System.Windows.Forms.MenuItem
	Friend WithEvents mnuVersion As System.Windows.Forms.MenuItem
	Friend WithEvents mnu1DModelNew As System.Windows.Forms.MenuItem
	Friend WithEvents mnu2DModelNew As System.Windows.Forms.MenuItem
	Friend WithEvents mnu1DModelOpen As System.Windows.Forms.MenuItem
	Friend WithEvents mnu2DModelOpen As System.Windows.Forms.MenuItem
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents mnuViewEdit As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu1DModelView As System.Windows.Forms.MenuItem
	Friend WithEvents mnu2DModelView As System.Windows.Forms.MenuItem
	Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
		Me.StatusBar = New System.Windows.Forms.StatusBar()
		Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
		Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
		Me.MainMenu = New System.Windows.Forms.MainMenu()
		Me.mnuFile = New System.Windows.Forms.MenuItem()
		Me.mnuNewFile = New System.Windows.Forms.MenuItem()
		Me.mnu1DModelNew = New System.Windows.Forms.MenuItem()
		Me.mnu2DModelNew = New System.Windows.Forms.MenuItem()
		Me.mnuOpenFile = New System.Windows.Forms.MenuItem()
		Me.mnu1DModelOpen = New System.Windows.Forms.MenuItem()
		Me.mnu2DModelOpen = New System.Windows.Forms.MenuItem()
		Me.mnuSaveFile = New System.Windows.Forms.MenuItem()
		Me.mnuSaveAsFile = New System.Windows.Forms.MenuItem()
		Me.MenuItem2 = New System.Windows.Forms.MenuItem()
		Me.mnuViewEdit = New System.Windows.Forms.MenuItem()
		Me.mnu1DModelView = New System.Windows.Forms.MenuItem()
		Me.mnu2DModelView = New System.Windows.Forms.MenuItem()
		Me.MenuItem6 = New System.Windows.Forms.MenuItem()
		Me.mnuExit = New System.Windows.Forms.MenuItem()
		Me.mnuPlotChar = New System.Windows.Forms.MenuItem()
		Me.mnuVDC = New System.Windows.Forms.MenuItem()
		Me.mnuSeries = New System.Windows.Forms.MenuItem()
		Me.mnuWavelet = New System.Windows.Forms.MenuItem()
		Me.mnuCosine = New System.Windows.Forms.MenuItem()
		Me.mnuDampedCosine = New System.Windows.Forms.MenuItem()
		Me.mnuRicker = New System.Windows.Forms.MenuItem()
		Me.mnuUserDefined = New System.Windows.Forms.MenuItem()
		Me.mnuModelAnalysis = New System.Windows.Forms.MenuItem()
		Me.mnuGeoSection = New System.Windows.Forms.MenuItem()
		Me.mnuWaveForm = New System.Windows.Forms.MenuItem()
		Me.mnuSynSeismogram = New System.Windows.Forms.MenuItem()
		Me.mnuAbout = New System.Windows.Forms.MenuItem()
		Me.mnuBackground = New System.Windows.Forms.MenuItem()
		Me.mnuVersion = New System.Windows.Forms.MenuItem()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'StatusBar
		'
		Me.StatusBar.Location = New System.Drawing.Point(0, 816)
		Me.StatusBar.Name = "StatusBar"
		Me.StatusBar.Size = New System.Drawing.Size(1042, 22)
		Me.StatusBar.TabIndex = 1
		Me.StatusBar.Text = "Select a menu item"
		'
		'SaveFileDialog
		'
		Me.SaveFileDialog.FileName = "doc1"
		'
		'MainMenu
		'
		Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuPlotChar, Me.mnuWavelet, Me.mnuModelAnalysis, Me.mnuAbout})
		'
		'mnuFile
		'
		Me.mnuFile.Index = 0
		Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewFile, Me.mnuOpenFile, Me.mnuSaveFile, Me.mnuSaveAsFile, Me.MenuItem2, Me.mnuViewEdit, Me.MenuItem6, Me.mnuExit})
		Me.mnuFile.Text = "&File"
		'
		'mnuNewFile
		'
		Me.mnuNewFile.Index = 0
		Me.mnuNewFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu1DModelNew, Me.mnu2DModelNew})
		Me.mnuNewFile.Text = "&New"
		'
		'mnu1DModelNew
		'
		Me.mnu1DModelNew.Index = 0
		Me.mnu1DModelNew.Text = "&1-D Model..."
		'
		'mnu2DModelNew
		'
		Me.mnu2DModelNew.Index = 1
		Me.mnu2DModelNew.Text = "&2-D Model..."
		'
		'mnuOpenFile
		'
		Me.mnuOpenFile.Index = 1
		Me.mnuOpenFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu1DModelOpen, Me.mnu2DModelOpen})
		Me.mnuOpenFile.Text = "&Open"
		'
		'mnu1DModelOpen
		'
		Me.mnu1DModelOpen.Index = 0
		Me.mnu1DModelOpen.Text = "&1-D Model"
		'
		'mnu2DModelOpen
		'
		Me.mnu2DModelOpen.Index = 1
		Me.mnu2DModelOpen.Text = "&2-D Model"
		'
		'mnuSaveFile
		'
		Me.mnuSaveFile.Enabled = False
		Me.mnuSaveFile.Index = 2
		Me.mnuSaveFile.Text = "&Save"
		'
		'mnuSaveAsFile
		'
		Me.mnuSaveAsFile.Enabled = False
		Me.mnuSaveAsFile.Index = 3
		Me.mnuSaveAsFile.Text = "Save &As"
		'
		'MenuItem2
		'
		Me.MenuItem2.Index = 4
		Me.MenuItem2.Text = "-"
		'
		'mnuViewEdit
		'
		Me.mnuViewEdit.Enabled = False
		Me.mnuViewEdit.Index = 5
		Me.mnuViewEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu1DModelView, Me.mnu2DModelView})
		Me.mnuViewEdit.Text = "&View and Edit"
		'
		'mnu1DModelView
		'
		Me.mnu1DModelView.Enabled = False
		Me.mnu1DModelView.Index = 0
		Me.mnu1DModelView.Text = "&1-D Model..."
		'
		'mnu2DModelView
		'
		Me.mnu2DModelView.Enabled = False
		Me.mnu2DModelView.Index = 1
		Me.mnu2DModelView.Text = "&2-D Model..."
		'
		'MenuItem6
		'
		Me.MenuItem6.Index = 6
		Me.MenuItem6.Text = "-"
		'
		'mnuExit
		'
		Me.mnuExit.Index = 7
		Me.mnuExit.Text = "E&xit"
		'
		'mnuPlotChar
		'
		Me.mnuPlotChar.Enabled = False
		Me.mnuPlotChar.Index = 1
		Me.mnuPlotChar.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuVDC, Me.mnuSeries})
		Me.mnuPlotChar.Text = "&Reflection Parameters"
		'
		'mnuVDC
		'
		Me.mnuVDC.Index = 0
		Me.mnuVDC.Text = "&Velocity-Density-Reflection Coefficient..."
		'
		'mnuSeries
		'
		Me.mnuSeries.Index = 1
		Me.mnuSeries.Text = "&Reflectivity Series..."
		'
		'mnuWavelet
		'
		Me.mnuWavelet.Index = 2
		Me.mnuWavelet.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCosine, Me.mnuDampedCosine, Me.mnuRicker, Me.mnuUserDefined})
		Me.mnuWavelet.Text = "&Wavelet Analysis"
		'
		'mnuCosine
		'
		Me.mnuCosine.Index = 0
		Me.mnuCosine.Text = "&Cosine Modulated Sine..."
		'
		'mnuDampedCosine
		'
		Me.mnuDampedCosine.Index = 1
		Me.mnuDampedCosine.Text = "&Damped Cosine Modulated Sine..."
		'
		'mnuRicker
		'
		Me.mnuRicker.Index = 2
		Me.mnuRicker.Text = "&Ricker..."
		'
		'mnuUserDefined
		'
		Me.mnuUserDefined.Index = 3
		Me.mnuUserDefined.Text = "&User Defined..."
		'
		'mnuModelAnalysis
		'
		Me.mnuModelAnalysis.Enabled = False
		Me.mnuModelAnalysis.Index = 3
		Me.mnuModelAnalysis.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuGeoSection, Me.mnuWaveForm, Me.mnuSynSeismogram})
		Me.mnuModelAnalysis.Text = "&Model Analysis"
		'
		'mnuGeoSection
		'
		Me.mnuGeoSection.Enabled = False
		Me.mnuGeoSection.Index = 0
		Me.mnuGeoSection.Text = "&Geosection..."
		'
		'mnuWaveForm
		'
		Me.mnuWaveForm.Index = 1
		Me.mnuWaveForm.Text = "&Waveform Definition... "
		'
		'mnuSynSeismogram
		'
		Me.mnuSynSeismogram.Enabled = False
		Me.mnuSynSeismogram.Index = 2
		Me.mnuSynSeismogram.Text = "&Seismic Section..."
		'
		'mnuAbout
		'
		Me.mnuAbout.Index = 4
		Me.mnuAbout.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBackground, Me.mnuVersion})
		Me.mnuAbout.Text = "&About"
		'
		'mnuBackground
		'
		Me.mnuBackground.Index = 0
		Me.mnuBackground.Text = "&Background..."
		'
		'mnuVersion
		'
		Me.mnuVersion.Index = 1
		Me.mnuVersion.Text = "&Version..."
		'
		'PictureBox1
		'
		Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
		Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(1042, 816)
		Me.PictureBox1.TabIndex = 10
		Me.PictureBox1.TabStop = False
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.Color.Black
		Me.Label7.Location = New System.Drawing.Point(308, 715)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(426, 23)
		Me.Label7.TabIndex = 17
		Me.Label7.Text = "Sampletown, Example State"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.Color.Black
		Me.Label6.Location = New System.Drawing.Point(308, 681)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(426, 23)
		Me.Label6.TabIndex = 16
		Me.Label6.Text = "Example Institute"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.Black
		Me.Label5.Location = New System.Drawing.Point(308, 613)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(426, 23)
		Me.Label5.TabIndex = 15
		Me.Label5.Text = "Geologic Mapping Unit"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Black
		Me.Label4.Location = New System.Drawing.Point(308, 542)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(426, 34)
		Me.Label4.TabIndex = 14
		Me.Label4.Text = "Developed by Alex Sample"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.Maroon
		Me.Label3.Location = New System.Drawing.Point(199, 308)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(644, 52)
		Me.Label3.TabIndex = 13
		Me.Label3.Text = "Modeled Geologic Sections"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Maroon
		Me.Label2.Location = New System.Drawing.Point(158, 242)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(727, 53)
		Me.Label2.TabIndex = 12
		Me.Label2.Text = "Synthetic Seismogram Generation for"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label1.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(380, 86)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(283, 88)
		Me.Label1.TabIndex = 11
		Me.Label1.Text = "SynGen"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Black
		Me.Label8.Location = New System.Drawing.Point(308, 647)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(426, 23)
		Me.Label8.TabIndex = 18
		Me.Label8.Text = "Earth Studies Department"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'frmMain
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.Gainsboro
		Me.ClientSize = New System.Drawing.Size(1042, 838)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.StatusBar)
		Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.IsMdiContainer = True
		Me.Menu = Me.MainMenu
		Me.Name = "frmMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "SynGen -- Reflection Seismogram Generator"
		Me.ResumeLayout(False)

	End Sub

End Class
