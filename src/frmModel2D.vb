Option Strict Off
Option Explicit On

Imports SynGen.SynSeisMod
Imports FarPoint.Win.Spread

Public Class frmModel2D
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Axes are drawn straight onto the form around the picture box, while the section goes into a
    ''' fresh bitmap shown by the picture box. Any failure is reported in a message rather than
    ''' rethrown.
    ''' </summary>
    Private Sub frmModel2D_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try

            'Draw a depth axis alongside the GeoSection
            DrawDepthScale()

            'Draw a distance axis below the GeoSection
            DrawDistanceAxis()

            'Draw the GeoSection
            DrawGeoSection()

        Catch ex As Exception
            MessageBox.Show("Plot operation failed!  Form incomplete." & vbCrLf & ex.Message, "Plotting Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub DrawDepthScale()
        'This sub draws a depth scale on both sides of the geosection diagram.

        Dim scaleTickLen As Single
        Dim x As Single, y As Single
        Dim pe As Pen 'the pen to draw the shapes
        Dim br As New SolidBrush(Color.Black) 'the brush for all labels
        Dim f1 As System.Drawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Dim fLabel As System.Drawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold) 'font to use in labeling the axis
        Dim refG As System.Drawing.Graphics
        Dim labelText As String, labelTextsize As SizeF
        Dim tickText As String, numTicks As Single, tickSpacing As Single, tickValue As Single, tickTextWidth As Integer
        Dim i As Integer, scaleMax As Single
        Dim px As Single, py As Single
        Dim scaleHt As Single, txtPx As Integer, txtPy As Integer

        scaleTickLen = TicLen
        pe = New Pen(Color.Black, 1)
        refG = Me.CreateGraphics

        'Place a vertical line with ticks down both sides of the sketch
        scaleHt = (picGeoSec.ClientRectangle.Height - (picGeoSec.Height * 0.05!))
        x = picGeoSec.Left - scaleTickLen / 2
        ' This equals the client top plus 5% of the control height, so with scaleHt the scale spans
        ' the same band that DrawGeoSection maps depths 0 to Tdepth onto.
        y = picGeoSec.Top + picGeoSec.Height - ((picGeoSec.Height - picGeoSec.ClientRectangle.Height) / 2) - scaleHt
        refG.DrawLine(pe, x, y, x, y + scaleHt) 'draw the vertical line portion of the left scale
        px = picGeoSec.Left + picGeoSec.Width + scaleTickLen / 2
        refG.DrawLine(pe, px, y, px, y + scaleHt) 'draw the vertical line portion of the right scale
        'add ticks
        ' The scale spans 0 to Tdepth, the range DrawGeoSection maps onto the picture, in ten
        ' equal intervals: Tdepth 1000 is labelled 0, 100 and so on down to 1000.
        scaleMax = Sec.Tdepth
        numTicks = 10
        tickValue = scaleMax / numTicks
        tickSpacing = scaleHt / numTicks

        For i = 0 To numTicks
            tickText = (i * tickValue).ToString("####0")
            'Left side ticks first
            px = x
            py = y + (i * tickSpacing)
            refG.DrawLine(pe, px, py, px - scaleTickLen, py) 'draw the tick mark
            labelTextsize = refG.MeasureString(tickText, f1)
            ' Labels are right-aligned to end 1.5 tick lengths left of the tick.
            txtPx = px - labelTextsize.Width - (1.5! * scaleTickLen)
            txtPy = py - (labelTextsize.Height / 2)
            refG.DrawString(tickText, f1, br, txtPx, txtPy) 'draw the tick label

            'Right side ticks
            px = x + picGeoSec.Width + scaleTickLen
            ' px here lands on the right scale line, at Left + Width + half a tick.
            refG.DrawLine(pe, px, py, px + scaleTickLen, py) 'draw the tick mark
            txtPx = px + (1.5! * scaleTickLen)
            txtPy = py - (labelTextsize.Height / 2)
            refG.DrawString(tickText, f1, br, txtPx, txtPy) 'draw the tick label
        Next

        'Add the axis labels
        If Units = "E" Then
            labelText = "Depth (ft)"
        ElseIf Units = "M" Then
            labelText = "Depth (m)"
        End If
        ' This must be read before the next line reuses labelTextsize. It still holds the size of
        ' the last, largest tick label.
        tickTextWidth = labelTextsize.Width
        labelTextsize = refG.MeasureString(labelText, fLabel)

        'Left label
        txtPx = x - scaleTickLen - tickTextWidth - (labelTextsize.Height * 1.5!)
        ' A 270 degree turn writes text upward from the origin, so the origin sits half the text
        ' width below the box centre.
        txtPy = picGeoSec.Top + ((picGeoSec.Height + labelTextsize.Width) / 2)
        refG.TranslateTransform(txtPx, txtPy)
        refG.RotateTransform(270)
        refG.DrawString(labelText, fLabel, br, 0, 0)
        refG.ResetTransform()

        'Right label
        txtPx = picGeoSec.Left + picGeoSec.Width + scaleTickLen + tickTextWidth + (labelTextsize.Height * 1.75!)
        ' A 90 degree turn writes text downward, so the origin sits half the text width above the
        ' centre.
        txtPy = picGeoSec.Top + ((picGeoSec.Height - labelTextsize.Width) / 2)
        refG.TranslateTransform(txtPx, txtPy)
        refG.RotateTransform(90)
        refG.DrawString(labelText, fLabel, br, 0, 0)

        'clean up
        refG.Dispose()
        f1.Dispose()
        fLabel.Dispose()
        pe.Dispose()
        br.Dispose()
    End Sub

    Private Sub DrawDistanceAxis()
        'This sub draws a horizontal axis for distance along the bottom of the geosection diagram.

        Dim scaleTickLen As Integer = TicLen
        Dim numTicks As Integer = 10
        Dim pe As New Pen(Color.Black, 1)
        Dim br As New SolidBrush(Color.Black) 'the brush for all labels
        Dim refG As System.Drawing.Graphics
        Dim f1 As System.Drawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Dim fLabel As System.Drawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold) 'font to use in labeling the axis
        Dim x As Single, y As Single, w As Single
        Dim tickText As String, tickInterval As Single, tickSpacing As Single
        Dim labelText As String, labelTextsize As SizeF
        Dim px As Single, py As Single
        Dim txtPx As Integer, txtPy As Integer
        Dim i As Integer

        refG = Me.CreateGraphics

        'Place a horizontal line with ticks along the bottom and place labels.
        x = picGeoSec.Left + ((picGeoSec.Width - picGeoSec.ClientRectangle.Width) / 2)
        y = picGeoSec.Top + picGeoSec.Height + (scaleTickLen / 2)
        w = picGeoSec.ClientRectangle.Width
        refG.DrawLine(pe, x, y, x + w, y) 'draws the horizontal portion of the scale

        'Add ticks
        ' Ten equal intervals give 11 ticks. For example, Tdist 5000 is labelled 0.0, 500.0 and so
        ' on up to 5000.0.
        tickInterval = Sec.Tdist / numTicks
        tickSpacing = w / numTicks
        py = y
        For i = 0 To numTicks
            tickText = (i * tickInterval).ToString("#####0.0")
            px = x + (i * tickSpacing)
            refG.DrawLine(pe, px, py, px, py + scaleTickLen) 'draw the tick mark
            'add the label
            labelTextsize = refG.MeasureString(tickText, f1)
            txtPx = px - (labelTextsize.Width / 2)
            txtPy = y + (1.5! * scaleTickLen)
            refG.DrawString(tickText, f1, br, txtPx, txtPy)
        Next

        'Label the axis
        If Units = "E" Then
            labelText = "Distance (ft)"
        ElseIf Units = "M" Then
            labelText = "Distance (m)"
        End If
        labelTextsize = refG.MeasureString(labelText, fLabel)
        txtPx = x + ((picGeoSec.ClientRectangle.Width - labelTextsize.Width) / 2)
        txtPy = y + (2 * labelTextsize.Height)
        refG.DrawString(labelText, fLabel, br, txtPx, txtPy)

        'clean up
        pe.Dispose()
        br.Dispose()
        refG.Dispose()
        f1.Dispose()
        fLabel.Dispose()
    End Sub


    Private Sub DrawGeoSection()
        '    Here we use Faces and SurfPts, found in subroutine SurfaceGrid,
        '    and Dist, determined in subroutine Distance, from SynSeisMod.BAS.
        '    We draw these surfaces to create the geosection view, including
        '     a surface at the surface.  We color alternate zones, but leave
        '     the space between a zone top and it's base transparent.
        '    This subroutine expects that the picture box is speced appropriately.
        '    Experimentation will be needed until a more definitive estimate is possible.

        Dim pe As New Pen(Color.Black, 2) 'the pen for the boundaries
        Dim refG As System.Drawing.Graphics
        Dim x1 As Single, y1 As Single
        Dim x2 As Single, y2 As Single
        Dim c1 As Long, c2 As Long
        Dim m1 As Long, m2 As Long
        Dim b1 As Long, b2 As Long
        Dim h2 As Single
        Dim v As Single
        Dim p() As PointF
        Dim Zone As Integer
        Dim Pt As Integer

        'Here we set our draw colors... For 2-tone.
        c1 = 110
        c2 = 140
        m1 = 190
        m2 = 210
        b1 = 180
        b2 = 120
        ' The bitmap is attached before drawing, so strokes on this Graphics show in the picture
        ' box. Each paint replaces the previous bitmap.
        refG = GetGraphicsObject(picGeoSec)
        ' h2 leaves a 5% strip at the top and v is the height left for depths. Depth d plots at h2
        ' + v*d/Tdepth, so with v 300 and Tdepth 1000, a depth of 500 lands at h2 + 150.
        h2 = picGeoSec.Height * 0.05!
        v = picGeoSec.ClientRectangle.Height - (picGeoSec.Height * 0.05!)
        ReDim p(4)

        'Here is the part that colors the background with the youngest color.
        p(0).X = 0
        p(0).Y = h2
        p(1).X = picGeoSec.ClientRectangle.Width
        p(1).Y = h2
        p(2).X = picGeoSec.ClientRectangle.Width
        p(2).Y = picGeoSec.ClientRectangle.Height
        p(3).X = 0
        p(3).Y = picGeoSec.ClientRectangle.Height
        ' Colours are red, green, blue. The background and even zones share (190,140,110), and odd
        ' zones use (120,180,210).
        refG.FillPolygon(New SolidBrush(Color.FromArgb(m1, c2, c1)), p)

        'Now, we add one color and skip the next, so that the
        'top being vacated by the preceeding layer is transparent.
        For Zone = 1 To Sec.Faces
            ' Each polygon runs from a surface down to the box bottom, and later zones paint over
            ' everything below their own surface. Faces must therefore come top to bottom for the
            ' bands to alternate.
            ReDim p(Sec.DistPts + 2)
            For Pt = 1 To Sec.DistPts
                ' Dist and Dep are indexed from 1, while p starts at 0.
                p(Pt - 1).X = picGeoSec.ClientRectangle.Width * Sec.Dist(Pt) / Sec.Tdist
                p(Pt - 1).Y = h2 + v * Sec.Dep(Zone, Pt) / Sec.Tdepth
            Next Pt
            p(Sec.DistPts).X = picGeoSec.ClientRectangle.Width
            p(Sec.DistPts).Y = picGeoSec.ClientRectangle.Height
            p(Sec.DistPts + 1).X = 0
            p(Sec.DistPts + 1).Y = picGeoSec.ClientRectangle.Height
            If Zone Mod 2 = 0 Then
                refG.FillPolygon(New SolidBrush(Color.FromArgb(m1, c2, c1)), p)
            Else
                refG.FillPolygon(New SolidBrush(Color.FromArgb(b2, b1, m2)), p)
            End If
        Next Zone

        ' Add lines between new surfaces...
        For Zone = 1 To Sec.Faces
            ' Boundaries are drawn after all fills so that no fill covers them.
            x1 = 0
            y1 = h2 + v * Sec.Dep(Zone, 1) / Sec.Tdepth
            For Pt = 2 To Sec.DistPts
                x2 = (picGeoSec.ClientRectangle.Width * (Sec.Dist(Pt) / Sec.Tdist))
                y2 = h2 + v * Sec.Dep(Zone, Pt) / Sec.Tdepth
                refG.DrawLine(pe, x1, y1, x2, y2)
                x1 = x2
                y1 = y2
            Next Pt
        Next Zone
        pe.Dispose()
        refG.Dispose()
    End Sub

    Private Function GetGraphicsObject(ByVal PltWindow As PictureBox) As Graphics
        ' This function sets up the initial Graphics object.

        Dim Picture As New Bitmap(PltWindow.Width, PltWindow.Height)

        ' The bitmap covers the full control size including the border, while all drawing uses
        ' client coordinates. The previous paint's bitmap is released first.
        If PltWindow.Image IsNot Nothing Then PltWindow.Image.Dispose()
        PltWindow.Image = Picture

        Return Graphics.FromImage(Picture)
    End Function

End Class
