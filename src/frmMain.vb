Public Class frmMain

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' <summary>
	''' The index in NameWaveletType matches the Wavelet.nType value that the wavelet menu items
	''' set: 1 cosine, 2 damped cosine, 3 Ricker, 4 user-defined.
	''' </summary>
	Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' -- Global assignment - Wavelet Names
		NameWaveletType(1) = "Cosine Modulated Sine, Zero Phase Approximation, 2.5 Cycles"
		NameWaveletType(2) = "Damped Cosine Modulated Sine, Minimum Phase Approximation, 2 Cycles"
		NameWaveletType(3) = "Ricker 'Far Distant' Wavelet"
		NameWaveletType(4) = "Arbitrary User-Defined Wavelet"

	End Sub

	''' <summary>
	''' Activated and Resize both re-center the labels, since Me.Width changes after layout and on
	''' every resize.
	''' </summary>
	Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

		' --- Center Form Labels
		Label1.Left = (Me.Width - Label1.Width) / 2
		Label2.Left = (Me.Width - Label2.Width) / 2
		Label3.Left = (Me.Width - Label3.Width) / 2
		Label4.Left = (Me.Width - Label4.Width) / 2
		Label5.Left = (Me.Width - Label5.Width) / 2
		Label6.Left = (Me.Width - Label6.Width) / 2
		Label7.Left = (Me.Width - Label7.Width) / 2
		Label8.Left = (Me.Width - Label8.Width) / 2

	End Sub


	Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

		' --- Center New Label Positions on Form
		Label1.Left = (Me.Width - Label1.Width) / 2
		Label2.Left = (Me.Width - Label2.Width) / 2
		Label3.Left = (Me.Width - Label3.Width) / 2
		Label4.Left = (Me.Width - Label4.Width) / 2
		Label5.Left = (Me.Width - Label5.Width) / 2
		Label6.Left = (Me.Width - Label6.Width) / 2
		Label7.Left = (Me.Width - Label7.Width) / 2
		Label8.Left = (Me.Width - Label8.Width) / 2

	End Sub

#Region "Menu Items"

	''' <summary>
	''' This one handler serves every menu item and branches on sender. Dialogs report failure
	''' through the shared ChkErr flag, which is read after they close.
	''' </summary>
	Private Sub MenuItems(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu1DModelNew.Click, mnu2DModelNew.Click, mnu1DModelOpen.Click, mnu2DModelOpen.Click, mnu2DModelView.Click, mnu1DModelView.Click, mnuSaveFile.Click, mnuSaveAsFile.Click, mnuExit.Click, mnuVDC.Click, mnuSeries.Click, mnuCosine.Click, mnuDampedCosine.Click, mnuRicker.Click, mnuUserDefined.Click, mnuGeoSection.Click, mnuWaveForm.Click, mnuSynSeismogram.Click, mnuBackground.Click, mnuVersion.Click

		If sender Is mnu1DModelNew Then

			' *********************************************
			'    NEW GEOLOGIC FILE -- One-Dimensional Model
			' *********************************************
			StatusBar.Text = "Enter new one-dimensional model data"

			' -- Editing turned off, enter new model data
			Dim OldPrevData As Boolean = PrevData
			PrevData = False

			' -- Open 1D model data form
			Dim ModFrm1D As New frmInput1D
			' ShowDialog blocks until the form closes, so ChkErr is read only afterwards.
			ModFrm1D.ShowDialog()	' -- Display model data form

			' -- Check Model Data
			If ChkErr <> 0 Then
				ChkErr = 0
				PrevData = OldPrevData
				Exit Sub
			End If

			' Seismic Section stays off until Waveform Definition succeeds, and Geosection applies
			' only to 2-D models.
			mnuSynSeismogram.Enabled = False
			mnuGeoSection.Enabled = False
			mnuSaveFile.Enabled = True
			mnuSaveAsFile.Enabled = True
			mnuPlotChar.Enabled = True
			mnuModelAnalysis.Enabled = True
			mnuViewEdit.Enabled = True
			mnu1DModelView.Enabled = True
			mnu2DModelView.Enabled = False
			ModelType = "1D"
			' -- A new model has no file yet, so Save cannot overwrite the last one opened
			ProjFileName = ""
			' The View and Edit branches open the same input form without touching PrevData, so it
			' stays True from here.
			PrevData = True
			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnu2DModelNew Then

			' *********************************************
			'    NEW GEOLOGIC SECTION -- Two-Dimensional Model
			' *********************************************
			StatusBar.Text = "Enter new two-dimensional model data"

			' -- Editing turned off, enter new model data
			Dim OldPrevData As Boolean = PrevData
			PrevData = False

			' -- Open 2D model data form
			Dim ModFrm2D As New frmInput2D
			ModFrm2D.ShowDialog()		' -- Display model data form

			' -- Check Model Data
			If ChkErr <> 0 Then
				ChkErr = 0
				PrevData = OldPrevData
				Exit Sub
			End If

			mnuSynSeismogram.Enabled = False
			mnuSaveFile.Enabled = True
			mnuSaveAsFile.Enabled = True
			mnuPlotChar.Enabled = False
			mnuModelAnalysis.Enabled = True
			mnuGeoSection.Enabled = True
			mnuViewEdit.Enabled = True
			mnu1DModelView.Enabled = False
			mnu2DModelView.Enabled = True
			ModelType = "2D"
			' -- A new model has no file yet, so Save cannot overwrite the last one opened
			ProjFileName = ""
			PrevData = True
			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnu1DModelOpen Then

			' *********************************************
			'    OPEN A GEOLOGIC FILE -- One-Dimensional Model
			' *********************************************
			StatusBar.Text = "Open an external file containing one-dimensional model data"

			With OpenFileDialog
				.DefaultExt = "1dm"
				.Filter = "1-D Model Files (*.1dm)|*.1dm|All Files (*.*)|*.*"
				.FilterIndex = 1
			End With

			Dim Response As Windows.Forms.DialogResult
			Response = OpenFileDialog.ShowDialog()	' -- Display Open File dialog box

			Try

				' A result other than OK or Cancel falls through to the status reset below.
				If Response = Windows.Forms.DialogResult.OK Then	' -- Check Response

					Read1DModelFile(OpenFileDialog.FileName)		' -- Read model data file
					If ChkErr <> 0 Then							' -- Check file read
						ChkErr = 0
						StatusBar.Text = "Select a menu item"
						Exit Sub
					End If
					' The name is kept only after a successful read, so Save writes back to the
					' file that was loaded.
					ProjFileName = OpenFileDialog.FileName

					mnuSynSeismogram.Enabled = False
					mnuGeoSection.Enabled = False
					mnuSaveFile.Enabled = True
					mnuSaveAsFile.Enabled = True
					mnuPlotChar.Enabled = True
					mnuModelAnalysis.Enabled = True
					mnuViewEdit.Enabled = True
					mnu1DModelView.Enabled = True
					mnu2DModelView.Enabled = False
					ModelType = "1D"
					PrevData = True

				ElseIf Response = Windows.Forms.DialogResult.Cancel Then		' -- Check cancel response
					StatusBar.Text = "Select a menu item"
					Exit Sub
				End If		' -- End open file selection

			Catch exp As Exception
				MessageBox.Show("Open file operation failed!" + Chr(13) + _
					Chr(10) + exp.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try

			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnu2DModelOpen Then
			' *********************************************
			'    OPEN A GEOLOGIC SECTION -- Two-Dimensional Model
			' *********************************************
			StatusBar.Text = "Open an external file containing two-dimensional model data"

			With OpenFileDialog
				.DefaultExt = "2dm"
				.Filter = "2-D Model Files (*.2dm)|*.2dm|All Files (*.*)|*.*"
				.FilterIndex = 1
			End With

			Dim Response As Windows.Forms.DialogResult
			Response = OpenFileDialog.ShowDialog()		' -- Display Open File dialog box

			Try

				If Response = Windows.Forms.DialogResult.OK Then		' -- Check Response

					Read2DModelFile(OpenFileDialog.FileName)		' -- Read model data file
					If ChkErr <> 0 Then							' -- Check file read
						ChkErr = 0
						Exit Sub
					End If
					ProjFileName = OpenFileDialog.FileName

					mnuSynSeismogram.Enabled = False
					mnuSaveFile.Enabled = True
					mnuSaveAsFile.Enabled = True
					mnuPlotChar.Enabled = False
					mnuModelAnalysis.Enabled = True
					mnuGeoSection.Enabled = True
					mnuViewEdit.Enabled = True
					mnu1DModelView.Enabled = False
					mnu2DModelView.Enabled = True
					ModelType = "2D"
					PrevData = True

				ElseIf Response = Windows.Forms.DialogResult.Cancel Then
					StatusBar.Text = "Select a menu item"
					Exit Sub
				End If		' -- End open file selection

			Catch exp As Exception
				MessageBox.Show("Open file operation failed!" + Chr(13) + _
					Chr(10) + exp.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnu1DModelView Then

			' *********************************************
			'    VIEW A GEOLOGIC FILE -- One-Dimensional Model
			' *********************************************
			StatusBar.Text = "View and edit current one-dimensional model data set"

			Dim ModFrm1D As New frmInput1D
			ModFrm1D.ShowDialog()

			' -- Check Model Data
			If ChkErr <> 0 Then
				ChkErr = 0
				StatusBar.Text = "Select a menu item"
				Exit Sub
			End If
			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnu2DModelView Then
			' *********************************************
			'    VIEW A GEOLOGIC SECTION -- Two-Dimensional Model
			' *********************************************
			StatusBar.Text = "View and edit current two-dimensional model data set"

			' -- Open 2D model data form
			Dim ModFrm2D As New frmInput2D
			ModFrm2D.ShowDialog()		' -- Display model data form

			' -- Check Model Data
			If ChkErr <> 0 Then
				ChkErr = 0
				Exit Sub
			End If
			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnuSaveFile Then

			' *********************************************
			'    SAVE FILE
			' *********************************************
			If ModelType = "1D" Then
				StatusBar.Text = "Save current one-dimensional model data set to an existing file"
				' This writes to ProjFileName, the last file opened or saved under a new name; after
				' New it is empty and the save fails.
				Save1DModel(ProjFileName)
			ElseIf ModelType = "2D" Then
				StatusBar.Text = "Save current two-dimensional model data set to an existing file"
				Save2DModel(ProjFileName)
			End If
			ChkErr = 0
			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnuSaveAsFile Then

			' *********************************************
			'    SAVE A FILE
			' *********************************************
			If ModelType = "1D" Then

				StatusBar.Text = "Save current one-dimensional model data set to a file"

				With SaveFileDialog
					.Filter = "1-D Model Files (*.1dm)|*.1dm|All Files (*.*)|*.*"
					.FilterIndex = 1
				End With

				Dim Response As Windows.Forms.DialogResult
				Response = SaveFileDialog.ShowDialog()	' -- Display SaveFileDialog box

				Try

					If Response = Windows.Forms.DialogResult.OK Then
						Save1DModel(SaveFileDialog.FileName)
						If ChkErr <> 0 Then
							ChkErr = 0
							StatusBar.Text = "Select a menu item"
							Exit Sub
						End If
						ProjFileName = SaveFileDialog.FileName
						Save1DModel(SaveFileDialog.FileName)
						StatusBar.Text = "Select a menu item"
						Exit Sub
					ElseIf Response = Windows.Forms.DialogResult.Cancel Then
						StatusBar.Text = "Select a menu item"
						Exit Sub
					End If

				Catch exp As Exception
					MessageBox.Show("Write to file operation failed " + Chr(13) + _
						Chr(10) + exp.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
					StatusBar.Text = "Select a menu item"
				End Try

			ElseIf ModelType = "2D" Then

				StatusBar.Text = "Save current two-dimensional model data set to a file"

				With SaveFileDialog
					.Filter = "2-D Model Files (*.2dm)|*.2dm|All Files (*.*)|*.*"
					.FilterIndex = 1
				End With

				Dim Response As Windows.Forms.DialogResult
				Response = SaveFileDialog.ShowDialog()	' -- Display SaveFileDialog box

				Try

					If Response = Windows.Forms.DialogResult.OK Then
						Save2DModel(SaveFileDialog.FileName)
						If ChkErr <> 0 Then
							ChkErr = 0
							Exit Sub
						End If
						ProjFileName = SaveFileDialog.FileName
						Save2DModel(SaveFileDialog.FileName)
						StatusBar.Text = "Select a menu item"
						Exit Sub
					ElseIf Response = Windows.Forms.DialogResult.Cancel Then
						StatusBar.Text = "Select a menu item"
						Exit Sub
					End If

				Catch exp As Exception
					MessageBox.Show("Write to file operation failed " + Chr(13) + _
						Chr(10) + exp.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
					StatusBar.Text = "Select a menu item"
				End Try

			End If

		ElseIf sender Is mnuExit Then

			' *********************************************
			'     END PROGRAM
			' *********************************************
			StatusBar.Text = "Exit the program and return to Windows"

			' frmMain_Closing asks whether to quit, and Sub Main ends when this form closes.
			Me.Close()

			'    ********** Plot Characteristics ************

		ElseIf sender Is mnuVDC Then

			' *********************************************
			'    VELOCITY-DENSITY-REFLECTION COEFFICIENTS
			' *********************************************
			StatusBar.Text = "Plot of interval velocity and reflection coefficients"

			Dim Plt_VDC As New frmPlot1			' -- Open Velocity-Density-ReflCoeff Plot Form
			Plt_VDC.ShowDialog()			' -- Display Plot Form

			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnuSeries Then

			' *********************************************
			'    TIME/DEPTH REFLECTION SERIES PLOT
			' *********************************************
			StatusBar.Text = "Plot of time/depth section and reflectivity series"

			Dim Plt_RSeries As New frmPlot2		' -- Open Time/Depth-Reflection Series Form
			Plt_RSeries.ShowDialog()				' -- Display Refl Series Form

			StatusBar.Text = "Select a menu item"

			' ************************************
			'   FOUR TYPES OF WAVELETS
			' *********************************** 

		ElseIf sender Is mnuCosine Then

			' *********************************************
			'    COSINE-MODULATED SINE WAVELET
			' *********************************************
			StatusBar.Text = "Fourier synthesis of cosine wavelets"

			' Set before the form is created, so the new frmWavelet sees the chosen type.
			Wavelet.nType = 1
			Dim Cosine_Wavelet As New frmWavelet
			Cosine_Wavelet.ShowDialog()

			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnuDampedCosine Then

			' *********************************************
			'    DAMPED COSINE-MODULATED SINE WAVELET
			' *********************************************
			StatusBar.Text = "Fourier synthesis of damped cosine wavelets"

			Wavelet.nType = 2
			Dim DampedCos_Wavelet As New frmWavelet
			DampedCos_Wavelet.ShowDialog()

			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnuRicker Then

			' *********************************************
			'    RICKER WAVELET
			' *********************************************
			StatusBar.Text = "Fourier synthesis of Ricker wavelets"

			Wavelet.nType = 3
			Dim Ricker_Wavelet As New frmWavelet
			Ricker_Wavelet.ShowDialog()

			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnuUserDefined Then

			' *********************************************
			'    USER-DEFINED WAVELET
			' *********************************************
			StatusBar.Text = "Fourier synthesis of user-defined wavelets"

			Wavelet.nType = 4
			Dim UserDefined_Wavelet As New frmWavelet
			UserDefined_Wavelet.ShowDialog()

			StatusBar.Text = "Select a menu item"

			' ***********************************
			'   MODEL ANALYSIS
			' ***********************************

		ElseIf sender Is mnuGeoSection Then

			' *********************************************
			'    VIEW/EDIT 2-D GEOSECTION
			' *********************************************
			StatusBar.Text = "View geosection for two-dimensional model"

			Dim Section_2D As New frmModel2D
			Section_2D.ShowDialog()

			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnuWaveForm Then
			' *********************************************
			'    WAVEFORM DEFINITION
			' *********************************************
			StatusBar.Text = "Synthetic seismogram setup"

			Dim Synth As New frmSynWave
			Synth.ShowDialog()

			' -- Check Model Data
			If ChkErr <> 0 Then
				ChkErr = 0
				StatusBar.Text = "Select a menu item"
				Exit Sub
			Else
				' The section plot is enabled only after a waveform definition closes without
				' error.
				mnuSynSeismogram.Enabled = True		' -- Synthetic seismogram parameters defined
			End If

			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnuSynSeismogram Then
			' *********************************************
			'    PLOT SYNTHETIC SEISMOGRAM
			' *********************************************
			If ModelType = "1D" Then
				StatusBar.Text = "Plot of synthetic seismogram for one-dimension model"
				Dim Section As New frmSection
				' Show is modeless, so several section windows can be open while the menu stays
				' usable.
				Section.Show()
			ElseIf ModelType = "2D" Then
				StatusBar.Text = "Plot of synthetic seismogram for two-dimension model"
				Dim Section As New frmSection
				Section.Show()
			End If

			StatusBar.Text = "Select a menu item"

		ElseIf sender Is mnuBackground Then
			' *********************************************
			'    REFERENCES
			' *********************************************
			StatusBar.Text = "About the program SynGen"

			Dim frmBkgr As New frmAbout
			frmBkgr.ShowDialog()

		ElseIf sender Is mnuVersion Then
			' *********************************************
			'    VERSION INFORMATION
			' *********************************************
			StatusBar.Text = "Version information"

			Dim frmVersionInfo As New frmVersion
			frmVersionInfo.ShowDialog()
			StatusBar.Text = "Select a menu item"
		End If

	End Sub

	Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

		Dim nCancel As Boolean = e.Cancel
		Dim Response As MsgBoxResult
		Response = MsgBox("Do you want to quit the program?", _
			 MsgBoxStyle.YesNo + MsgBoxStyle.Question, "End Program")
		If Response = MsgBoxResult.Yes Then	   ' -- Check response
			nCancel = False
		ElseIf Response = MsgBoxResult.No Then
			nCancel = True
		End If
		e.Cancel = nCancel

	End Sub

#End Region

#Region "File Read/Write"


	''' <summary>
	''' The file holds Units, then the layer count N, then N - 1 lines of Thk, Vel, Den, Lith. A
	''' last line of Vel, Den, Lith follows for the half-space, which has no thickness. On any
	''' failure the error is shown and ChkErr is set to 1; the caller must reset it.
	''' </summary>
	Private Sub Read1DModelFile(ByRef CurrentFileName As String)

		' ---------------------------------
		'    READ A GEOLOGIC FILE
		' ---------------------------------

		Dim FileNumber As Short, K As Integer

		Try		' -- Exception handler

			' -- Open file for reading --------------------------------
			FileNumber = FreeFile()
			FileOpen(FileNumber, CurrentFileName, OpenMode.Input)

			' -** "Header" data lines
			Input(FileNumber, [Units])
			Input(FileNumber, nLayers)

			' There is one face between each pair of adjacent layers, so the half-space adds a
			' layer but no face.
			nFaces = nLayers - 1

			' --- "Body" data lines, read variable to array Layer()
			For K = 1 To nLayers - 1
				' Layer grows one element per line, so index 0 stays unused and layers are
				' 1-based.
				ReDim Preserve Layer(K)
				Input(FileNumber, Layer(K).Thk)
				Input(FileNumber, Layer(K).Vel)
				Input(FileNumber, Layer(K).Den)
				Input(FileNumber, Layer(K).Lith)
			Next K

			' --- data line for half-space, read variables to layer(nLayers)
			ReDim Preserve Layer(nLayers)
			Input(FileNumber, Layer(nLayers).Vel)
			Input(FileNumber, Layer(nLayers).Den)
			Input(FileNumber, Layer(nLayers).Lith)

			FileClose(FileNumber)		' -- Close file

			Compute1DLayers()

			' This runs only after a successful read, since any exception skips to the handler.
			mnuSynSeismogram.Enabled = False	 ' -- Must use WaveForm Definition menu before plotting

			' -- Successful file load message
			MessageBox.Show("File contents read successfully.", "", MessageBoxButtons.OK)

		Catch exp As Exception
			' This releases the file number if the failure came after the file was opened.
			FileClose(FileNumber)
			MessageBox.Show("Read file operation failed " + Chr(13) + _
				Chr(10) + exp.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			' ChkErr is a shared flag that every caller checks and then clears. If a caller left
			' it set, the next dialog would look failed.
			ChkErr = 1
			Exit Sub
		End Try

	End Sub

	''' <summary>
	''' The file holds Units, total depth, the distance point count, that many distances, and the
	''' face count. Then come the depths face by face, each across all distance points. Last are
	''' Vel, Den, Lith for each of Faces + 1 layers, including the half-space.
	''' </summary>
	Private Sub Read2DModelFile(ByRef CurrentFileName As String)

		' ---------------------------------------
		'     READ A 2-D GEOLOGIC FILE
		' ---------------------------------------

		' -- Open file for reading --------------------------------
		Dim FileNumber, K, D, NLyrs, NDist, NTotLyrs As Integer
		Dim T1, T2, TX As Single

		Try

			FileNumber = FreeFile()
			FileOpen(FileNumber, CurrentFileName, OpenMode.Input)

			' -- Read units line
			Input(FileNumber, [Units])

			' -- Read total depth
			Input(FileNumber, Sec.Tdepth)

			' -- Read number of model distance points
			Input(FileNumber, Sec.DistPts)

			' -- Read model distance points
			NDist = Sec.DistPts
			ReDim Sec.Dist(NDist)
			For D = 1 To NDist
				Input(FileNumber, Sec.Dist(D))
			Next D
			' Total distance is taken as the last point read, so distances are expected in
			' ascending order.
			Sec.Tdist = Sec.Dist(NDist)

			' -- Read number of faces and number of layers
			Input(FileNumber, Sec.Faces)
			' The layer below the last face is the half-space.
			Sec.Layers = Sec.Faces + 1

			' -- Read model depth data
			NLyrs = Sec.Faces
			ReDim Sec.Dep(NLyrs + 1, NDist + 1)
			For K = 1 To NLyrs
				For D = 1 To NDist
					Input(FileNumber, Sec.Dep(K, D))
				Next D
			Next K

			' -- Compute layer thickness
			ReDim Sec.Thk(NLyrs + 1, NDist + 1)
			For D = 1 To NDist
				' The first layer is as thick as its face is deep, and later layers are depth
				' differences. For example, depths 100 and 250 give thicknesses 100 and 150.
				Sec.Thk(1, D) = Sec.Dep(1, D)
				For K = 2 To NLyrs
					Sec.Thk(K, D) = Sec.Dep(K, D) - Sec.Dep(K - 1, D)
				Next K
			Next D

			' -- Read velocity, density, & lithology type data
			NTotLyrs = Sec.Layers
			' Velocity, density and lithology are one value per layer and are the same at every
			' distance point.
			ReDim Sec.Vel(NTotLyrs + 1)
			ReDim Sec.Den(NTotLyrs + 1)
			ReDim Sec.Lith(NTotLyrs + 1)
			For K = 1 To NTotLyrs
				Input(FileNumber, Sec.Vel(K))
				Input(FileNumber, Sec.Den(K))
				Input(FileNumber, Sec.Lith(K))
			Next K

			FileClose(FileNumber)		' -- Close file

			' -- Assume velocities are constant with distance

			' -- Compute acoustic impedance
			ReDim Sec.Z(NTotLyrs + 1)
			For K = 1 To NTotLyrs
				Sec.Z(K) = Sec.Vel(K) * Sec.Den(K)
			Next K

			' -- Compute reflection coefficient
			ReDim Sec.R(NLyrs + 1)
			For K = 1 To NLyrs
				Sec.R(K) = (Sec.Z(K + 1) - Sec.Z(K)) / (Sec.Z(K + 1) + Sec.Z(K))
			Next K

			' -- Compute interval travel time for each trace
			ReDim Sec.IntvTT(NLyrs + 1, NDist + 1)
			ReDim Sec.RT1way(NLyrs + 1, NDist + 1)
			ReDim Sec.RT2way(NLyrs + 1, NDist + 1)
			ReDim Sec.AveV(NLyrs + 1, NDist + 1)
			ReDim Sec.Vrms(NLyrs + 1, NDist + 1)

			For D = 1 To NDist
				' The sums restart for each distance point, so every trace gets its own times and
				' velocities.
				T1 = 0.0
				T2 = 0.0
				TX = 0.0
				For K = 1 To NLyrs
					Sec.IntvTT(K, D) = (Sec.Thk(K, D) / Sec.Vel(K)) * 1000
					TX = TX + Sec.IntvTT(K, D)
					Sec.RT1way(K, D) = TX
					Sec.RT2way(K, D) = Sec.RT1way(K, D) * 2
					T1 = T1 + Sec.Thk(K, D)
					' Average velocity: the depth over the one-way time
					Sec.AveV(K, D) = T1 / TX * 1000
					T2 = T2 + Sec.Vel(K) * Sec.Vel(K) * Sec.IntvTT(K, D)
					' If the top layer of a trace has zero thickness, TX is zero and T2 / TX is
					' 0/0. On Singles this gives NaN, not an exception.
					Sec.Vrms(K, D) = Math.Sqrt(T2 / TX)
				Next K
			Next D

			' -- Successful file load message
			MessageBox.Show("File contents read successfully.", "", MessageBoxButtons.OK)

		Catch exp As Exception
			FileClose(FileNumber)
			MessageBox.Show("Read file operation failed " + Chr(13) + _
				Chr(10) + exp.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			ChkErr = 1
			Exit Sub
		End Try

	End Sub


	''' <summary>
	''' This writes the format Read1DModelFile expects, field for field. OpenMode.Output replaces
	''' any existing file content.
	''' </summary>
	Private Sub Save1DModel(ByRef FileName As String)

		' ------------------------------------
		'     SAVE A 1-D GEOLOGIC FILE
		' -----------------------------------

		Dim FileNumber, K As Integer

		Try		' -- Exception handler

			' -- Open file for saving -------------------------------
			FileNumber = FreeFile()
			FileOpen(FileNumber, FileName, OpenMode.Output)

			' -- "Header" data lines, write to the file
			WriteLine(FileNumber, [Units])			 '1
			WriteLine(FileNumber, nLayers)			 '2

			' -- "Body" data lines, write to the file
			nFaces = nLayers - 1
			For K = 1 To nLayers - 1
				WriteLine(FileNumber, Layer(K).Thk, Layer(K).Vel, Layer(K).Den, Layer(K).Lith)
			Next K

			' -- data line for half-space.
			WriteLine(FileNumber, Layer(nLayers).Vel, Layer(nLayers).Den, Layer(nLayers).Lith)

			FileClose(FileNumber)

			' -- Saved file message
			MessageBox.Show("File saved successfully.", "", MessageBoxButtons.OK)

		Catch exp As Exception
			FileClose(FileNumber)
			MessageBox.Show("Save file operation failed " + Chr(13) + _
				Chr(10) + exp.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			ChkErr = 1
			Exit Sub
		End Try
	End Sub

	''' <summary>
	''' This writes the 2-D format read by Read2DModelFile. Input reads field by field, so only the
	''' order of values matters, not how they are split across lines.
	''' </summary>
	Private Sub Save2DModel(ByRef FileName As String)

		' -----------------------------------------
		'     SAVE A 2-D GEOLOGIC FILE
		' -----------------------------------------
		Dim FileNumber, K, D, NLyrs, NDist As Integer

		Try		' -- Exception handler

			' -- Open file for saving -------------------------------
			FileNumber = FreeFile()
			FileOpen(FileNumber, FileName, OpenMode.Output)

			' -- Write Units
			WriteLine(FileNumber, [Units])

			' -- Write Total Depth
			WriteLine(FileNumber, Sec.Tdepth)

			' -- Write number of position (distance) points
			WriteLine(FileNumber, Sec.DistPts)

			' -- Write the distance points
			NDist = Sec.DistPts
			For D = 1 To NDist
				If D < NDist Then
					Write(FileNumber, Sec.Dist(D))
				Else
					WriteLine(FileNumber, Sec.Dist(D))
				End If
			Next D

			' -- Write number of faces
			WriteLine(FileNumber, Sec.Faces)

			' -- Write Depth data
			NLyrs = Sec.Faces
			For K = 1 To NLyrs
				For D = 1 To NDist
					Write(FileNumber, Sec.Dep(K, D))
				Next D
			Next K

			' -- Write velocity, density, lithology data
			NLyrs = Sec.Layers
			For K = 1 To NLyrs
				WriteLine(FileNumber, Sec.Vel(K), Sec.Den(K), Sec.Lith(K))
			Next K

			FileClose(FileNumber)		 ' -- Close file

			' -- Save data message
			MessageBox.Show("File saved successfully.", "", MessageBoxButtons.OK)

		Catch exp As Exception
			FileClose(FileNumber)
			MessageBox.Show("Save file operation failed " + Chr(13) + _
				Chr(10) + exp.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			ChkErr = 1
			Exit Sub
		End Try

	End Sub

#End Region

End Class
