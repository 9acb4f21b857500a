Public Class frmSection
    Dim SynTraces(,) As Single
    Dim nTraces As Integer
    Dim WiggleTrace As Boolean
    Dim GeoSec As Boolean
    Dim xTitle As String
    ''' <summary>
    ''' MaxAmp is the symmetric full-scale amplitude left by the last screen plot (Plot1DSynSection
    ''' or DrawSyntheticSeismogram). The print routines divide by it and do not recompute it, so
    ''' printing depends on a trace draw having run first. cmdPrint stays disabled until Draw Traces
    ''' succeeds.
    ''' </summary>
    Dim MaxAmp As Single
    Dim MinAmp As Single
    Dim PrntStrt_X As Single
    Dim PrntStrt_Y As Single
    Dim xAxisIN As Single
    Dim yAxisIN As Single
    Dim Strt_T As Single
    Dim End_T As Single
    Dim ColWid As Single
    Dim PrntColStrt_X As Single
    Dim TitleFont As New Font("Arial", 14.0!, FontStyle.Bold)
    Private Sub frmSection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ********************************************************************
        '                   Set Up Synthetic Section Form
        ' ********************************************************************

        ' Window Title label center on section window

        If ModelType = "1D" Then
            ' The title is centred over the section box, which keeps its designer position in 1D.
            lblTitle.Left = CInt(picSynSection.Left + ((picSynSection.Width - lblTitle.Width) / 2))
            picGeoSec.Visible = True
            cmdDrawGeoSec.Enabled = False
            editStrtTime.Text = Seisgram.StrtTime.ToString("####0")
            editEndTime.Text = Seisgram.EndTime.ToString("####0")
        ElseIf ModelType = "2D" Then
            ' Initialize start and end times based on current geoseismic section
            editStrtTime.Text = Seisgram.StrtTime.ToString("####0.0")
            editEndTime.Text = Seisgram.EndTime.ToString("####0.0")
            editStrtTime.ReadOnly = True
            editEndTime.ReadOnly = True
            picGeoSec.Visible = False

            ' Increase the width of the synthetic seismic section by the width of the
            ' embedded geoseismic section, which is not visible in 2D

            picSynSection.Width = picSynSection.Width + picGeoSec.Width

            ' Center the section on the screen
            picSynSection.Left = CInt((Me.Width - picSynSection.Width) / 2)
            lblTitle.Left = CInt((Me.Width - lblTitle.Width) / 2)

            ' Activate the 2D model command button to view the geoseismic section
            cmdDrawGeoSec.Enabled = True
        End If

        ' The axes are painted before any Draw Traces, so both model types start on the whole record.
        Trace.StrtTime = Seisgram.StrtTime
        Trace.EndTime = Seisgram.EndTime
        WiggleTrace = False
        GeoSec = False
    End Sub
    ''' <summary>
    ''' Axes, labels and trace numbers are drawn straight onto the form, not into a bitmap, so they
    ''' are lost on repaint and must be redrawn here. Trace images in the picture boxes persist on
    ''' their own.
    ''' </summary>
    Private Sub frmSection_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Static keeps the paint count across calls. Trace numbers are only redrawn from the
        ' second paint on, when nTraces may have been set.
        Static PaintCount As Integer
        Dim Msg As String

        ' Re-plot the axes and labels when the form gets repainted, for example when the form
        ' window is redisplayed after being minimized.  After the first paint, the trace numbers
        ' are redrawn as well.  Drawing errors are caught with a Try-Catch block.

        Try
            If PaintCount Then
                DrawTraceNumbers()  ' This line needs to updated everytime drawing operations are done in form
            End If

            If ModelType = "1D" Then
                DrawRecTimeAxis("R", picSynSection)  ' Call a procedure that draws a vertical time axis labeled at 10-msec intervals
                DrawRecTimeAxis("L", picGeoSec)
                DrawGeoColumn()  ' Call a procedure that draws a lithology column in the geosection picBox
            ElseIf ModelType = "2D" Then
                DrawRecTimeAxis("R", picSynSection)
                DrawRecTimeAxis("L", picSynSection)
                DrawDistanceAxis()
            End If

            PaintCount = PaintCount + 1

        Catch ex As Exception    ' If this error gets thrown
            Msg = "Plot operation failed!  Form incomplete." & ControlChars.CrLf & ex.Message
            MessageBox.Show(Msg, "Plotting Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
    Private Sub cmdDrawTraces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDrawTraces.Click

        ' ********************************************************************
        '           Command Button: Draw Synthetic Seismic Section
        ' ********************************************************************

        Dim Graphic As System.Drawing.Graphics = Me.CreateGraphics()
        Dim Msg As String
        Try
            Graphic.Clear(Me.BackColor)
            If ModelType = "1D" Then
                ' Read start and end times from edit boxes
                If Val(editEndTime.Text) > Seisgram.EndTime Then
                    MsgBox("Ending time is greater than previously defined!", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If

                If Val(editStrtTime.Text) < 0 Then
                    Seisgram.StrtTime = 0
                End If

            End If

            ' Draw traces wiggle or variable area traces
            If chkWiggle.CheckState = CheckState.Checked Then
                WiggleTrace = False
            ElseIf chkWiggle.CheckState = CheckState.Unchecked Then
                WiggleTrace = True
            Else
                Exit Sub
            End If

            Trace.StrtTime = Val(editStrtTime.Text)
            Trace.EndTime = Val(editEndTime.Text)
            Trace.RecLen = Trace.EndTime - Trace.StrtTime
            ' nTraces must be at least 1 before drawing, because every layout divides by it.
            nTraces = Val(editnTraces.Text)

            ' ********************************************************************************************************
            ' ******************** Draws Traces, Time Lines, Column, and Time Axis ***********************************
            ' ********************************************************************************************************
            DrawTraceNumbers()  ' This line needs to updated everytime drawing operations are done in form
            If ModelType = "1D" Then
                DrawRecTimeAxis("R", picSynSection)  ' Call a procedure that draws a vertical time axis labeled at 10-msec intervals
                DrawRecTimeAxis("L", picGeoSec)
                DrawGeoColumn()  ' Call a procedure that draws a lithology column in the geosection picBox
                Plot1DSynSection()   'Call a procedure to draw 1D synthetic seismic section
            ElseIf ModelType = "2D" Then
                GeoSec = False
                ' One sample per SampIntv from time 0. For example, EndTime 500 and SampIntv 2
                ' give 251 samples.
                Trace.NumPts = CInt((Trace.EndTime / Wavelet.SampIntv) + 1)
                ' ReDim discards the old contents and leaves every sample at zero. This matters
                ' because ComputeFixedGainSeismogram adds each wavelet onto what is already in
                ' SynTraces. Without a fresh ReDim, a second Draw would pile new reflections on
                ' top of the old ones. The extra row and column allow the 1-based indexing up to
                ' NumPts and nTraces.
                ReDim SynTraces(Trace.NumPts + 1, nTraces + 1)
                DrawRecTimeAxis("R", picSynSection)
                DrawRecTimeAxis("L", picSynSection)
                DrawDistanceAxis()
                Plot2DSynSection()   'Call a procedure to draw 2D synthetic seismic section
            End If
            ' *****************************************************************************
            ' ************************* End Draw Traces ***********************************
            ' *****************************************************************************
            cmdPrint.Enabled = True

        Catch ex As Exception    ' If this error gets thrown
            Msg = "Plot operation failed!  Form incomplete." & ControlChars.CrLf & ex.Message
            MessageBox.Show(Msg, "Plotting Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            Graphic.Dispose()
        End Try

    End Sub
    Private Sub cmdDrawGeoSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDrawGeoSec.Click


        ' ********************************************************************
        '            Command Button: Draw Geoseismic Section
        ' ********************************************************************

        If ModelType = "2D" Then
            GeoSec = True
            ' This redraws from the SynTraces and nTraces left by the last Draw Traces, so it has
            ' something to show only after one.
            DrawSyntheticSeismogram(picSynSection)  'Call to procedure to draw geologic section on
            ' synthetic seismic section.  If tried on 1D section, this will throw error, so
            ' it is disabled in 1D.
        End If
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' This procedure calls the printer dialog box to allow the user to choose a printer
        ' and its properties, then the page setup dialog, and prints the synthetic section.
        Dim DialogResult, PgSetupDialogResult As System.Windows.Forms.DialogResult
        Dim msg As String
        ' Each time, the dialog opens on fresh default printer settings.
        PrintDialog.PrinterSettings = New System.Drawing.Printing.PrinterSettings()  ' Create a new instance
        ' of the PrinterSettings
        DialogResult = PrintDialog.ShowDialog()  ' Select the printer to print to
        Try
            If DialogResult = Windows.Forms.DialogResult.OK Then
                PrintDoc.PrinterSettings = PrintDialog.PrinterSettings  ' Print to the chosen printer with its settings
                With PageSetupDialog
                    ' The dialog starts from the document's current page settings, and they are
                    ' copied back only on OK.
                    .PageSettings = PrintDoc.DefaultPageSettings  ' Get default page settings for selected printer
                    PgSetupDialogResult = .ShowDialog()  ' Choose page size and orientation, etc.
                    If PgSetupDialogResult = Windows.Forms.DialogResult.OK Then
                        PrintDoc.DefaultPageSettings = .PageSettings
                    ElseIf PgSetupDialogResult = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                End With
                PrintDoc.Print()    ' This does the actual printing
                Exit Sub
            ElseIf DialogResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        Catch ex As Exception
            msg = "Print operation failed!" & ControlChars.CrLf & ex.Message
            MessageBox.Show(msg, "Printing Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        ' HasMorePages is never set, so the section always prints on one page.
        PrntSyntheticSection(e)
    End Sub
    ''' <summary>
    ''' Draws on the form just above picSynSection, in form coordinates, so the numbers sit outside
    ''' the picture box and need redrawing on every Paint.
    ''' </summary>
    Private Sub DrawTraceNumbers()

        ' ********************************************************************
        '                      Draw Trace Numbers
        ' ********************************************************************

        Dim TrPen As New Pen(Color.Black, 1.0!)
        Dim i As Integer
        Dim trNumberStr As String
        Dim Gr As Graphics
        Dim Strt_X, Num_X, Num_Y As Single
        Dim TickHt As Integer = TicLen

        Dim TraceInterval As Single   'Distance between traces

        Dim fntTNumbers As New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold)

        ' -------- Set up drawing surface for drawing traces --------
        Gr = Me.CreateGraphics

        ' -------- Draw trace numbers --------

        ' TraceInterval is horizontal distance between traces which places the next trace at a
        ' tickmark.  Half of this is added in determining the first position.

        TraceInterval = picSynSection.ClientRectangle.Width / nTraces
        ' Half the border width is added to move from the box's outer left edge to its client
        ' edge.
        Strt_X = picSynSection.Left + (((picSynSection.Width - picSynSection.ClientRectangle.Width) / 2)) + (TraceInterval / 2)
        Num_Y = picSynSection.Top - (TickHt / 2)

        For i = 0 To nTraces - 1  ' Loop through the # of traces; draw every other trace # if
            ' # of traces is greater than 48, every fourth if greater than 96

            If nTraces <= 48 Then
                Num_X = Strt_X + (i * TraceInterval)
                trNumberStr = (i + 1).ToString("#####")
            ElseIf nTraces > 48 And nTraces <= 96 Then
                If i Mod 2 = 0 Then
                    Num_X = Strt_X + (i * TraceInterval)
                    trNumberStr = (i + 1).ToString("#####")
                End If
            ElseIf nTraces > 96 Then
                If i Mod 4 = 0 Then
                    Num_X = Strt_X + (i * TraceInterval)
                    trNumberStr = (i + 1).ToString("#####")
                End If
            End If
            Gr.DrawLine(TrPen, Num_X, Num_Y, Num_X, Num_Y - TickHt)  ' Draw a perpendicular line for each trace number
            Dim sizeString As SizeF = Gr.MeasureString(trNumberStr, fntTNumbers)
            ' The text is rotated 270 degrees to read upward. Its height therefore runs along x,
            ' so half the height centres it on the tick.
            Dim offsetX As Single = Num_X - (sizeString.Height / 2)
            Dim offsetY As Single = Num_Y - (1.5 * TickHt)
            Gr.TranslateTransform(offsetX, offsetY)
            Gr.RotateTransform(270)
            Gr.DrawString(trNumberStr, fntTNumbers, New SolidBrush(Color.Black), 0, 0)
            ' Transforms accumulate, so they are reset before the next label is placed.
            Gr.ResetTransform()
        Next
        Gr.Dispose()

    End Sub
    ''' <summary>
    ''' Draws the single 1D seismogram Seisgram.Amp repeated nTraces times side by side, each
    ''' centred in its own slot.
    ''' </summary>
    Private Sub Plot1DSynSection()

        ' ********************************************************************
        '        Plot 1D Synthetic Seismic Section - single trace
        ' ********************************************************************

        ' TraceInterval is horizontal distance between traces placing next trace at a tickmark.
        ' Half of this is added in determing s_X.

        Dim FullScaleAmp, YAxisLen As Single
        Dim FullScaleDefl As Single
        Dim TraceInterval As Single
        Dim TrPen As New Pen(Color.Black, 1.0!)
        Dim AreaPen As New Pen(Color.Black, 2.0!)
        Dim i, j, N_end, N_start, NumPts As Integer
        Dim s_X, s_Y, g_X, g_Y, Pt_X, Pt_Y As Single
        Dim TimeInterv As Single
        Dim LineNum As Integer
        Dim Gr As System.Drawing.Graphics
        Dim TraceNo As Integer

        ' --------- Initialize drawing surface ----------

        Gr = GetGraphicsObject(picSynSection)

        ' ----------- Find maximum and minimum amplitudes -----------
        '              (autoscale based on max amplitude) 

        NumPts = Seisgram.NumPts
        ' Start values for the search. Amplitudes must lie within these bounds for the search to
        ' find the true extremes.
        MaxAmp = -1000000
        MinAmp = 10000000

        For i = 1 To NumPts
            If Seisgram.Amp(i) >= MaxAmp Then
                MaxAmp = Seisgram.Amp(i)
            End If
            If Seisgram.Amp(i) < MinAmp Then
                MinAmp = Seisgram.Amp(i)
            End If
        Next i
        ' Symmetric full scale: the larger of the peak and the magnitude of the trough.
        If MaxAmp >= Math.Abs(MinAmp) Then
            FullScaleAmp = MaxAmp
        ElseIf Math.Abs(MinAmp) >= MaxAmp Then
            FullScaleAmp = Math.Abs(MinAmp)
        End If

        MaxAmp = FullScaleAmp
        MinAmp = -FullScaleAmp

        ' ==========================================================================
        '             Compute the horizontal scaling factors for the plot 
        ' ==========================================================================

        TraceInterval = picSynSection.ClientRectangle.Width / nTraces
        s_X = TraceInterval / 2
        s_Y = 0
        YAxisLen = picSynSection.ClientRectangle.Height
        ' The horizontal deflection for a full-scale amplitude is half the trace spacing.
        FullScaleDefl = TraceInterval / 2

        ' ===========================================================================
        '             Compute the vertical scaling factors for the plot 
        ' ===========================================================================

        N_start = CInt(((Trace.StrtTime - Seisgram.StrtTime) / Wavelet.SampIntv) + 1)
        N_end = CInt(((Trace.EndTime - Seisgram.StrtTime) / Wavelet.SampIntv) + 1)
        ' The end is clamped to the samples that exist.
        If N_end > NumPts Then
            N_end = NumPts
        End If

        ' Pixels per sample step, so the last sample reaches the bottom of the client area.
        TimeInterv = YAxisLen / (N_end - N_start)

        ' ====================================================================================
        '            Draw traces as wiggle or variable area traces
        ' ====================================================================================

        For TraceNo = 1 To nTraces
            g_X = s_X + (FullScaleDefl * (Seisgram.Amp(N_start) / MaxAmp))
            g_Y = s_Y
            LineNum = 0
            For j = (N_start + 1) To N_end
                LineNum = LineNum + 1
                Pt_X = s_X + (FullScaleDefl * (Seisgram.Amp(j) / MaxAmp))
                Pt_Y = s_Y + (LineNum * TimeInterv)
                Gr.DrawLine(TrPen, g_X, g_Y, Pt_X, Pt_Y)
                ' For variable area, each segment that swings right of the baseline also gets a
                ' thicker line back to the baseline at the new depth, which shades the positive
                ' lobes.
                If WiggleTrace = False Then
                    If Pt_X > s_X Then   ' Fill variable area
                        Gr.DrawLine(AreaPen, g_X, g_Y, s_X, Pt_Y)
                    End If
                End If
                g_X = Pt_X
                g_Y = Pt_Y
            Next j
            s_X = s_X + TraceInterval
        Next TraceNo

        ' DrawTimeLines also truncates the Trace times, as a side effect.
        DrawTimeLines(Gr)  ' Draw light gray timelines - see DrawTimeLines procedure for details

        Gr.Dispose()
        TrPen.Dispose()
        AreaPen.Dispose()
    End Sub
    ''' <summary>
    ''' Draws a vertical time axis on the form beside DrawPic: "R" puts it to the right and "L" to
    ''' the left. Any other value draws nothing. Minor ticks fall every 2 ms and labelled ticks
    ''' every 10 ms.
    ''' </summary>
    Private Sub DrawRecTimeAxis(ByRef Side As String, ByRef DrawPic As PictureBox)

        ' ********************************************************************
        '                      Draw Time Axis
        ' ********************************************************************

        Dim Tstr As String
        Dim TrPen As New Pen(Color.Black, 1.0!)
        Dim n As Integer
        Dim ScaleFctr As Single
        Dim strT As String
        Dim Gr As System.Drawing.Graphics
        Dim Xt, Yt, Strt_X, Tick_Y As Single
        Dim Rec_Len As Integer
        Dim Leng As Short = TicLen
        Dim TimeTicks As Integer
        Dim sizeString As SizeF
        Dim offsetX, offsetY As Single
        Dim fntTimeNumbers As New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold)
        Dim fntTimeTitle As New Font("Microsoft Sans Serif", 10.0!, FontStyle.Bold)

        ' -------- Set up drawing surface for drawing record time axis  --------

        Gr = Me.CreateGraphics

        ' ===============================================================
        '             Compute record length and number of points
        ' ===============================================================

        ' The times chosen for the section, truncated to whole ms
        Trace.StrtTime = Int(Trace.StrtTime)
        Trace.EndTime = Int(Trace.EndTime)

        Trace.RecLen = Trace.EndTime - Trace.StrtTime
        Rec_Len = CInt(Trace.RecLen)


        ' ---- Compute the vertical scaling factors for the plot ----
        '      Length of the Y axis vs length of the time axis
        ScaleFctr = (DrawPic.ClientSize.Height / Rec_Len)

        ' ----- Find init time and end time based on 10ms increments -----
        If Trace.StrtTime Mod 10 = 0 Then
            Strt_T = Trace.StrtTime
        Else
            ' Rounds up to the next 10 ms. For example, 123 becomes 130.
            Strt_T = (Int(Trace.StrtTime / 10) + 1) * 10
        End If

        If Trace.StrtTime Mod 10 = 0 Then
            End_T = Trace.EndTime
        Else
            End_T = Int(Trace.EndTime / 10) * 10
        End If

        ' ---- Compute number of time ticks based on 10-ms increments ----
        TimeTicks = CInt((End_T - Strt_T) / 10)
        Tstr = "Reflection Record Time (ms)"  ' Title of the time axis


        If Side = "R" Then
            Xt = DrawPic.Left + DrawPic.Width + (Leng / 2)
            Yt = DrawPic.Top + ((DrawPic.Height - DrawPic.ClientSize.Height) / 2)
            Gr.DrawLine(TrPen, Xt, Yt, Xt, Yt + DrawPic.ClientSize.Height)
            Strt_X = Xt
            Tick_Y = Yt


            ' Minor ticks fall on even times. An odd start moves the first one down 1 ms and
            ' shortens the count so the last tick stays inside the axis. For example, a start of
            ' 101 puts the first tick at 102.
            If Trace.StrtTime Mod 2 Then
                Yt = Yt + ScaleFctr  ' Special case for odd StrtT
                Rec_Len = Rec_Len - 1
            End If

            For n = 0 To Rec_Len Step 2
                Tick_Y = Yt + (n * ScaleFctr)
                Gr.DrawLine(TrPen, Strt_X, Tick_Y, Strt_X + (Leng * 0.5!), Tick_Y)
            Next


            ' Labels are placed from the unshifted top, so they land exactly on multiples of 10
            ' ms.
            Yt = DrawPic.Top + ((DrawPic.Height - DrawPic.ClientSize.Height) / 2)

            ' The loop runs one past Rec_Len so the end time is still labelled after an odd start
            ' has shortened Rec_Len.
            For n = 0 To Rec_Len + 1
                If (Trace.StrtTime + n) Mod 10 = 0 Then
                    Tick_Y = Yt + (n * ScaleFctr)
                    Gr.DrawLine(TrPen, Strt_X, Tick_Y, Strt_X + Leng, Tick_Y)
                    strT = (Trace.StrtTime + n).ToString("####0.0")
                    sizeString = Gr.MeasureString(strT, fntTimeNumbers)
                    offsetX = Strt_X + (1.5 * Leng)
                    offsetY = Tick_Y - (sizeString.Height / 2)
                    Gr.DrawString(strT, fntTimeNumbers, New SolidBrush(Color.Black), offsetX, offsetY)
                End If
            Next n

            ' ********** Draw time axis string ***********
            Dim NumWidth As Single = sizeString.Width
            ' The title is placed beside the widest time label; the factor 1.75 was
            ' chosen to suit the font size.
            sizeString = Gr.MeasureString(Tstr, fntTimeTitle)
            ' The rotated title's height runs horizontally, and the width of the last label
            ' measured sets its distance from the axis. If no label was drawn in range, that width
            ' is 0.
            Strt_X = DrawPic.Left + DrawPic.Width + (2 * Leng) + NumWidth + (sizeString.Height * 1.75)
            ' After a 90-degree rotation the text runs downward, so half its width above centre
            ' puts it midway down the box.
            Yt = DrawPic.Top + ((DrawPic.Height - sizeString.Width) / 2)
            Gr.TranslateTransform(Strt_X, Yt)
            Gr.RotateTransform(90)
            Gr.DrawString(Tstr, fntTimeTitle, New SolidBrush(Color.Black), 0, 0)
        ElseIf Side = "L" Then
            Xt = DrawPic.Left - (Leng / 2)
            Yt = DrawPic.Top + ((DrawPic.Height - DrawPic.ClientSize.Height) / 2)
            Gr.DrawLine(TrPen, Xt, Yt, Xt, Yt + DrawPic.ClientSize.Height)
            Strt_X = Xt
            Tick_Y = Yt

            If Trace.StrtTime Mod 2 Then
                Yt = Yt + ScaleFctr  ' Special case for odd StrtT
                Rec_Len = Rec_Len - 1
            End If

            For n = 0 To Rec_Len Step 2
                Tick_Y = Yt + (n * ScaleFctr)
                Gr.DrawLine(TrPen, Strt_X, Tick_Y, Strt_X - (Leng * 0.5!), Tick_Y)
            Next

            Yt = DrawPic.Top + ((DrawPic.Height - DrawPic.ClientSize.Height) / 2)

            For n = 0 To Rec_Len + 1
                If (Trace.StrtTime + n) Mod 10 = 0 Then
                    Tick_Y = Yt + (n * ScaleFctr)
                    Gr.DrawLine(TrPen, Strt_X, Tick_Y, Strt_X - Leng, Tick_Y)
                    strT = (Trace.StrtTime + n).ToString("####0.0")
                    sizeString = Gr.MeasureString(strT, fntTimeNumbers)
                    offsetX = Strt_X - (1.5 * Leng) - sizeString.Width
                    offsetY = Tick_Y - (sizeString.Height / 2)
                    Gr.DrawString(strT, fntTimeNumbers, New SolidBrush(Color.Black), offsetX, offsetY)
                End If
            Next n

            ' ********** Draw time axis string ***********
            Dim NumWidth As Single = sizeString.Width
            ' The title is placed beside the widest time label; the factor 1.5 was
            ' chosen to suit the font size.
            sizeString = Gr.MeasureString(Tstr, fntTimeTitle)
            Strt_X = DrawPic.Left - Leng - NumWidth - (sizeString.Height * 1.5)  'just the negation of the above line when facing other direction
            ' At 270 degrees the text runs upward from its origin, so the origin sits half the
            ' text width below the centre.
            Yt = DrawPic.Top + ((DrawPic.Height + sizeString.Width) / 2)
            Gr.TranslateTransform(Strt_X, Yt)
            Gr.RotateTransform(270)
            Gr.DrawString(Tstr, fntTimeTitle, New SolidBrush(Color.Black), 0, 0)

        End If
        Gr.Dispose()

    End Sub
    ''' <summary>
    ''' Layer(i).RT2way is the two-way time to the bottom of layer i. Layer(nFaces + 1) holds the
    ''' half-space below the last interface, so Layer must reach that index.
    ''' </summary>
    Private Sub DrawGeoColumn()

        ' ********************************************************************
        '             Draw Geologic Column on 1D plot
        ' ********************************************************************

        Dim findex As Integer
        Dim i As Integer
        Dim Gr As System.Drawing.Graphics
        Dim YAxisLen, Yend, Ystart, Dy As Single
        Dim Xstart, Xend As Single
        Dim SizeLith As SizeF, L_x, L_y As Single

        Dim fntColLabelFont As New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold)

        ' ==============================================================================
        '                  Set up drawing surface
        ' ==============================================================================

        Gr = GetGraphicsObject(picGeoSec)
        YAxisLen = picGeoSec.ClientRectangle.Height

        Xstart = 0
        Xend = picGeoSec.ClientRectangle.Width
        Gr.Clear(picGeoSec.BackColor)

        ' ==============================================================================
        '                 Draw the layers of the column
        ' ==============================================================================

        findex = 0

        For i = 1 To nFaces
            ' Layers ending above the start time are not drawn, but findex still counts them.
            If Layer(i).RT2way >= Trace.StrtTime Then
                If i = 1 Then
                    Ystart = 0

                    ' The bottom of layer 1 is placed at the fraction of the column height given by
                    ' its two-way time below the start time divided by the record length.
                    Yend = YAxisLen * (Layer(i).RT2way - Trace.StrtTime) / Trace.RecLen

                    ' If the layer bottom is below the column, it is drawn to the bottom edge of the column.
                    If Yend > picGeoSec.ClientRectangle.Height Then
                        Yend = picGeoSec.ClientRectangle.Height
                    End If
                    Dy = Yend - Ystart

                    ' Draw a rectangle which forms the "layer" of the model

                    ' To give rock appearance, alternate fill color
                    If i Mod 2 = 0 Then  ' Modulus Operator returns 0 for even layers
                        Gr.FillRectangle(New System.Drawing.SolidBrush(Color.LightCyan), Xstart, Ystart, Xend, Dy)
                    Else
                        Gr.FillRectangle(New System.Drawing.SolidBrush(Color.LightGreen), Xstart, Ystart, Xend, Dy)
                    End If

                    ' ---------- Label Layer Lithology on Column --------------
                    SizeLith = Gr.MeasureString(Layer(i).Lith, fntColLabelFont)
                    L_x = ((Xend - SizeLith.Width) / 2)
                    L_y = ((Ystart + Yend) / 2) - (SizeLith.Height / 2)
                    Gr.DrawString(Layer(i).Lith, fntColLabelFont, New SolidBrush(Color.Black), L_x, L_y)


                ElseIf Not Layer(i).RT2way = Layer(i - 1).RT2way Then  ' IMPORTANT: Put this line in for versions 1.0 and later

                    ' The top and bottom of the layer are placed at the fractions of the column height given
                    ' by the two-way times of the layer above and of this layer.
                    Ystart = YAxisLen * (Layer(i - 1).RT2way - Trace.StrtTime) / Trace.RecLen
                    Yend = YAxisLen * (Layer(i).RT2way - Trace.StrtTime) / Trace.RecLen

                    ' If the layer bottom is below the column, it is drawn to the bottom edge of the column.
                    If Yend > picGeoSec.ClientRectangle.Height Then
                        Yend = picGeoSec.ClientRectangle.Height
                    End If

                    ' Compute height of rectangle and draw it.
                    Dy = Yend - Ystart

                    ' To give rock appearance, alternate fill color
                    If i Mod 2 = 0 Then  ' Modulus Operator returns 0 for even layers
                        Gr.FillRectangle(New System.Drawing.SolidBrush(Color.LightCyan), Xstart, Ystart, Xend, Dy)
                    Else
                        Gr.FillRectangle(New System.Drawing.SolidBrush(Color.LightGreen), Xstart, Ystart, Xend, Dy)
                    End If

                    ' ------ Label Layer on Column ----- 
                    SizeLith = Gr.MeasureString(Layer(i).Lith, fntColLabelFont)
                    ' The name is shown only when the layer is at least three quarters of a text
                    ' line tall, so thin layers stay unlabelled.
                    If Yend - Ystart >= SizeLith.Height * 0.75 Then
                        L_x = ((Xend - SizeLith.Width) / 2)
                        L_y = ((Ystart + Yend) / 2) - (SizeLith.Height / 2)
                        Gr.DrawString(Layer(i).Lith, fntColLabelFont, New SolidBrush(Color.Black), L_x, L_y)
                    End If
                End If
            End If
            ' Stop once a layer reaches the bottom of the column, where Yend is clamped. It is
            ' not counted, so no half-space is drawn below the column.
            If Yend >= picGeoSec.ClientRectangle.Height Then Exit For
            findex = findex + 1
        Next

        ' If all layers were drawn, draw the half-space below the last layer to the bottom of the picture box
        If findex = nFaces Then
            Ystart = YAxisLen * (Layer(nFaces).RT2way - Trace.StrtTime) / Trace.RecLen
            Yend = picGeoSec.ClientRectangle.Height
            Dy = Yend - Ystart
            Gr.FillRectangle(New System.Drawing.SolidBrush(Color.Brown), Xstart, Ystart, Xend, Dy)


            ' ------ Label Layer on Column ----- 
            SizeLith = Gr.MeasureString(Layer(nFaces + 1).Lith, fntColLabelFont)
            L_x = ((Xend - SizeLith.Width) / 2)
            L_y = ((Ystart + Yend) / 2) - (SizeLith.Height / 2)
            Gr.DrawString(Layer(nFaces + 1).Lith, fntColLabelFont, New SolidBrush(Color.White), L_x, L_y)


        End If

        Gr.Dispose()
        fntColLabelFont.Dispose()

    End Sub
    ''' <summary>
    ''' Interpolates the interface depths at each trace, converts them to two-way times, builds
    ''' fixed-gain traces in SynTraces, applies the chosen gain, then draws.
    ''' </summary>
    Private Sub Plot2DSynSection()

        ' ********************************************************************
        '        Plot 2D Synthetic Seismic Section - all traces
        ' ********************************************************************

        Dim i, j, k As Integer
        Dim OneWayTime As Single
        Dim GeoSecDepth(,) As Single
        Dim L_Thickness As Single
        Dim XDist, DistanceInterval As Single
        Dim TWT() As Single
        Dim RC() As Single
        Dim SynTraceOut(), SynTrace() As Single   ' Holds output of PGC_Function and AGC_Function - SynTrace holds individual single trace
        Dim NumTraces As Integer
        Dim xlocla, xloclb, depa, depb, len, slop, dep As Single

        NumTraces = nTraces

        ' -------- Compute horizontal distances between traces ------------

        DistanceInterval = Sec.Tdist / NumTraces
        XDist = DistanceInterval / 2.0!
        ' This is indexed as (interface, trace).
        ReDim GeoSecDepth(Sec.Layers, NumTraces + 1)   'Geosection is layers by traces

        ' --------------------------------------------------------------------
        '    Interpolate the depth of each layer at each trace location at the 
        '       x location denoted by xdist using the geosection
        ' --------------------------------------------------------------------

        For i = 1 To NumTraces   ' Go through geosection array beginning at trace 1 (i)
            ' The interpolation below reads stations k and k + 1, so k must leave a station after
            ' it.
            Call FindNearestGeosectionDepths(XDist, k)   ' Returns in k the geosection station nearest XDist
            ' Only the Sec.Layers - 1 interfaces have depths. The last layer has no bottom.
            For j = 1 To Sec.Layers - 1
                ' If the depths of the interface at the two neighbouring stations are equal, use that depth;
                ' otherwise interpolate linearly between the stations.

                If Sec.Dep(j, k) = Sec.Dep(j, k + 1) Then
                    GeoSecDepth(j, i) = Sec.Dep(j, k)
                ElseIf Sec.Dep(j, k) <> Sec.Dep(j, k + 1) Then   ' If the depths are different
                    xlocla = Sec.Dist(k)
                    xloclb = Sec.Dist(k + 1)
                    depa = Sec.Dep(j, k)
                    depb = Sec.Dep(j, k + 1)
                    len = xloclb - xlocla
                    dep = depb - depa
                    slop = dep / len
                    ' L_Thickness is the slope times (xa - X), so subtracting it gives Dep(k) +
                    ' slope*(X - xa), a straight line between the two stations. For example,
                    ' depths 100 at x 0 and 200 at x 500 give 150 at x 250.
                    L_Thickness = slop * (xlocla - XDist)
                    GeoSecDepth(j, i) = Sec.Dep(j, k) - L_Thickness
                End If
            Next
            XDist = XDist + DistanceInterval
        Next

        ' ============================================================================
        '                 Compute reflection coefficients and 2-way times at each
        '                             depth and trace location
        ' ============================================================================

        For i = 1 To NumTraces

            ReDim TWT(Sec.Layers)
            OneWayTime = 0

            L_Thickness = GeoSecDepth(1, i)
            ' The thickness over velocity is in seconds and the factor 1000 turns it into ms. For
            ' example, 300 over 1500 gives 0.2 s, which is 200 ms one-way.
            TWT(1) = ((L_Thickness / Sec.Vel(1)) * 1000.0!)
            ' TWT(j) first holds the interval one-way time. It is then replaced by twice the
            ' running sum, so it ends up as the cumulative two-way time to interface j.
            OneWayTime = OneWayTime + TWT(1)  ' Accumulate one-way time for each depth
            TWT(1) = OneWayTime * 2.0!  ' Two way time
            For j = 2 To Sec.Layers - 1
                L_Thickness = GeoSecDepth(j, i) - GeoSecDepth(j - 1, i)
                TWT(j) = ((L_Thickness / Sec.Vel(j)) * 1000.0!)
                OneWayTime = OneWayTime + TWT(j)
                TWT(j) = OneWayTime * 2.0!
            Next


            ReDim RC(Sec.Layers)
            ' The coefficients depend only on the interface, not on the trace position, so every
            ' trace uses the same set. Only the times vary along the section.
            If SignalAttenuate = True Then
                For j = 1 To Sec.Layers - 1
                    RC(j) = Sec.Rattn(j)   ' This rc represents the attenuated rc
                Next
            ElseIf SignalAttenuate = False Then
                For j = 1 To Sec.Layers - 1
                    RC(j) = Sec.R(j)   ' This rc represents unattenuated rc
                Next
            End If
            ' This adds into SynTraces column i, which relies on the ReDim in cmdDrawTraces_Click
            ' having zeroed it.
            ComputeFixedGainSeismogram(i, (Sec.Layers - 1), RC, TWT)   ' Adds the fixed gain seismogram of trace i to SynTraces

        Next

        ' Calls procedures to draw the synthetic seismic section in the picture box
        ' with the selected gain.
        '*********************************************************************
        Select Case Seisgram.Gaintype

            Case 1   ' Fixed or constant gain
                DrawSyntheticSeismogram(picSynSection)

            Case 2, 3   ' Peak or segmented gain correction
                For i = 1 To NumTraces

                    ' Fresh zeroed arrays for each trace, sized like a column of SynTraces.
                    ReDim SynTraceOut(Trace.NumPts + 1), SynTrace(Trace.NumPts + 1)
                    ' Copy the fixed gain trace into a single trace array for the gain function
                    For k = 1 To Trace.NumPts
                        SynTrace(k) = SynTraces(k, i)
                    Next

                    If Seisgram.Gaintype = 2 Then PGC_Function(SynTraceOut, SynTrace) Else SGC_Function(SynTraceOut, SynTrace)

                    ' A nonzero ChkErr after the gain call ends the plot here without drawing, and
                    ' it is reset to 0 for the next attempt.
                    If ChkErr Then
                        ChkErr = 0
                        Exit Sub
                    End If

                    ' Set the gained trace back into the trace array for drawing
                    For k = 1 To Trace.NumPts
                        SynTraces(k, i) = SynTraceOut(k)
                    Next

                Next
                DrawSyntheticSeismogram(picSynSection)

            Case 4   ' Automatic gain control
                For i = 1 To NumTraces

                    ReDim SynTraceOut(Trace.NumPts + 1), SynTrace(Trace.NumPts + 1)
                    ' Copy the fixed gain trace into a single trace array for the gain function
                    For k = 1 To Trace.NumPts
                        SynTrace(k) = SynTraces(k, i)
                    Next

                    AGC_Function(SynTraceOut, SynTrace)

                    If ChkErr Then
                        ChkErr = 0
                        Exit Sub
                    End If

                    ' Set the gained trace back into the trace array for drawing
                    For k = 1 To Trace.NumPts
                        SynTraces(k, i) = SynTraceOut(k)
                    Next
                Next
                DrawSyntheticSeismogram(picSynSection)
        End Select
        '************************************************************************

    End Sub
    ''' <summary>
    ''' Builds one fixed-gain trace by superposition. Each interface drops a copy of the wavelet,
    ''' scaled by its reflection coefficient, starting at the sample of its two-way time. Column
    ''' nCol of SynTraces is added to, never cleared here.
    ''' </summary>
    Private Sub ComputeFixedGainSeismogram(ByRef nCol As Integer, ByRef N1 As Integer, ByRef RC() As Single, ByRef TT2way() As Single)

        ' ************************************************************************************
        '    ComputeFixedGainSeismogram compiles the fixed gain seismogram of one trace.
        '  Each trace is saved in 1 column of the array SynTraces()
        '  to plot the synthetic seismic section using fixed or constant gain.
        ' ************************************************************************************

        Dim NN() As Integer
        Dim i, j, k As Integer

        ReDim NN(N1 + 1)
        For i = 1 To N1
            ' Converts two-way time to a 1-based sample index. For example, 100 ms at SampIntv 2
            ' gives sample 51.
            NN(i) = CInt((TT2way(i) / Wavelet.SampIntv) + 1)
        Next

        For i = 1 To N1
            For j = 1 To Wavelet.NumPts
                k = NN(i) - 1 + j
                ' The limit is the same expression as Trace.NumPts, so k never passes the last row
                ' of SynTraces. For example, EndTime 500 and SampIntv 2 give a limit of 251. Exit
                ' For ends only this interface's wavelet; the later interfaces are still added.
                If k > (Trace.EndTime / Wavelet.SampIntv + 1) Then Exit For
                SynTraces(k, nCol) = (RC(i) * Wavelet.AmpFC(j)) + SynTraces(k, nCol)
            Next
        Next

        Exit Sub
    End Sub
    ''' <summary>
    ''' Scales and draws every column of SynTraces into DrawPic. When GeoSec is set, it also draws
    ''' the interfaces in brown.
    ''' </summary>
    Private Sub DrawSyntheticSeismogram(ByRef DrawPic As PictureBox)


        ' ********************************************************************
        '              Draw Synthetic Seismic Section
        ' ********************************************************************

        ' -------------------------------------------------------------------------------------
        '   Purpose:    Computes scaling factors and draws the synthetic seismic section
        '               in a picture box so it can be viewed, optionally with the
        '               geologic section drawn over it.
        ' -------------------------------------------------------------------------------------

        Dim nTr, j, i As Integer
        Dim FullScaleDefl, YAxisLen, Base_X, Strt_Y As Single
        Dim FullScaleAmp As Single
        Dim ni As Integer
        Dim TimeInterv, TraceWidth As Single
        Dim N_start, N_end As Integer
        Dim g_X, g_Y, s_X, s_Y As Single
        Dim LineNumber As Integer
        Dim Gr As System.Drawing.Graphics
        Dim TrPen As New System.Drawing.Pen(Color.Black, 1.0!)
        Dim AreaPen As New System.Drawing.Pen(Color.Black, 2.0!)

        ' ============================================================================================
        '                    Set up drawing surface for drawing data
        ' ============================================================================================

        Gr = GetGraphicsObject(DrawPic)

        nTr = nTraces  ' this establishes the # of traces you are working with
        ni = Trace.NumPts

        ' ----------- Find maximum and minimum amplitudes -----------
        '              (autoscale based on max amplitude) 

        MaxAmp = -1000000
        MinAmp = 10000000

        ' A single scale is taken over all traces, so relative amplitudes between traces are kept.
        ' After a gain pass it is the gained values that are scanned.
        For j = 1 To nTr
            For i = 1 To ni
                If SynTraces(i, j) >= MaxAmp Then
                    MaxAmp = SynTraces(i, j)
                End If
                If SynTraces(i, j) < MinAmp Then
                    MinAmp = SynTraces(i, j)
                End If
            Next i
        Next j
        ' The scale is made symmetric about zero. For example, a max of 0.3 and a min of -0.5 give
        ' MaxAmp 0.5 and MinAmp -0.5.
        If MaxAmp >= Math.Abs(MinAmp) Then
            FullScaleAmp = MaxAmp
        ElseIf Math.Abs(MinAmp) >= MaxAmp Then
            FullScaleAmp = Math.Abs(MinAmp)
        End If

        MaxAmp = FullScaleAmp
        MinAmp = -FullScaleAmp

        ' ==========================================================================
        '             Compute the horizontal scaling factors for the plot 
        ' ==========================================================================

        TraceWidth = (DrawPic.ClientSize.Width / nTraces)
        ' A full-scale sample deflects half a trace width, so the largest peaks just reach the
        ' neighbouring trace's baseline.
        FullScaleDefl = TraceWidth / 2
        YAxisLen = DrawPic.ClientSize.Height

        ' ===========================================================================
        '             Compute the vertical scaling factors for the plot 
        ' ===========================================================================

        N_start = CInt((Trace.StrtTime / Wavelet.SampIntv) + 1)
        N_end = CInt((Trace.EndTime / Wavelet.SampIntv) + 1)
        If N_end > ni Then
            N_end = ni
        End If

        ' Pixels per sample step, so that sample N_end lands on the bottom edge.
        TimeInterv = YAxisLen / (N_end - N_start)
        Base_X = TraceWidth / 2
        Strt_Y = 0

        ' ====================================================================================
        '            Draw traces 
        ' ====================================================================================

        For j = 1 To nTr   ' Do this for each trace along the seismic section
            g_X = Base_X + (FullScaleDefl * (SynTraces(N_start, j) / MaxAmp))
            g_Y = Strt_Y
            LineNumber = 0
            For i = (N_start + 1) To N_end
                LineNumber = LineNumber + 1
                s_X = Base_X + (FullScaleDefl * (SynTraces(i, j) / MaxAmp))
                s_Y = Strt_Y + (LineNumber * TimeInterv)
                Gr.DrawLine(TrPen, g_X, g_Y, s_X, s_Y)
                If WiggleTrace = False Then   ' Make variable area traces
                    If s_X > Base_X Then   ' Fill variable area
                        Gr.DrawLine(AreaPen, g_X, g_Y, Base_X, s_Y)
                    End If
                End If
                g_X = s_X
                g_Y = s_Y
            Next i
            Base_X = Base_X + TraceWidth
        Next j  ' Ends j loop after each trace is drawn


        ' ============================================================================================
        '     End Draw Traces 
        ' ============================================================================================
        ' ============================================================================================
        '          Draw Geologic Layers on Synthetic Section 
        ' ============================================================================================

        If GeoSec = True Then

            For i = 1 To Sec.Faces

                g_X = 0
                ' The first station is always drawn at the left edge, whatever Sec.Dist(1) holds.
                ' Overlay positions use picSynSection, not DrawPic.
                g_Y = picSynSection.ClientSize.Height * (Sec.RT2way(i, 1) - Trace.StrtTime) / Trace.RecLen
                For j = 2 To Sec.DistPts
                    ' x is the fraction of the total section distance, and y is the fraction of
                    ' the record below the start time.
                    s_X = picSynSection.ClientSize.Width * (Sec.Dist(j) / Sec.Tdist)
                    s_Y = picSynSection.ClientSize.Height * (Sec.RT2way(i, j) - Trace.StrtTime) / Trace.RecLen
                    Gr.DrawLine(New System.Drawing.Pen(Color.Brown, 2.0!), g_X, g_Y, s_X, s_Y)
                    g_X = s_X
                    g_Y = s_Y
                Next j
            Next i

        End If

        DrawTimeLines(Gr)  ' Draw light gray timelines - see DrawTimeLines procedure for details

        TrPen.Dispose()
        AreaPen.Dispose()
        Gr.Dispose()

    End Sub
    Private Sub DrawDistanceAxis()
        Dim xdst As Single
        Dim strX As String
        Dim Xinterv As Single
        Dim i As Integer
        Dim Xi, Xi_X, Xi_Y As Single
        Dim Gr As System.Drawing.Graphics
        ' Ten distance intervals give 11 labelled ticks.
        Dim Nints As Integer = 10
        Dim TrPen As New Pen(Color.Black, 1.0!)
        Dim TickHt As Short = TicLen
        Dim sizeString As SizeF
        Dim offsetX, offsetY As Single
        Dim fntDistNumbers As New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold)
        Dim fntDistTitle As New Font("Microsoft Sans Serif", 10.0!, FontStyle.Bold)

        ' -------- Set up drawing surface for drawing distance axis  -------- 
        ' and draw horizontal axis and labels

        Gr = Me.CreateGraphics
        Xi_X = picSynSection.Left + ((picSynSection.Width - picSynSection.ClientSize.Width) / 2)
        Xi_Y = picSynSection.Top + picSynSection.Height + (TickHt / 2)
        Gr.DrawLine(TrPen, Xi_X, Xi_Y, Xi_X + picSynSection.ClientSize.Width, Xi_Y)

        ' For example, Tdist 1000 gives a label every 100.0 units and a spacing of one tenth of
        ' the client width.
        Xinterv = Sec.Tdist / Nints
        Dim IntvWidth As Single = (picSynSection.ClientSize.Width / Nints)

        For i = 0 To Nints
            xdst = i * Xinterv
            strX = xdst.ToString("#####0.0")
            Xi = Xi_X + (i * IntvWidth)
            Gr.DrawLine(TrPen, Xi, Xi_Y, Xi, Xi_Y + TickHt)
            sizeString = Gr.MeasureString(strX, fntDistNumbers)
            offsetX = Xi - (sizeString.Width / 2)
            offsetY = Xi_Y + (sizeString.Height * 0.35) + TickHt
            Gr.DrawString(strX, fntDistNumbers, New SolidBrush(Color.Black), offsetX, offsetY)
        Next

        If Units = "E" Then
            xTitle = "Distance (ft)"
        ElseIf Units = "M" Then
            xTitle = "Distance (m)"
        End If
        ' xTitle is kept in a field because PrntDistanceAxis prints it, so the printed title is
        ' whatever the last screen distance axis set. If Units is neither "E" nor "M", the
        ' previous title, or an empty one, is kept.
        sizeString = Gr.MeasureString(xTitle, fntDistTitle)
        offsetX = Xi_X + ((picSynSection.ClientSize.Width - sizeString.Width) / 2)
        offsetY = Xi_Y + (2 * sizeString.Height)
        Gr.DrawString(xTitle, fntDistTitle, New SolidBrush(Color.Black), offsetX, offsetY)

        TrPen.Dispose()
        Gr.Dispose()
        fntDistNumbers.Dispose()
        fntDistTitle.Dispose()
    End Sub
    ''' <summary>
    ''' All coordinates are in inches, since PrntSyntheticSection sets PageUnit to Inch. Tick
    ''' lengths and pen widths are therefore fractions of an inch.
    ''' </summary>
    Private Sub PrntRecTimeAxis(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' ********************************************************************
        '                 Print Record Time Axis
        ' ********************************************************************

    Const TickHt As Single = 0.05
    Dim n As Integer
    Dim TimeInterv As Single
    Dim Rec_Len As Integer
    Dim Xt, Yt As Single
    Dim strT As String
    Dim NumWidth As Single
    Dim SizeTime As SizeF
    Dim StrtX, StrtY, Strt_Y As Single
    Dim TrTime As Single
    Dim fntTime As New Font("Arial", 10.0!, FontStyle.Bold)
    Dim fntR_Time_Numbers As New Font("Arial", 8.0!, FontStyle.Regular)
    Dim TrPen As New Pen(Color.Black, 0.01)

    ' ==========================================================================
    '             Compute the vertical scaling factors for the plot 
    ' ==========================================================================

    TimeInterv = yAxisIN / Trace.RecLen

    ' ==========================================================================
    '              Draw vertical time axis on the right margin
    ' ==========================================================================

    Rec_Len = CInt(Trace.RecLen)
    Yt = PrntStrt_Y  ' PrntStrt_Y is the top of the Y axis
    If Trace.StrtTime Mod 2 Then
        Yt = PrntStrt_Y + TimeInterv
        Rec_Len = Rec_Len - 1
    End If

    Xt = PrntStrt_X + xAxisIN
    Strt_Y = PrntStrt_Y
    e.Graphics.DrawLine(TrPen, Xt, Strt_Y, Xt, Strt_Y + yAxisIN)

    For n = 0 To Rec_Len Step 2
        Strt_Y = Yt + (n * TimeInterv)
        e.Graphics.DrawLine(TrPen, Xt, Strt_Y, Xt + TickHt, Strt_Y)
    Next

    ' Labels are placed from the unshifted top, up to the end time, as on the left axis.
    Yt = PrntStrt_Y
    For n = 0 To Rec_Len + 1
        If (Trace.StrtTime + n) Mod 10 = 0 Then
            Strt_Y = Yt + (n * TimeInterv)
            StrtX = Xt + (1.5 * TickHt)
            e.Graphics.DrawLine(TrPen, Xt, Strt_Y, StrtX, Strt_Y)
            ' No grid line is drawn at the top edge, since the box border is already there.
            If (n > 0 And n < Rec_Len + 1) Then
                e.Graphics.DrawLine(New Pen(Color.LightGray, 0.01), PrntStrt_X, Strt_Y, PrntStrt_X + xAxisIN, Strt_Y) ' Draw grid line
            End If
            TrTime = Trace.StrtTime + n
            strT = TrTime.ToString("####0.0")
            SizeTime = e.Graphics.MeasureString(strT, fntR_Time_Numbers)
            StrtX = Xt + (2 * TickHt)
            StrtY = Strt_Y - (SizeTime.Height / 2)
            e.Graphics.DrawString(strT, fntR_Time_Numbers, New SolidBrush(Color.Black), StrtX, StrtY)
        End If
    Next n

    ' =======================================================================
    '                    Draw time axis string 
    ' =======================================================================

    strT = "Time (ms)"
    NumWidth = SizeTime.Width  ' width of the time labels
    SizeTime = e.Graphics.MeasureString(strT, fntTime)
    StrtX = PrntStrt_X + xAxisIN + TickHt + NumWidth + (SizeTime.Height * 1.5)
    StrtY = PrntStrt_Y + ((yAxisIN - SizeTime.Width) / 2)
    e.Graphics.TranslateTransform(StrtX, StrtY)
    e.Graphics.RotateTransform(90)
    e.Graphics.DrawString(strT, fntTime, New SolidBrush(Color.Black), 0, 0)
    e.Graphics.ResetTransform()

    ' =======================================================================
    '             Draw vertical time axis on left margin 
    ' =======================================================================

    Yt = PrntStrt_Y
    Rec_Len = CInt(Trace.RecLen)

    If Trace.StrtTime Mod 2 Then
        Yt = PrntStrt_Y + TimeInterv
        Rec_Len = Rec_Len - 1
    End If

    ' In 1D the left axis sits at the column's left edge, so the column lies between the axis and
    ' the traces. In 2D it sits at the section's edge.
    If ModelType = "1D" Then
        Xt = PrntColStrt_X
    End If

    If ModelType = "2D" Then
        Xt = PrntStrt_X
    End If

    For n = 0 To Rec_Len Step 2
        Strt_Y = Yt + (n * TimeInterv)
        e.Graphics.DrawLine(TrPen, Xt, Strt_Y, Xt - TickHt, Strt_Y)
    Next

    Yt = PrntStrt_Y
    For n = 0 To Rec_Len + 1
        If (Trace.StrtTime + n) Mod 10 = 0 Then
            Strt_Y = Yt + (n * TimeInterv)
            StrtX = Xt - (1.5 * TickHt)
            e.Graphics.DrawLine(TrPen, Xt, Strt_Y, StrtX, Strt_Y)
            TrTime = Trace.StrtTime + n
            ' Left-side labels are whole numbers, while the right side shows one decimal.
            strT = TrTime.ToString("####0")
            SizeTime = e.Graphics.MeasureString(strT, fntR_Time_Numbers)
            StrtX = Xt - (2 * TickHt) - SizeTime.Width
            StrtY = Strt_Y - (SizeTime.Height / 2)
            e.Graphics.DrawString(strT, fntR_Time_Numbers, New SolidBrush(Color.Black), StrtX, StrtY)
        End If
    Next n

    ' =======================================================================
    '                Draw vertical time axis string
    ' =======================================================================


    NumWidth = SizeTime.Width
    strT = "Time (ms)"
    SizeTime = e.Graphics.MeasureString(strT, fntTime)
    If ModelType = "1D" Then
        StrtX = PrntColStrt_X - TickHt - NumWidth - (SizeTime.Height * 1.5)
    End If
    If ModelType = "2D" Then
        StrtX = PrntStrt_X - TickHt - NumWidth - (SizeTime.Height * 1.5)
    End If

    StrtY = PrntStrt_Y + ((yAxisIN + SizeTime.Width) / 2)
    e.Graphics.TranslateTransform(StrtX, StrtY)
    e.Graphics.RotateTransform(270)
    e.Graphics.DrawString(strT, fntTime, New SolidBrush(Color.Black), 0, 0)
    e.Graphics.ResetTransform()

End Sub
    ''' <summary>
    ''' The layout is the same as DrawDistanceAxis, with 10 intervals and 11 labels, but in inches.
    ''' </summary>
    Private Sub PrntDistanceAxis(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' ********************************************************************
        '           Print Distance Axis
        ' ********************************************************************

        Const Nints As Integer = 10
        Const TickHt As Single = 0.05
        Dim i As Integer
        Dim xdst, Xinterv, Xi, Xi_X, Xi_Y As Single
        Dim strX As String
        Dim fntDistanceNumbers As Font
        Dim fntDistanceTitle As Font
        Dim TrPen As New Pen(Color.Black, 0.01)
        Dim sizeString As SizeF
        Dim offsetX, offsetY, IntvWidth As Single

        fntDistanceNumbers = New Font("Arial", 8.0!, FontStyle.Regular)   ' Selected to match screen view
        fntDistanceTitle = New Font("Arial", 10, FontStyle.Bold)   ' Selected to match screen view

        ' ====================================================================================
        '         Draw horizontal axis and labels
        ' ====================================================================================

        Xi_X = PrntStrt_X
        Xi_Y = PrntStrt_Y + yAxisIN
        e.Graphics.DrawLine(TrPen, Xi_X, Xi_Y, Xi_X + xAxisIN, Xi_Y)
        Xinterv = Sec.Tdist / Nints
        IntvWidth = (xAxisIN / Nints)

        For i = 0 To Nints
            xdst = i * Xinterv
            strX = xdst.ToString("#####0.0")
            Xi = Xi_X + (i * IntvWidth)
            e.Graphics.DrawLine(TrPen, Xi, Xi_Y, Xi, Xi_Y + TickHt)
            sizeString = e.Graphics.MeasureString(strX, fntDistanceNumbers)
            offsetX = Xi - (sizeString.Width / 2)
            offsetY = Xi_Y + TickHt + (sizeString.Height * 0.35)
            e.Graphics.DrawString(strX, fntDistanceNumbers, System.Drawing.Brushes.Black, offsetX, offsetY)
        Next

        sizeString = e.Graphics.MeasureString(xTitle, fntDistanceTitle)
        offsetX = Xi_X + ((xAxisIN - sizeString.Width) / 2)
        offsetY = Xi_Y + (2 * sizeString.Height)
        e.Graphics.DrawString(xTitle, fntDistanceTitle, System.Drawing.Brushes.Black, offsetX, offsetY)


    End Sub
    Private Sub PrntGeoSection(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' ***************************************************************************
        '           Print Geological Section on Synthetic Section
        ' ***************************************************************************

        Dim Pen_X, Pen_Y As Single
        Dim Pen_X1, Pen_Y1 As Single
        Dim i, j As Integer
        Dim TrPen As New Pen(Color.Brown, 0.01)

        ' ===================================================================================
        '             Draw geologic section on synthetic section
        ' ===================================================================================

        For i = 1 To Sec.Faces

            Pen_X = PrntStrt_X
            Pen_Y = PrntStrt_Y + yAxisIN * (Sec.RT2way(i, 1) - Trace.StrtTime) / Trace.RecLen

            For j = 2 To Sec.DistPts
                Pen_X1 = PrntStrt_X + xAxisIN * (Sec.Dist(j) / Sec.Tdist)
                Pen_Y1 = PrntStrt_Y + yAxisIN * (Sec.RT2way(i, j) - Trace.StrtTime) / Trace.RecLen
                e.Graphics.DrawLine(TrPen, Pen_X, Pen_Y, Pen_X1, Pen_Y1)
                Pen_X = Pen_X1
                Pen_Y = Pen_Y1
            Next
        Next


    End Sub
    ''' <summary>
    ''' Prints from the SynTraces and MaxAmp of the last screen draw. The shading uses the same thin
    ''' pen as the wiggle.
    ''' </summary>
    Private Sub Prnt2DSynSection(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' ********************************************************************
        '                 Print 2D Synthetic Section
        ' ********************************************************************

        Dim j, N_start, N_end As Integer
        Dim TimeInterv, FullScaleDefl, TraceInterval, Pen_X, Pen_Y, Pen_X1, Pen_Y1, Pen_X2, Pen_Y2 As Single
        Dim TrPen As New Pen(Color.Black, 0.01)
        Dim i, ndx As Integer

        ' ==========================================================================
        '             Compute the horizontal scaling factors for the plot 
        ' ==========================================================================

        TraceInterval = xAxisIN / nTraces
        FullScaleDefl = TraceInterval / 2

        ' ==========================================================================
        '             Compute the vertical scaling factors for the plot 
        ' ==========================================================================

        N_start = CInt((Trace.StrtTime / Wavelet.SampIntv) + 1)
        N_end = CInt((Trace.EndTime / Wavelet.SampIntv) + 1)
        If N_end > Trace.NumPts Then N_end = Trace.NumPts

        TimeInterv = yAxisIN / (N_end - N_start)
        Pen_X = PrntStrt_X + (TraceInterval / 2)
        Pen_Y = PrntStrt_Y


        ' ====================================================================================
        '            Draw each synthetic seismogram 
        ' ====================================================================================

        For j = 1 To nTraces

            Pen_X1 = Pen_X + (FullScaleDefl * (SynTraces(N_start, j) / MaxAmp))
            Pen_Y1 = Pen_Y
            ndx = 0

            For i = N_start + 1 To N_end
                ndx = ndx + 1
                Pen_X2 = Pen_X + (FullScaleDefl * (SynTraces(i, j) / MaxAmp))
                Pen_Y2 = Pen_Y + (ndx * TimeInterv)
                e.Graphics.DrawLine(TrPen, Pen_X1, Pen_Y1, Pen_X2, Pen_Y2)

                If WiggleTrace = False Then
                    If Pen_X2 > Pen_X Then   ' Fill variable area
                        e.Graphics.DrawLine(TrPen, Pen_X1, Pen_Y1, Pen_X, Pen_Y2)
                    End If
                End If

                Pen_X1 = Pen_X2
                Pen_Y1 = Pen_Y2
            Next i

            Pen_X = Pen_X + TraceInterval

        Next j  ' Ends j loop after each trace is drawn

    End Sub
    Private Sub PrntTraceNumbers(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' ********************************************************************
        '                     Print Trace Numbers
        ' ********************************************************************

        Dim i As Integer
        Dim trNumberStr As String
        Dim Strt_X, Num_X, Num_Y As Single
        Dim TickHt As Single
        Dim fntTraceNumber As New Font("Arial", 8.0!, FontStyle.Regular)  ' match
        Dim fntTrNumLabel As New Font("Arial", 10.0, FontStyle.Regular)
        Dim sizeString As SizeF
        Dim offsetX, offsetY As Single
        Dim NumberTitle As String = "Trace Number"
        Dim TrPen As New Pen(Color.Black, 0.01)

        ' ==========================================================================
        '               draw trace numbers above profile 
        ' ==========================================================================

        TickHt = 0.075
        With e.Graphics
            sizeString = .MeasureString(NumberTitle, fntTrNumLabel)
            offsetX = PrntStrt_X + ((xAxisIN - sizeString.Width) / 2)
            ' The title is set half an inch above the box, clear of the rotated trace numbers.
            offsetY = PrntStrt_Y - 0.5
            .DrawString(NumberTitle, fntTrNumLabel, System.Drawing.Brushes.Black, offsetX, offsetY)
        End With

        Dim TraceWidth As Single = (xAxisIN / nTraces)
        Strt_X = (PrntStrt_X + (TraceWidth / 2))
        Num_Y = PrntStrt_Y - (TickHt / 2)

        For i = 0 To nTraces - 1  ' Loop through the # of traces; draw every other trace # if
            ' # of traces is greater than 48, every fourth if greater than 96
            If nTraces <= 48 Then
                Num_X = (Strt_X + (i * TraceWidth))
                trNumberStr = (i + 1).ToString("#####")
            ElseIf nTraces > 48 And nTraces <= 96 Then
                If i Mod 2 = 0 Then
                    Num_X = (Strt_X + (i * TraceWidth))
                    trNumberStr = (i + 1).ToString("#####")
                End If
            ElseIf nTraces > 96 Then
                If i Mod 4 = 0 Then
                    Num_X = (Strt_X + (i * TraceWidth))
                    trNumberStr = (i + 1).ToString("#####")
                End If
            End If
            e.Graphics.DrawLine(TrPen, Num_X, Num_Y, Num_X, Num_Y - TickHt)
            sizeString = e.Graphics.MeasureString(trNumberStr, fntTraceNumber)
            offsetX = Num_X - (sizeString.Height * 0.5)
            offsetY = Num_Y - (1.5 * TickHt)
            e.Graphics.TranslateTransform(offsetX, offsetY)
            e.Graphics.RotateTransform(270)
            e.Graphics.DrawString(trNumberStr, fntTraceNumber, System.Drawing.Brushes.Black, 0, 0)
            e.Graphics.ResetTransform()

        Next

    End Sub
    ''' <summary>
    ''' Lays out one page in inches: title, box, time axes, trace numbers, traces, then the column
    ''' or overlay, and in 2D the distance axis.
    ''' </summary>
    Private Sub PrntSyntheticSection(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' ********************************************************************
        '                        Print Synthetic Section
        ' ********************************************************************

        Dim SizeTitle As SizeF
        Dim x, y, PgLeft, PgRight, PgTop, PgBottom, PgWidth, PgHeight As Single
        Dim SynSectionTitle As String
        Dim TrPen As New Pen(Color.Black, 0.01)

        Try
            ' =======================================================================================
            '   Set up the page
            ' =======================================================================================

            e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias  ' Smooth font lines
            ' From here on every coordinate and pen width is in inches.
            e.Graphics.PageUnit = Drawing.GraphicsUnit.Inch  ' Set graphics units

            With PrintDoc.DefaultPageSettings.Margins
                ' Margins are in hundredths of an inch. For example, 100 becomes 1.0.
                PgLeft = .Left / 100   ' .Left returns left margin in units of 1/100"
                PgRight = .Right / 100
                PgTop = .Top / 100
                PgBottom = .Bottom / 100
            End With

            ' PaperSize is always given portrait, so width and height are swapped for landscape.
            ' For example, 850 by 1100 becomes 11 by 8.5 before the margins are taken off.
            If PrintDoc.DefaultPageSettings.Landscape = False Then ' If paper portrait orientation         
                With PrintDoc.DefaultPageSettings.PaperSize   ' .PaperSize.Width(Height) returns paper size in 1/100 inch
                    PgWidth = (.Width / 100) - PgLeft - PgRight
                    PgHeight = (.Height / 100) - PgTop - PgBottom
                End With
            ElseIf PrintDoc.DefaultPageSettings.Landscape Then ' If paper landscape orientation
                With PrintDoc.DefaultPageSettings.PaperSize
                    PgWidth = (.Height / 100) - PgLeft - PgRight
                    PgHeight = (.Width / 100) - PgTop - PgBottom
                End With
            End If

            ' =======================================================================================
            '   Compute the size and position of the section
            ' =======================================================================================

            PrntStrt_Y = PgTop + 1.0!

            If ModelType = "1D" Then
                SynSectionTitle = "Synthetic Seismic Column"
                If PrintDoc.DefaultPageSettings.Landscape = True Then
                    ColWid = 1.0!
                    xAxisIN = 7.0!
                    yAxisIN = 5.0!
                Else
                    ColWid = 0.75!
                    ' For example, a portrait page 6.5 in wide leaves 6.5 - 0.75 - 1 = 4.75 in of
                    ' traces. With a 1 in left margin this centres the column at 1.5 in and the
                    ' traces at 2.25 in.
                    xAxisIN = PgWidth - ColWid - 1.0!
                    yAxisIN = 4.0!
                End If
                PrntColStrt_X = PgLeft + ((PgWidth - xAxisIN - ColWid) / 2)
                PrntStrt_X = PrntColStrt_X + ColWid
            ElseIf ModelType = "2D" Then
                If PrintDoc.DefaultPageSettings.Landscape = True Then
                    xAxisIN = 8
                    yAxisIN = 5.0!
                Else
                    xAxisIN = PgWidth - 1.0!
                    yAxisIN = 4.0!
                End If
                SynSectionTitle = "Synthetic Seismic Section"
                PrntStrt_X = PgLeft + ((PgWidth - xAxisIN) / 2)
            End If

            ' ===================================================================================
            '                   Draw synthetic section title 
            ' ===================================================================================

            SizeTitle = e.Graphics.MeasureString(SynSectionTitle, TitleFont)
            x = PgLeft + ((PgWidth - SizeTitle.Width) / 2)
            y = PrntStrt_Y - 1.0!
            e.Graphics.DrawString(SynSectionTitle, TitleFont, System.Drawing.Brushes.Black, x, y)

            ' ===================================================================================
            '                    draw blank synthetic section 
            ' ===================================================================================

            e.Graphics.DrawRectangle(TrPen, PrntStrt_X, PrntStrt_Y, xAxisIN, yAxisIN)
            ' The layout fields must all be set before these calls, because each one reads them.
            PrntRecTimeAxis(e)  ' Draw time axis
            PrntTraceNumbers(e)  ' Draw trace number labels

            If ModelType = "1D" Then
                Prnt1DSynSection(e)  ' Draw 1D synthetic seismic traces
                PrntGeoColumn(e)  ' Draw geologic column beside the section
            ElseIf ModelType = "2D" Then
                Prnt2DSynSection(e)  ' Draw 2D synthetic seismic section
                If GeoSec = True Then PrntGeoSection(e)  ' Draw geologic section if selected by user
            End If

            If ModelType = "2D" Then
                PrntDistanceAxis(e)  ' Draw distance axis
            End If

        Catch ex As Exception
            ' ChkErr is set to 1 and is not cleared here.
            ChkErr = 1
            Dim msg As String = "Print operation failed!" & ControlChars.CrLf & ex.Message
            MessageBox.Show(msg, "Printing Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    Private Sub Prnt1DSynSection(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' ********************************************************************
        '        Print 1D Synthetic Seismic Section - single trace
        ' ********************************************************************

        ' TraceInterval is horizontal distance between traces placing next trace at a tickmark.
        ' Half of this is added in determing g_X.

        Dim TraceInterval As Single
        Dim TrPen As New Pen(Color.Black, 0.01)
        Dim N_start, N_end, NumPts, j, LineNumber As Integer
        Dim s_X, s_Y, g_X, g_Y, Pt_X, Pt_Y As Single
        Dim TimeInterv, FullScaleDefl As Single
        Dim TraceNo As Integer


        ' ==========================================================================
        '             Compute the horizontal scaling factors for the plot 
        ' ==========================================================================

        ' Find the number of points for the trace array
        NumPts = Seisgram.NumPts
        TraceInterval = xAxisIN / nTraces   ' Establish drawing intervals for the traces
        g_X = PrntStrt_X + (TraceInterval / 2)
        g_Y = PrntStrt_Y
        FullScaleDefl = TraceInterval / 2
        N_start = CInt(((Trace.StrtTime - Seisgram.StrtTime) / Wavelet.SampIntv) + 1)
        N_end = CInt(((Trace.EndTime - Seisgram.StrtTime) / Wavelet.SampIntv) + 1)
        If N_end > NumPts Then
            N_end = NumPts
        End If

        ' Inches per sample step, so the last sample meets the bottom of the box.
        TimeInterv = yAxisIN / (N_end - N_start)

        ' ==========================================================================
        '                Draw waveform of the traces
        ' ==========================================================================

        For TraceNo = 1 To nTraces
            ' Find the first point of the wave form
            s_X = g_X + (FullScaleDefl * (Seisgram.Amp(N_start) / MaxAmp))
            s_Y = g_Y
            LineNumber = 0
            For j = (N_start + 1) To N_end
                LineNumber = LineNumber + 1
                ' Next, find the following point of the wave form
                Pt_X = g_X + (FullScaleDefl * (Seisgram.Amp(j) / MaxAmp))
                Pt_Y = g_Y + (LineNumber * TimeInterv)

                ' ==========================================================================
                '                Draw wiggle trace 
                ' ==========================================================================

                e.Graphics.DrawLine(TrPen, s_X, s_Y, Pt_X, Pt_Y)

                ' ==========================================================================
                '                 Draw variable area trace 
                ' ==========================================================================

                If WiggleTrace = False Then
                    If Pt_X > g_X Then
                        e.Graphics.DrawLine(TrPen, s_X, s_Y, g_X, Pt_Y)
                    End If
                End If
                s_X = Pt_X
                s_Y = Pt_Y
            Next j

            g_X = g_X + TraceInterval
        Next TraceNo
    End Sub
    Private Sub PrntGeoColumn(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' ********************************************************************
        '             Print Geologic Column
        ' ********************************************************************

        Dim TrPen As New Pen(Color.Black, 0.01)
        Dim findex, i As Integer
        Dim LeftX, TopY, BotY, YTemp, Lth_X, Lth_Y As Single
        Dim SizeLith As SizeF
        Dim fntLith As New Font("Arial", 8.0!, FontStyle.Regular)

        ' --------- Initialize drawing variables --------
        findex = 0
        LeftX = PrntColStrt_X   ' Left edge of the column

        ' ============================================================================================
        '          Draw Geologic Layers in the Column
        ' ============================================================================================

        For i = 1 To nFaces

            ' The bottom of each layer is placed at the fraction of the column height given by
            ' its two-way time below the start time divided by the record length.

            If Layer(i).RT2way >= Trace.StrtTime Then
                If i = 1 Then   ' Draw first layer
                    TopY = PrntStrt_Y
                    BotY = PrntStrt_Y + (yAxisIN * (Layer(i).RT2way - Trace.StrtTime) / Trace.RecLen)
                    ' A bottom below the box is clamped to the box edge.
                    If BotY > (PrntStrt_Y + yAxisIN) Then
                        BotY = PrntStrt_Y + yAxisIN
                    End If
                    YTemp = BotY - TopY

                    ' To give rock appearance, alternate fill color
                    If i Mod 2 = 0 Then  ' Modulus Operator returns 0 for even layers
                        e.Graphics.FillRectangle(New System.Drawing.SolidBrush(Color.LightCyan), LeftX, TopY, ColWid, YTemp)
                    Else
                        e.Graphics.FillRectangle(New System.Drawing.SolidBrush(Color.LightGreen), LeftX, TopY, ColWid, YTemp)
                    End If

                    SizeLith = e.Graphics.MeasureString(Layer(i).Lith.Trim, fntLith)
                    Lth_X = LeftX + ((ColWid - SizeLith.Width) / 2)
                    Lth_Y = ((TopY + BotY) / 2) - (SizeLith.Height / 2)
                    e.Graphics.DrawString(Layer(i).Lith, fntLith, System.Drawing.Brushes.Black, Lth_X, Lth_Y)

                ElseIf Layer(i).RT2way <> Layer(i - 1).RT2way Then  ' The layer top is the bottom of the layer above

                    TopY = PrntStrt_Y + (yAxisIN * (Layer(i - 1).RT2way - Trace.StrtTime) / Trace.RecLen)
                    BotY = PrntStrt_Y + (yAxisIN * (Layer(i).RT2way - Trace.StrtTime) / Trace.RecLen)
                    If (BotY > PrntStrt_Y + yAxisIN) Then BotY = PrntStrt_Y + yAxisIN
                    YTemp = BotY - TopY

                    ' To give rock appearance, alternate fill color
                    If i Mod 2 = 0 Then ' Modulus Operator returns 0 for even layers
                        e.Graphics.FillRectangle(New System.Drawing.SolidBrush(Color.LightCyan), LeftX, TopY, ColWid, YTemp)
                    Else
                        e.Graphics.FillRectangle(New System.Drawing.SolidBrush(Color.LightGreen), LeftX, TopY, ColWid, YTemp)
                    End If

                    SizeLith = e.Graphics.MeasureString(Layer(i).Lith.Trim, fntLith)
                    If BotY - TopY >= SizeLith.Height * 0.75 Then
                        Lth_X = LeftX + ((ColWid - SizeLith.Width) / 2)
                        Lth_Y = ((TopY + BotY) / 2) - (SizeLith.Height / 2)
                        e.Graphics.DrawString(Layer(i).Lith, fntLith, System.Drawing.Brushes.Black, Lth_X, Lth_Y)
                    End If

                End If
            End If


            ' Stop once a layer reaches the bottom of the column, where BotY is clamped. It is
            ' not counted, so no half-space is drawn below the column.
            If BotY >= PrntStrt_Y + yAxisIN Then Exit For
            findex = findex + 1


        Next i

        ' If all layers were drawn, draw the half-space below the last layer to the bottom of the column
        If findex = nFaces Then
            TopY = PrntStrt_Y + (yAxisIN * (Layer(nFaces).RT2way - Trace.StrtTime) / Trace.RecLen)
            BotY = PrntStrt_Y + yAxisIN
            YTemp = BotY - TopY
            e.Graphics.FillRectangle(New System.Drawing.SolidBrush(Color.Brown), LeftX, TopY, ColWid, YTemp)

            SizeLith = e.Graphics.MeasureString(Layer(nFaces + 1).Lith.Trim, fntLith)
            Lth_X = LeftX + ((ColWid - SizeLith.Width) / 2)
            Lth_Y = ((TopY + BotY) / 2) - (SizeLith.Height / 2)
            e.Graphics.DrawString(Layer(nFaces + 1).Lith, fntLith, System.Drawing.Brushes.Black, Lth_X, Lth_Y)

        End If

        ' ===============================================================================
        '               Draw box around column 
        ' ===============================================================================

        e.Graphics.DrawRectangle(TrPen, LeftX, PrntStrt_Y, ColWid, yAxisIN)

    End Sub
    ''' <summary>
    ''' Returns a Graphics on a new bitmap set as the box's Image, so the drawing survives repaints.
    ''' The bitmap takes the outer Width and Height, while callers draw in client coordinates. The
    ''' caller owns the returned Graphics and must dispose it.
    ''' </summary>
    Private Function GetGraphicsObject(ByVal PltWindow As PictureBox) As Graphics

        ' ----------------------------------------------------------------
        '           Create a bitmap object for drawing data
        ' ----------------------------------------------------------------

        Dim TmpPic As Bitmap = New Bitmap(PltWindow.Width, PltWindow.Height)


        ' ----------------------------------------------------------------
        '         Create a Graphics object to draw the data
        ' ----------------------------------------------------------------
        If PltWindow.Image IsNot Nothing Then PltWindow.Image.Dispose()  ' Release the bitmap it replaces
        PltWindow.Image = TmpPic
        Return Graphics.FromImage(TmpPic)
    End Function


    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lines fall at each multiple of 10 ms after the start. The top edge is skipped because j
    ''' starts at 1. Positions use picSynSection's size, whatever surface Plt draws on.
    ''' </summary>
    Private Sub DrawTimeLines(ByVal Plt As Graphics)

        ' ********************************************************************
        '       Draw light gray time lines at 10 ms intervals
        '  ********************************************************************

        Dim Rec_Len, j As Integer
        Dim TimeInterv, s_Y As Single

        ' Trace.StrtTime, EndTime and RecLen are truncated to whole ms here as a side effect, so
        ' anything drawn or printed afterwards uses the truncated times.
        Trace.StrtTime = Int(Trace.StrtTime)
        Trace.EndTime = Int(Trace.EndTime)
        Trace.RecLen = Trace.EndTime - Trace.StrtTime

        Rec_Len = CInt(Trace.RecLen)
        TimeInterv = (picSynSection.ClientSize.Height / Trace.RecLen)

        For j = 1 To Rec_Len
            If (Trace.StrtTime + j) Mod 10 = 0 Then
                s_Y = (j * TimeInterv)
                Plt.DrawLine(New Pen(Color.LightGray, 1.0!), 0.0!, s_Y, picSynSection.ClientSize.Width, s_Y)
            End If
        Next j
    End Sub
End Class
