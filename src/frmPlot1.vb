' Draws a layered model as two plots: interval velocity and density as step curves against depth
' in picVelDen, and reflection coefficients as horizontal bars at each layer interface in picR. On
' every paint, the axis routines draw scales, ticks and labels directly onto the form around the
' two boxes. While doing so they set the range fields. The plot routines then read those ranges to
' scale the layer values into new bitmaps placed in the boxes. Layer data, the layer count, the
' unit code and the tick length come from Layer, nLayers, Units and TicLen, which this class reads
' but does not declare.
Partial Class frmPlot1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Plot ranges are set by the Draw*Axis routines and read by the Plot* routines, so each paint
    ''' must draw the axes before plotting. MinVel and MinDen are always reset to 0, so both
    ''' horizontal scales start at zero.
    ''' </summary>
    Private MaxDepth As Single
    Private MaxDen As Single
    Private MinDen As Single
    Private MaxVel, MinVel As Single
    Private ScaleStart, ScaleEnd As Single


    ''' <summary>
    ''' Units "E" selects feet and "M" selects metres. Any other code leaves the designer's label
    ''' text unchanged.
    ''' </summary>
    Private Sub frmPlot1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If (Units = "E") Then
            lblVel.Text = "Interval Velocity (ft/sec)"
        ElseIf (Units = "M") Then
            lblVel.Text = "Interval Velocity (m/sec)"
        End If
    End Sub

    ''' <summary>
    ''' The call order matters: the four axis calls set MaxDepth, MaxVel, MaxDen and ScaleEnd, and
    ''' the two plot calls divide by them. Any exception stops the remaining steps and is reported
    ''' in a message box, so the form can be left partly drawn.
    ''' </summary>
    Private Sub frmPlot1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            DrawDepthAxis()
            DrawVelocityAxis()
            DrawDensityAxis()
            DrawReflectionCoefficentAxis()
            PlotVelocity_Density()
            PlotReflCoefficient()
        Catch exPlotErr As Exception
            MessageBox.Show("Plot operation failed!  Form incomplete." & ControlChars.CrLf _
                                                    & exPlotErr.Message, "Plotting Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

	Private Sub PlotVelocity_Density()

		'Plot Velocity
		Dim x, y, y1 As Single
		Dim ln As Integer
		Dim VelPen As New Pen(System.Drawing.Color.Red, 2)
		Dim g As Graphics = GetGraphicsObject(picVelDen)
		' Scales a value linearly across the client width. For example, with a width of 400, Vel
		' 1500 and a 0–3700 range, x = 400 × 1500 / 3700 ≈ 162.
		x = picVelDen.ClientRectangle.Width * (Layer(1).Vel - MinVel) / (MaxVel - MinVel)
		y1 = 0
		' Draws a step curve. Layer(ln).Dep is treated as the bottom of layer ln, so a vertical
		' segment runs at layer ln's value down to that depth, and a horizontal segment then jumps
		' to layer ln+1's value. Inside the loop, y is briefly reused to hold the next x position.
		For ln = 1 To nLayers - 1
			y = picVelDen.ClientRectangle.Height * (Layer(ln).Dep / MaxDepth)
			g.DrawLine(VelPen, x, y1, x, y)
			y1 = y
			y = picVelDen.ClientRectangle.Width * (Layer(ln + 1).Vel - MinVel) / (MaxVel - MinVel)
			g.DrawLine(VelPen, x, y1, y, y1)
			x = y
		Next
		' The last layer has no lower boundary in the loop, so its vertical segment is extended to
		' the bottom of the box.
		y = picVelDen.ClientRectangle.Height
		g.DrawLine(VelPen, x, y1, x, y)

		'Plot Density
		Dim DenPen As New Pen(System.Drawing.Color.Green, 2)
		' Density uses the same step logic and bitmap as velocity. Only the range and pen colour
		' differ.
		x = picVelDen.ClientRectangle.Width * (Layer(1).Den - MinDen) / (MaxDen - MinDen)
		y1 = 0
		For ln = 1 To nLayers - 1
			y = picVelDen.ClientRectangle.Height * (Layer(ln).Dep / MaxDepth)
			g.DrawLine(DenPen, x, y1, x, y)
			y1 = y
			y = picVelDen.ClientRectangle.Width * (Layer(ln + 1).Den - MinDen) / (MaxDen - MinDen)
			g.DrawLine(DenPen, x, y1, y, y1)
			x = y
		Next
		y = picVelDen.ClientRectangle.Height
		g.DrawLine(DenPen, x, y1, x, y)
		VelPen.Dispose()
		DenPen.Dispose()
		g.Dispose()
	End Sub

	Private Sub PlotReflCoefficient()
		Dim RefPen As New Pen(System.Drawing.Color.Black, 2)
		Dim x, x1, y, y1 As Single
		Dim ln As Integer
		Dim g As Graphics = GetGraphicsObject(picR)
		' A thin red line marks zero, at the horizontal centre of the box.
		x = picR.ClientRectangle.Width / 2
		y = 0
		y1 = picR.ClientRectangle.Height
		Dim CentrePen As New Pen(System.Drawing.Color.Red, 1)
		g.DrawLine(CentrePen, x, y, x, y1)
		CentrePen.Dispose()

		x = picR.ClientRectangle.Width / 2
		For ln = 1 To nLayers - 1
			y = picR.ClientRectangle.Height * (Layer(ln).Dep / MaxDepth)
			' Each bar starts at the centre, and its length is R scaled so that ±ScaleEnd reaches
			' the box edge. For example, with a width of 200 and R = −0.25, x1 = 100 + 100 ×
			' (−0.25) = 75, so the bar extends 25 pixels to the left.
			x1 = x + (picR.ClientRectangle.Width / 2) * (Layer(ln).R / ScaleEnd)
			g.DrawLine(RefPen, x, y, x1, y)
		Next
		RefPen.Dispose()
		g.Dispose()
	End Sub

	Private Sub DrawDepthAxis()
		Dim i As Integer
		Dim depth As Single
		Dim AxisPen As New Pen(System.Drawing.Color.Black, 1)
		Dim DepthFont, AxisFont As Font

		Dim g As Graphics
		Dim x, y0 As Single
		Dim TickLoc As Single
		Dim DepthStep As Single
		Dim TickStep As Single
		Dim DepthString As String
		Dim StringPixelWidth As Single
		Dim StringPixelHeight As Single
		Dim String_x, String_y As Integer
		Dim DepthAxisLabel As String

		DepthFont = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
		AxisFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)

		' Axes are drawn with the form's own graphics, outside the picture boxes, so they are not
		' part of either box's bitmap.
		g = Me.CreateGraphics
		'draw the left axis
		x = picVelDen.Left - (TicLen * 0.5)
		' Offsets by half the border thickness so that tick 0 lines up with the top of the client
		' area, where the plots start.
		y0 = picVelDen.Top + (picVelDen.Height - picVelDen.ClientRectangle.Height) / 2
		g.DrawLine(AxisPen, x, y0, x, y0 + picVelDen.ClientRectangle.Height)

		Dim LabelLeft As Single
		Dim i_ticks As Single
		Dim Size As SizeF

		LabelLeft = x

		'get the depth range of the model
		MaxDepth = (Int(Layer(nLayers).Dep / 10) + 1) * 10
		i_ticks = 10

		' Ten intervals give eleven ticks (i = 0 to 10). With MaxDepth = 1240, the labels run 0,
		' 124, 248 … 1240.
		DepthStep = MaxDepth / i_ticks
		TickStep = picVelDen.ClientRectangle.Height / i_ticks
		For i = 0 To i_ticks
			depth = i * DepthStep
			DepthString = depth.ToString("###0")
			TickLoc = y0 + (i * TickStep)
			g.DrawLine(AxisPen, x, TickLoc, x - TicLen, TickLoc)

			Size = g.MeasureString(DepthString, DepthFont)
			StringPixelWidth = Size.Width
			StringPixelHeight = Size.Height
			' Each label is placed 1.5 label-widths to the left of the axis, so wider numbers sit
			' further out.
			String_x = CInt(LabelLeft - (1.5 * StringPixelWidth))
			String_y = CInt(TickLoc - (StringPixelHeight / 2))
			g.DrawString(DepthString, DepthFont, New SolidBrush(System.Drawing.Color.Black), String_x, String_y)
		Next

		Dim DepthStringWidth As Integer

		If (Units = "E") Then
			DepthAxisLabel = "Depth (ft)"
		ElseIf (Units = "M") Then
			DepthAxisLabel = "Depth (m)"
		End If

		' Size still holds the measurement of the last tick label, the largest depth. The axis
		' title is therefore placed beyond the widest number.
		DepthStringWidth = CInt(Size.Width)
		Size = g.MeasureString(DepthAxisLabel, AxisFont)
		StringPixelWidth = Size.Width
		StringPixelHeight = Size.Height
		String_x = CInt(LabelLeft - TicLen - DepthStringWidth - (1.5 * StringPixelHeight))
		' Rotating by 270° makes the text read bottom to top from its origin. Adding half the text
		' length to the middle of the box centres the title vertically.
		String_y = CInt(picVelDen.Top + ((picVelDen.Height + StringPixelWidth) / 2))
		g.TranslateTransform(String_x, String_y)
		g.RotateTransform(270)
		g.DrawString(DepthAxisLabel, AxisFont, New SolidBrush(System.Drawing.Color.Black), 0, 0)
		g.ResetTransform()


		'draw the right axis
		x = picR.Left + picR.Width + (TicLen * 0.5)
		' The right-hand axis uses picVelDen's top and height, so its ticks match the depth scale
		' of both plots.
		g.DrawLine(AxisPen, x, y0, x, y0 + picVelDen.ClientRectangle.Height)

		LabelLeft = x

		For i = 0 To i_ticks
			DepthString = Format(i * DepthStep, "###0")
			TickLoc = y0 + (i * TickStep)
			g.DrawLine(AxisPen, x, TickLoc, x + TicLen, TickLoc)

			Size = g.MeasureString(DepthString, DepthFont)
			StringPixelWidth = Size.Width
			StringPixelHeight = Size.Height
			String_x = CInt(LabelLeft + (1.5 * TicLen))
			String_y = CInt(TickLoc - (StringPixelHeight / 2))
			g.DrawString(DepthString, DepthFont, New SolidBrush(System.Drawing.Color.Black), String_x, String_y)
		Next

		DepthStringWidth = CInt(Size.Width)
		Size = g.MeasureString(DepthAxisLabel, AxisFont)
		StringPixelWidth = Size.Width
		StringPixelHeight = Size.Height
		String_x = CInt(picR.Left + picR.Width + TicLen + DepthStringWidth + (1.5 * StringPixelHeight))
		' A 90° rotation makes the text read top to bottom, so the origin is moved up by half the
		' text length to centre it.
		String_y = CInt(picR.Top + ((picR.Height - StringPixelWidth) / 2))
		g.TranslateTransform(String_x, String_y)
		g.RotateTransform(90)
		g.DrawString(DepthAxisLabel, AxisFont, New SolidBrush(System.Drawing.Color.Black), 0, 0)


		g.Dispose()
		DepthFont.Dispose()
		AxisFont.Dispose()
		AxisPen.Dispose()
	End Sub

	Private Sub DrawDensityAxis()
		Dim AxisPen As New Pen(System.Drawing.Color.Green, 1)
		Dim DenFont As Font

		Dim i As Integer
		Dim x, y0 As Single
		Dim AxisWidth As Single
		Dim DenStep As Single
		Dim TickStep As Single
		Dim StringLabel As String
		Dim StringPixelWidth As Single
		Dim StringPixelHeight As Single
		Dim String_x, String_y As Integer
		Dim g As Graphics
		Dim Den As Single
		Dim TickLoc As Single
		Dim str_size As SizeF

		DenFont = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)

		'Get the density range of the model
		MaxDen = 0
		MinDen = 0
		For i = 1 To nLayers
			If (Layer(i).Den >= MaxDen) Then
				MaxDen = Layer(i).Den
			End If
		Next
		' Truncates the maximum density to one decimal and adds 0.1. For example, 2.34 becomes
		' 2.4, giving the labels 0.00, 0.60, 1.20, 1.80 and 2.40 across four intervals.
		MaxDen = Int(MaxDen * 10) / 10 + 0.1
		'draw the axis
		g = Me.CreateGraphics
		x = picVelDen.Left + ((picVelDen.Width - picVelDen.ClientRectangle.Width) / 2)
		' The density axis sits above picVelDen, with ticks and labels pointing upward.
		y0 = picVelDen.Top - (TicLen * 0.5)
		AxisWidth = picVelDen.ClientRectangle.Width
		g.DrawLine(AxisPen, x, y0, x + AxisWidth, y0)
		Dim i_ticks As Integer

		i_ticks = 4
		DenStep = (MaxDen - MinDen) / i_ticks
		TickStep = AxisWidth / i_ticks
		For i = 0 To i_ticks
			Den = MinDen + i * DenStep
			StringLabel = Den.ToString("0.00")
			TickLoc = x + (i * TickStep)
			g.DrawLine(AxisPen, TickLoc, y0, TickLoc, y0 - TicLen)

			str_size = g.MeasureString(StringLabel, DenFont)
			StringPixelWidth = str_size.Width
			StringPixelHeight = str_size.Height
			String_x = CInt(TickLoc - (StringPixelWidth / 2))
			String_y = CInt(y0 - TicLen - (1.25 * StringPixelHeight))
			g.DrawString(StringLabel, DenFont, New SolidBrush(System.Drawing.Color.Green), String_x, String_y)
		Next
		g.Dispose()
		DenFont.Dispose()
		AxisPen.Dispose()
	End Sub

	Private Sub DrawVelocityAxis()
		Dim i As Integer
		Dim MaxV As Single
		Dim AxisPen As New Pen(System.Drawing.Color.Red, 1)
		Dim VelFont As Font
		MaxVel = 0
		MinVel = 0
		For i = 1 To nLayers
			If (Layer(i).Vel >= MaxVel) Then
				MaxVel = Layer(i).Vel
			End If
		Next
		' Int floors the maximum to hundreds, and 500 is then added. For example, 3250 becomes
		' 3200, then 3700, so the axis always extends past the fastest layer.
		MaxV = Int(MaxVel / 100) * 100
		If (MaxV <= MaxVel) Then MaxV = MaxV + 500
		MaxVel = MaxV
		VelFont = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
		'draw the axis
		Dim x, y0, AxisWidth, VelStep, TickStep, Vel, TickLoc As Single
		Dim i_ticks As Integer
		Dim StringLabel As String
		Dim StringPixelWidth, StringPixelHeight As Single
		Dim String_x, String_y As Integer
		Dim g As Graphics
		Dim str_size As SizeF

		g = Me.CreateGraphics
		x = picVelDen.Left + ((picVelDen.Width - picVelDen.ClientRectangle.Width) / 2)
		' The velocity axis sits below picVelDen, with ticks and labels pointing downward.
		y0 = picVelDen.Top + picVelDen.Height + (TicLen * 0.5)
		AxisWidth = picVelDen.ClientRectangle.Width
		g.DrawLine(AxisPen, x, y0, x + AxisWidth, y0)
		i_ticks = 4
		VelStep = (MaxVel - MinVel) / i_ticks
		TickStep = AxisWidth / i_ticks
		For i = 0 To i_ticks
			' Labels count from zero rather than MinVel. This matches the scale only because
			' MinVel is always 0.
			Vel = i * VelStep
			StringLabel = Vel.ToString("####0")
			TickLoc = x + (i * TickStep)
			g.DrawLine(AxisPen, TickLoc, y0, TickLoc, y0 + TicLen)

			str_size = g.MeasureString(StringLabel, VelFont)
			StringPixelWidth = str_size.Width
			StringPixelHeight = str_size.Height
			String_x = CInt(TickLoc - (StringPixelWidth / 2))
			String_y = CInt(y0 + TicLen + (0.25 * StringPixelHeight))
			g.DrawString(StringLabel, VelFont, New SolidBrush(System.Drawing.Color.Red), String_x, String_y)
		Next
		g.Dispose()
		VelFont.Dispose()
		AxisPen.Dispose()
	End Sub

	Private Sub DrawReflectionCoefficentAxis()
		Dim i_ticks As Integer

		Dim i As Integer

		Dim x, y0 As Single
		Dim AxisWidth As Single
		Dim TickStep As Single
		Dim StringLabel As String
		Dim StringPixelWidth As Single
		Dim StringPixelHeight As Single
		Dim String_x, String_y As Integer
		Dim g As Graphics
		Dim RC As Single
		Dim TickLoc As Single
		Dim ValStep As Single
		Dim str_size As SizeF
		Dim AxisPen As New Pen(System.Drawing.Color.Black, 1)
		Dim ValFont As Font

		ValFont = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)

		' The coefficient scale is fixed at −1 to 1, independent of the data. With four intervals,
		' the labels are −1.00, −0.50, 0.00, 0.50 and 1.00, and the middle tick sits over the red
		' zero line.
		ScaleEnd = 1.0
		ScaleStart = ScaleEnd * -1

		g = Me.CreateGraphics
		x = picR.Left + ((picR.Width - picR.ClientRectangle.Width) / 2)
		y0 = picR.Top - (TicLen * 0.5)

		AxisWidth = picR.ClientRectangle.Width
		g.DrawLine(AxisPen, x, y0, x + AxisWidth, y0)
		i_ticks = 4
		ValStep = (ScaleEnd - ScaleStart) / i_ticks
		TickStep = AxisWidth / i_ticks
		For i = 0 To i_ticks
			RC = ScaleStart + i * ValStep
			StringLabel = RC.ToString("0.#0")
			TickLoc = x + (i * TickStep)
			g.DrawLine(AxisPen, TickLoc, y0, TickLoc, y0 - TicLen)

			str_size = g.MeasureString(StringLabel, ValFont)
			StringPixelWidth = str_size.Width
			StringPixelHeight = str_size.Height
			String_x = CInt(TickLoc - (StringPixelWidth / 2))
			String_y = CInt(y0 - TicLen - (1.25 * StringPixelHeight))
			g.DrawString(StringLabel, ValFont, New SolidBrush(System.Drawing.Color.Black), String_x, String_y)
		Next
		g.Dispose()
		ValFont.Dispose()
		AxisPen.Dispose()
	End Sub

	''' <summary>
	''' Each call puts a new bitmap into the box's Image, so every paint replaces the earlier plot,
	''' whose bitmap is released. Velocity and density share one bitmap because both are drawn
	''' through one call. The caller disposes the returned Graphics.
	''' </summary>
	Private Function GetGraphicsObject(ByVal PltWindow As PictureBox) As Graphics
		Dim b As New Bitmap(PltWindow.Width, PltWindow.Height)
		If PltWindow.Image IsNot Nothing Then PltWindow.Image.Dispose()
		PltWindow.Image = b
		Return Graphics.FromImage(b)
	End Function

    ''' <summary>
    ''' Closes the form. Every drawing object is disposed inside the routine that created it, so
    ''' nothing else needs releasing here.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
