Public Class frmPlot2

    ' Axis maxima set by DrawDepthTimeAxes; the plots scale against them.
    Friend MaxDepth, MaxTime As Single
    Private ScaleStart, ScaleEnd As Single

    ''' <summary>
    ''' The axes are drawn before the plots, which divide by MaxDepth, MaxTime and ScaleEnd. Any
    ''' exception is shown in a message box; the whole sequence runs again on every repaint.
    ''' </summary>
    Private Sub frmPlot2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            DrawDepthTimeAxes()
            DrawReflectionCoefficentAxis()
            PlotTimeDepth()
            PlotReflSeries()
        Catch exPlotErr As Exception
            MessageBox.Show("Plot operation failed!  Form incomplete." & ControlChars.CrLf _
                                                    & exPlotErr.Message, "Plotting Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Depth on the left of picTD, two-way time on the right of picR. Both end at the next
    ''' multiple of 10 above the deepest interface and its time, as frmPlot1 rounds depth.
    ''' </summary>
    Private Sub DrawDepthTimeAxes()
        Dim DepthAxisLabel As String
        MaxDepth = (Int(Layer(nFaces).Dep / 10) + 1) * 10
        MaxTime = (Int(Layer(nFaces).RT2way / 10) + 1) * 10
        If (Units = "E") Then
            DepthAxisLabel = "Depth (ft)"
        ElseIf (Units = "M") Then
            DepthAxisLabel = "Depth (m)"
        End If
        DrawVertAxis(picTD.Left - (TicLen * 0.5), -1, MaxDepth, DepthAxisLabel)
        DrawVertAxis(picR.Left + picR.Width + (TicLen * 0.5), 1, MaxTime, "Two-Way Time (ms)")
    End Sub

    ''' <summary>
    ''' Draws a 10-tick vertical axis at x along the plot boxes, with its ticks, labels and rotated
    ''' title on the left (Side = -1) or the right (Side = 1).
    ''' </summary>
    Private Sub DrawVertAxis(ByVal x As Single, ByVal Side As Integer, ByVal AxisMax As Single, ByVal AxisLabel As String)
        Dim i, i_ticks As Integer
        Dim y0, TickLoc, TickStep As Single
        Dim Label As String
        Dim Size As SizeF
        Dim AxisPen As New Pen(System.Drawing.Color.Black, 1)
        Dim Brush As New SolidBrush(System.Drawing.Color.Black)
        Dim ValFont As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        Dim AxisFont As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim g As Graphics = Me.CreateGraphics

        ' The border thickness lines the axis up with the box's client area.
        y0 = picTD.Top + (picTD.Height - picTD.ClientRectangle.Height) / 2
        g.DrawLine(AxisPen, x, y0, x, y0 + picTD.ClientRectangle.Height)
        i_ticks = 10
        TickStep = picTD.ClientRectangle.Height / i_ticks
        For i = 0 To i_ticks
            Label = (i * AxisMax / i_ticks).ToString("###0")
            TickLoc = y0 + (i * TickStep)
            g.DrawLine(AxisPen, x, TickLoc, x + Side * TicLen, TickLoc)
            Size = g.MeasureString(Label, ValFont)
            If Side < 0 Then
                g.DrawString(Label, ValFont, Brush, CInt(x - (1.5 * Size.Width)), CInt(TickLoc - (Size.Height / 2)))
            Else
                g.DrawString(Label, ValFont, Brush, CInt(x + (1.5 * TicLen)), CInt(TickLoc - (Size.Height / 2)))
            End If
        Next

        ' The title clears the widest (last) tick label. Turned by 270 degrees it runs upward from
        ' its origin, by 90 degrees downward, so the origin sits half its width off the centre.
        Dim LastWidth As Single = Size.Width
        Size = g.MeasureString(AxisLabel, AxisFont)
        g.TranslateTransform(CInt(x + Side * (TicLen + LastWidth + 1.5 * Size.Height)), _
                             CInt(picTD.Top + ((picTD.Height - Side * Size.Width) / 2)))
        g.RotateTransform(If(Side < 0, 270, 90))
        g.DrawString(AxisLabel, AxisFont, Brush, 0, 0)

        g.Dispose()
        ValFont.Dispose()
        AxisFont.Dispose()
        AxisPen.Dispose()
    End Sub

    Private Sub DrawReflectionCoefficentAxis()
        Dim i, i_ticks As Integer
        Dim x, y0, AxisWidth, TickLoc As Single
        Dim Label As String
        Dim Size As SizeF
        Dim AxisPen As New Pen(System.Drawing.Color.Black, 1)
        Dim ValFont As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        Dim g As Graphics = Me.CreateGraphics

        ' The coefficient axis is fixed and symmetric at -1 to +1, as in frmPlot1.
        ScaleEnd = 1.0
        ScaleStart = ScaleEnd * -1

        x = picR.Left + ((picR.Width - picR.ClientRectangle.Width) / 2)
        y0 = picR.Top - (TicLen * 0.5)
        AxisWidth = picR.ClientRectangle.Width
        g.DrawLine(AxisPen, x, y0, x + AxisWidth, y0)
        i_ticks = 4
        For i = 0 To i_ticks
            Label = (ScaleStart + i * (ScaleEnd - ScaleStart) / i_ticks).ToString("0.#0")
            TickLoc = x + (i * AxisWidth / i_ticks)
            g.DrawLine(AxisPen, TickLoc, y0, TickLoc, y0 - TicLen)
            Size = g.MeasureString(Label, ValFont)
            g.DrawString(Label, ValFont, New SolidBrush(System.Drawing.Color.Black), _
                         CInt(TickLoc - (Size.Width / 2)), CInt(y0 - TicLen - (1.25 * Size.Height)))
        Next

        g.Dispose()
        ValFont.Dispose()
        AxisPen.Dispose()
    End Sub

    ''' <summary>
    ''' Each interface is a line from its depth on the left edge of picTD to its two-way time on
    ''' the right edge; each lithology name sits midway between the lines above and below it. The
    ''' half-space runs to the bottom of the box.
    ''' </summary>
    Private Sub PlotTimeDepth()
        Dim k As Integer
        Dim d0, t0, d1, t1, W, H As Single
        Dim Size As SizeF
        Dim FacePen As New Pen(System.Drawing.Color.Blue, 2)
        Dim LithFont As New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        Dim g As Graphics = GetGraphicsObject(picTD)

        W = picTD.ClientRectangle.Width
        H = picTD.ClientRectangle.Height
        d0 = 0
        t0 = 0
        For k = 1 To nLayers
            If k <= nFaces Then
                d1 = H * (Layer(k).Dep / MaxDepth)
                t1 = H * (Layer(k).RT2way / MaxTime)
                g.DrawLine(FacePen, 0, d1, W, t1)
            Else
                d1 = H
                t1 = H
            End If
            Size = g.MeasureString(Layer(k).Lith, LithFont)
            g.DrawString(Layer(k).Lith, LithFont, New SolidBrush(System.Drawing.Color.Black), _
                         (W - Size.Width) / 2, (d0 + t0 + d1 + t1) / 4 - Size.Height / 2)
            d0 = d1
            t0 = t1
        Next
        g.Dispose()
        LithFont.Dispose()
    End Sub

    ''' <summary>
    ''' A spike for each interface at its two-way time, from the red zero line, so +1 or -1
    ''' reaches the box edge.
    ''' </summary>
    Private Sub PlotReflSeries()
        Dim k As Integer
        Dim x, y As Single
        Dim RefPen As New Pen(System.Drawing.Color.Black, 2)
        Dim g As Graphics = GetGraphicsObject(picR)

        x = picR.ClientRectangle.Width / 2
        g.DrawLine(New Pen(System.Drawing.Color.Red, 1), x, 0, x, picR.ClientRectangle.Height)
        For k = 1 To nFaces
            y = picR.ClientRectangle.Height * (Layer(k).RT2way / MaxTime)
            g.DrawLine(RefPen, x, y, x + x * (Layer(k).R / ScaleEnd), y)
        Next
        g.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
