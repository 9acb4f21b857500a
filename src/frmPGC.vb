' Plots a function held in PGC as a red curve inside picPGC, and draws a time axis on the form
' just below that box, running from PGC.StrtTime to Seisgram.EndTime. On each repaint, the axis is
' drawn straight onto the form surface. The curve is drawn into a fresh bitmap that becomes
' picPGC's image. Any drawing exception is shown in a message box and ends that paint.
Imports System.Math

Public Class frmPGC

    Private Sub frmPGC_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Try

            ' Both calls share one Try, so an exception while drawing the axis also skips the
            ' curve for this paint.
            DrawTimeWindowAxis()
            DrawPGCfunction()

        Catch ex As Exception

            MessageBox.Show("Plot operation failed!  Form incomplete." & vbCrLf & ex.Message, "Plotting Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub DrawTimeWindowAxis()

        Dim AxisPen As New Pen(Color.Black, 1)
        Dim TextBrush As New SolidBrush(Color.Black)
        Dim TickFont As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        Dim LabelFont As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim TicLength As Short
        Dim TickVal, tickInterval As Single
        Dim TimeText As String
        Dim GraphObj As Graphics
        Dim XOffset, TickSpacing As Single
        Dim StringSize As SizeF
        Dim TextLeft, TextTop As Integer
        Dim endTic, bottomTic As Single
        Dim nTicks, TickNum As Integer
        Dim xPos As Single
        Dim LabelText As String

        TicLength = TicLen
        GraphObj = Me.CreateGraphics
        ' Half the border thickness is added so ticks line up with the client area; Width 404 and
        ' ClientSize.Width 400 put the axis 2 pixels right of picPGC.Left.
        XOffset = picPGC.Left + (picPGC.Width - picPGC.ClientSize.Width) / 2
        ' The axis sits half a tick length below picPGC's bottom edge.
        bottomTic = picPGC.Top + picPGC.Height + TicLength / 2

        'draw axis:
        GraphObj.DrawLine(AxisPen, XOffset, bottomTic, XOffset + picPGC.ClientSize.Width, bottomTic)

        nTicks = 10
        ' StrtTime 0 and EndTime 500 give an interval of 50, so the 11 ticks from 0 To nTicks read
        ' 0.0, 50.0 … 500.0, the last at the right client edge.
        tickInterval = (Seisgram.EndTime - PGC.StrtTime) / nTicks
        TickSpacing = picPGC.ClientSize.Width / nTicks
        For TickNum = 0 To nTicks

            'Draw Tick:
            TickVal = PGC.StrtTime + TickNum * tickInterval
            ' The format always shows one decimal and at least one integer digit.
            TimeText = TickVal.ToString("#####0.0")
            xPos = XOffset + TickNum * TickSpacing
            endTic = bottomTic + TicLength
            GraphObj.DrawLine(AxisPen, xPos, bottomTic, xPos, endTic)

            'Draw Tick label:
            StringSize = GraphObj.MeasureString(TimeText, TickFont)
            TextLeft = xPos - StringSize.Width / 2
            TextTop = bottomTic + TicLength + StringSize.Height * 0.25F
            GraphObj.DrawString(TimeText, TickFont, TextBrush, TextLeft, TextTop)


        Next

        'Draw label:
        LabelText = "Time (ms)"
        StringSize = GraphObj.MeasureString(LabelText, LabelFont)
        TextLeft = XOffset + (picPGC.ClientSize.Width - StringSize.Width) / 2
        TextTop = bottomTic + StringSize.Height * 2
        GraphObj.DrawString(LabelText, LabelFont, TextBrush, TextLeft, TextTop)

        AxisPen.Dispose()
        TextBrush.Dispose()
        GraphObj.Dispose()
        TickFont.Dispose()
        LabelFont.Dispose()

    End Sub

    Private Sub DrawPGCfunction()

        Dim i As Integer
        Dim maxVal, minVal, SampleSpacing, xPos, yPos, oldXpos, oldYpos As Single
        Dim GraphObj As Graphics
        Dim CurvePen As New Pen(Color.Red, 2)

        'Setup graph object:
        GraphObj = GetGraphicsObject()

        maxVal = -1.0E+09
        minVal = 1.0E+10
        ' Func is read as 1-based, indices 1 through nValues.
        For i = 1 To PGC.nValues

            If PGC.Func(i) >= maxVal Then maxVal = PGC.Func(i)
            If PGC.Func(i) < minVal Then minVal = PGC.Func(i)

        Next
        ' A constant function has no range to scale, so it is drawn along the bottom edge.
        If maxVal = minVal Then maxVal = minVal + 1

        ' The curve starts at x = 0 at the first sample's height, so its first segment is
        ' horizontal.
        SampleSpacing = picPGC.ClientSize.Width / PGC.nValues
        oldXpos = 0
        oldYpos = picPGC.ClientSize.Height - picPGC.ClientSize.Height * (PGC.Func(1) - minVal) / (maxVal - minVal)

        For i = 1 To PGC.nValues

            ' Sample i ends at i * SampleSpacing, so sample nValues lands on the right edge.
            xPos = i * SampleSpacing
            ' minVal maps to the bottom edge and maxVal to the top; with height 200, min 0 and max
            ' 10, a value of 5 lands at y = 100.
            yPos = picPGC.ClientSize.Height - picPGC.ClientSize.Height * (PGC.Func(i) - minVal) / (maxVal - minVal)

            GraphObj.DrawLine(CurvePen, oldXpos, oldYpos, xPos, yPos)

            'Redefine old values:
            oldXpos = xPos
            oldYpos = yPos

        Next

        CurvePen.Dispose()
        GraphObj.Dispose()

    End Sub

    Private Function GetGraphicsObject() As Graphics

        Dim plotImage As Bitmap

        'Set width and height of plot to be that of container picBox
        plotImage = New Bitmap(picPGC.Width, picPGC.Height)

        ' The previous plot's bitmap is released before it is replaced.
        If picPGC.Image IsNot Nothing Then picPGC.Image.Dispose()
        picPGC.Image = plotImage

        'Get handle to image
        Return Graphics.FromImage(plotImage)

    End Function

End Class
