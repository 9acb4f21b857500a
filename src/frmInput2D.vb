' Collects a layered 2D cross-section and stores it in the shared Sec structure. The inputs are
' layer and distance-point counts, a total depth, each layer's velocity, density and lithology,
' and interface depths or thicknesses at each distance point, entered in three spread grids. On
' load with PrevData set, the grids are filled from Sec; changing either count resizes the grids.
' Accept validates every input before writing anything to Sec. It then derives thickness or depth,
' impedances, reflection coefficients, times and average and RMS velocities, sets Units and closes
' the form.
Imports FarPoint.Win.Spread

Public Class frmInput2D

    ''' <summary>
    ''' NF holds the interface count and is set to NL - 1 only on Accept; ND sizes the depth grid's
    ''' columns and the distance grid's rows.
    ''' </summary>
    Dim ND, NL, NF As Integer   'Number of cross-section range points and model layers
    ''' <summary>
    ''' The one text cell type is shared by every depth and distance column, so cells hold text that
    ''' is read back with Val and CSng.
    ''' </summary>
    Dim objCellType As New FarPoint.Win.Spread.CellType.TextCellType

    Private Sub frmInput2D_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j As Integer

        ' Sec arrays are 1-based, so grid row or column i maps to index i + 1 throughout.
        If PrevData Then
            NL = Sec.Layers
            NF = Sec.Faces
            ND = Sec.DistPts
            ' Assigning Text raises TextChanged, which resizes the parameter and depth grids
            ' before they are filled below.
            editLayers.Text = NL.ToString
            ' This assignment runs editDist_TextChanged, which sizes the distance and depth grids
            ' and writes 0.0 into the first distance cell; that cell is then overwritten with the
            ' stored value.
            editDist.Text = ND.ToString
            editTD.Text = Format(Sec.Tdepth, "###0.0")

            With sprdParms.Sheets(0)
                .RowCount = NL

                For i = 0 To .RowCount - 1
                    For j = 0 To .ColumnCount - 1
                        Select Case j
                            Case 0
                                .Cells(i, j).Text = Format(Sec.Vel(i + 1), "####0.0")
                            Case 1
                                .Cells(i, j).Text = Format(Sec.Den(i + 1), "##.#0")
                            Case 2
                                .Cells(i, j).Text = Sec.Lith(i + 1)
                        End Select
                    Next
                Next

            End With

            With sprdDist.Sheets(0)
                .RowCount = ND

                For j = 0 To .RowCount - 1
                    .Cells(j, 0).Text = Format(Sec.Dist(j + 1), "#####0.0")
                Next

                .Cells(0, 0).Locked = True

            End With

            ' Sec keeps both depths and thicknesses, and depths are what get shown, so the depth
            ' option is selected to match.
            optDep.Checked = True

            ' The depth grid has one row per interface (NL - 1) and one column per distance point.
            sprdDepths.Sheets(0).RowCount = NL - 1
            sprdDepths.Sheets(0).ColumnCount = ND

            With sprdDepths.Sheets(0)

                For j = 0 To .ColumnCount - 1
                    .Columns.Item(j).CellType = objCellType

                    For i = 0 To .RowCount - 1
                        .Cells(i, j).Text = Format(Sec.Dep(i + 1, j + 1), "###0.0")
                    Next
                Next

            End With

            ' Only "E" and "M" select an option; any other value leaves the unit buttons as they
            ' were.
            If Units = "E" Then

                optEng.Checked = True

            End If
            If Units = "M" Then
                optMet.Checked = True

            End If

        End If
    End Sub

    Private Sub editLayers_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editLayers.TextChanged
        ' Val gives 0 for blank or non-numeric text, so partial typing returns early and the grids
        ' keep their size.
        NL = Val(editLayers.Text)
        If NL <= 0 Then Return

        sprdParms.Sheets(0).RowCount = NL
        ' With a single layer, the depth grid gets zero rows.
        sprdDepths.Sheets(0).RowCount = NL - 1

    End Sub

    Private Sub editDist_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editDist.TextChanged
        Dim i As Integer

        ND = Val(editDist.Text)
        If ND <= 0 Then Return

        With sprdDepths.Sheets(0)
            .ColumnCount = ND
            For i = 0 To .ColumnCount - 1
                .Columns.Item(i).CellType = objCellType
            Next
        End With

        With sprdDist.Sheets(0)
            .RowCount = ND
            For i = 0 To .ColumnCount - 1
                .Columns.Item(i).CellType = objCellType
            Next
        End With

        ' Each time the count changes, the first distance is reset to 0.0 and locked, so the
        ' section always starts at zero.
        sprdDist.Sheets(0).Cells(0, 0).Text = Format(0.0F, "0.0")
        sprdDist.Sheets(0).Cells(0, 0).Locked = True

    End Sub

    ''' <summary>
    ''' All checks come before the first write to Sec, so a rejected entry returns with Sec
    ''' untouched.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Dim i, j As Integer     'Counters
        Dim DepSum, V2TSum As Single  'Running depth and v^2 * t sums
        Dim TTSum As Single

        Try

            If NL <= 0 Then
                MessageBox.Show("Number of layers is invalid.", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If ND <= 0 Then
                MessageBox.Show("Number of distance values is invalid!", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If Val(editTD.Text) <= 0 Then
                MessageBox.Show("Total depth of section is invalid!", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'Check the properties table for missing data
            With sprdParms.Sheets(0)
                For i = 0 To .RowCount - 1
                    For j = 0 To .ColumnCount - 1
                        Select Case j
                            Case 0
                                If Val(.Cells(i, j).Text) <= 0 Then
                                    MessageBox.Show("Velocity value for layer " & (i + 1).ToString & " is invalid!", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            Case 1
                                If Val(.Cells(i, j).Text) <= 0 Then
                                    MessageBox.Show("Density value for layer " & (i + 1).ToString & " is invalid!", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            Case 2
                                ' Lithology only has to be non-empty; it is stored as typed.
                                If .Cells(i, j).Text = "" Then
                                    MessageBox.Show("No lithology has been defined for layer " & (i + 1).ToString & " is invalid!", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                        End Select
                    Next
                Next
            End With

            'Check if depth or thickness option was used and check for valid data.
            With sprdDepths.Sheets(0)
                ' Equal depths in consecutive rows pass the check and give a zero-thickness layer.
                If optDep.Checked Then
                    For j = 0 To .ColumnCount - 1
                        For i = 0 To .RowCount - 1
                            ' A depth must be positive and not above the interface before it.
                            If Val(.Cells(i, j).Text) <= 0 Or (i > 0 AndAlso Val(.Cells(i, j).Text) < Val(.Cells(i - 1, j).Text)) Then
                                MessageBox.Show("Depth value for layer " & (i + 1).ToString & " is invalid.", "Input Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                        Next
                    Next

                ElseIf optThk.Checked Then
                    For j = 0 To sprdDepths.Sheets(0).ColumnCount - 1
                        For i = 0 To sprdDepths.Sheets(0).RowCount - 1
                            If Val(.Cells(i, j).Text) <= 0 Then
                                MessageBox.Show("Thickness value for layer " & (i + 1).ToString & " is invalid.", "Input Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                        Next
                    Next

                End If
            End With

            ' Distances only need to be non-negative; their order is not checked, and the first is
            ' locked at its value.
            For j = 0 To sprdDist.Sheets(0).RowCount - 1
                If Val(sprdDist.Sheets(0).Cells(j, 0).Text) < 0 Then
                    MessageBox.Show("Thickness value for layer " & (i + 1).ToString & " is invalid.", "Input Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next

            'Now load the structure variables

            'Load the number of layers and faces
            Sec.Layers = NL
            ' There is one interface between each pair of adjacent layers, so NL layers give NL -
            ' 1 faces.
            NF = NL - 1
            Sec.Faces = NF

            'Load the total depth
            Sec.Tdepth = CSng(editTD.Text)

            'Load the properties
            ReDim Sec.Vel(NL + 1)
            ReDim Sec.Den(NL + 1)
            ReDim Sec.Lith(NL + 1)

            With sprdParms.Sheets(0)

                For i = 0 To .RowCount - 1
                    For j = 0 To .ColumnCount - 1
                        Select Case j
                            Case 0
                                Sec.Vel(i + 1) = CSng(.Cells(i, j).Text)
                            Case 1
                                Sec.Den(i + 1) = CSng(.Cells(i, j).Text)
                            Case 2
                                Sec.Lith(i + 1) = .Cells(i, j).Text
                        End Select

                    Next
                Next

            End With

            'Load the distance points
            Sec.DistPts = ND

            'Load the distances
            ReDim Sec.Dist(ND + 1)

            For j = 0 To sprdDist.Sheets(0).RowCount - 1
                Sec.Dist(j + 1) = CSng(sprdDist.Sheets(0).Cells(j, 0).Text)
            Next

            ' The section's total distance is the last entry, for example 0, 500, 1000 gives 1000.
            Sec.Tdist = Sec.Dist(ND)

            'Load the depths
            ReDim Sec.Dep(NF + 1, ND + 1)
            ReDim Sec.Thk(NF + 1, ND + 1)

            With sprdDepths.Sheets(0)

                'Load the Depth Matrix
                If optDep.Checked Then

                    For j = 0 To .ColumnCount - 1
                        For i = 0 To .RowCount - 1
                            Sec.Dep(i + 1, j + 1) = CSng(.Cells(i, j).Text)
                        Next
                    Next

                    'Populate the thickness matrix
                    For j = 1 To ND
                        ' The first interface is measured from the surface, so its thickness
                        ' equals its depth.
                        Sec.Thk(1, j) = Sec.Dep(1, j)
                        For i = 2 To NF
                            ' Depths of 500 and 1200 give 700. The depth check refuses a depth
                            ' above the one before it, so no thickness is negative.
                            Sec.Thk(i, j) = Sec.Dep(i, j) - Sec.Dep(i - 1, j)
                        Next
                    Next

                ElseIf optThk.Checked Then
                    For j = 0 To .ColumnCount - 1
                        For i = 0 To .RowCount - 1
                            Sec.Thk(i + 1, j + 1) = CSng(.Cells(i, j).Text)
                        Next
                    Next

                    ' Populate the depth matrix
                    For j = 1 To ND
                        ' Depth is the running sum of thicknesses down each column: 100 and 300
                        ' give depths 100 and 400.
                        Sec.Dep(1, j) = Sec.Thk(1, j)
                        For i = 2 To NF
                            Sec.Dep(i, j) = Sec.Dep(i - 1, j) + Sec.Thk(i, j)
                        Next
                    Next

                End If
            End With

            'Load the impedances
            ReDim Sec.Z(NL + 1)
            For i = 1 To NL
                ' Impedance is velocity times density, for example 2000 * 2.0 = 4000.
                Sec.Z(i) = Sec.Vel(i) * Sec.Den(i)
            Next

            'Load the reflection coefficients
            ReDim Sec.R(NF + 1)
            For i = 1 To NF
                ' R(i) belongs to the interface between layer i above and layer i + 1 below. Z
                ' values of 4000 and 6000 give 2000 / 10000 = 0.2. Both are validated positive, so
                ' the sum is never zero.
                Sec.R(i) = (Sec.Z(i + 1) - Sec.Z(i)) / (Sec.Z(i + 1) + Sec.Z(i))
            Next

            'Load the matrices (not yet specified) with zeros
            ReDim Sec.IntvTT(NF + 1, ND + 1)
            ReDim Sec.RT1way(NF + 1, ND + 1)
            ReDim Sec.RT2way(NF + 1, ND + 1)
            ReDim Sec.AveV(NF + 1, ND + 1)
            ReDim Sec.Vrms(NF + 1, ND + 1)

            For j = 1 To ND
                DepSum = 0
                V2TSum = 0
                TTSum = 0
                For i = 1 To NF
                    ' Interval time is in milliseconds, for example 100 / 2000 * 1000 = 50 ms. The
                    ' loop stops at NF, so the layer below the last interface gets no time.
                    Sec.IntvTT(i, j) = Sec.Thk(i, j) / Sec.Vel(i) * 1000
                    TTSum = TTSum + Sec.IntvTT(i, j)
                    Sec.RT1way(i, j) = TTSum
                    ' The two-way time is twice the running one-way time down to interface i at
                    ' this distance point.
                    Sec.RT2way(i, j) = Sec.RT1way(i, j) * 2
                    DepSum = DepSum + Sec.Thk(i, j)
                    ' Average velocity is the depth over the one-way time. 100 at 2000 and 300
                    ' at 3000 give 400 / 150 ms, about 2667.
                    Sec.AveV(i, j) = DepSum / TTSum * 1000
                    V2TSum = V2TSum + Sec.Vel(i) * Sec.Vel(i) * Sec.IntvTT(i, j)
                    ' RMS velocity weights each squared velocity by its interval time. Layers at
                    ' 2000 for 50 ms and 3000 for 100 ms give sqrt(1.1e9 / 150), about 2708. TTSum
                    ' is positive from the first interface on, because the first thickness is
                    ' validated above zero.
                    Sec.Vrms(i, j) = Math.Sqrt(V2TSum / TTSum)
                Next
            Next

            ' The unit code is saved only after every computation succeeds.
            If optEng.Checked Then
                Units = "E"
            End If
            If optMet.Checked Then
                Units = "M"
            End If

            ' A successful Accept closes without touching ChkErr.
            Close()

        Catch ex As Exception
            ' Any exception during loading or computation is reported, and the form stays open for
            ' correction. Sec may already hold part of the new values at that point.
            MessageBox.Show("Error in computations" & vbCrLf & ex.Message, "Computation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' ChkErr is set to 1 only on this path; the form then closes without changing Sec.
        ChkErr = 1
        Close()
    End Sub
End Class
