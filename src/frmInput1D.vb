Public Class frmInput1D

    Dim NL As Integer   'Number of model layers, the half-space included

    Private Sub frmInput1D_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        If PrevData Then
            ' Setting the text fires editLayers_TextChanged, which sizes the grid.
            editLayers.Text = nLayers.ToString

            With sprdLayers.Sheets(0)
                For i = 0 To nLayers - 1
                    ' Layer() is 1-based and grid rows are 0-based. The half-space row keeps a
                    ' blank thickness.
                    If i < nLayers - 1 Then .Cells(i, 0).Text = Format(Layer(i + 1).Thk, "###0.0")
                    .Cells(i, 1).Text = Format(Layer(i + 1).Vel, "####0.0")
                    .Cells(i, 2).Text = Format(Layer(i + 1).Den, "##.#0")
                    .Cells(i, 3).Text = Layer(i + 1).Lith
                Next
            End With

            If Units = "E" Then optEng.Checked = True
            If Units = "M" Then optMet.Checked = True
        End If
    End Sub

    Private Sub editLayers_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editLayers.TextChanged
        Dim i As Integer

        NL = Val(editLayers.Text)
        ' A blank or non-numeric count keeps the grid as it is; Accept rejects it.
        If NL <= 0 Then Return

        With sprdLayers.Sheets(0)
            .RowCount = NL
            ' The last row is the half-space, whose thickness is not used.
            For i = 0 To NL - 1
                .Cells(i, 0).Locked = (i = NL - 1)
            Next
        End With
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Dim i As Integer

        Try

            If NL <= 0 Then
                MessageBox.Show("Number of layers is invalid.", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'Check the layer table for missing data
            With sprdLayers.Sheets(0)
                For i = 0 To NL - 1
                    If i < NL - 1 AndAlso Val(.Cells(i, 0).Text) <= 0 Then
                        MessageBox.Show("Thickness value for layer " & (i + 1).ToString & " is invalid!", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    If Val(.Cells(i, 1).Text) <= 0 Then
                        MessageBox.Show("Velocity value for layer " & (i + 1).ToString & " is invalid!", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    If Val(.Cells(i, 2).Text) <= 0 Then
                        MessageBox.Show("Density value for layer " & (i + 1).ToString & " is invalid!", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    If .Cells(i, 3).Text = "" Then
                        MessageBox.Show("No lithology has been defined for layer " & (i + 1).ToString & "!", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Next
            End With

            ' The layers are read into a new array first, so a value CSng rejects leaves the model
            ' as it was. The half-space thickness stays 0, as Read1DModelFile leaves it.
            Dim NewLayer(NL) As Model_1D_Info
            With sprdLayers.Sheets(0)
                For i = 1 To NL
                    If i < NL Then NewLayer(i).Thk = CSng(.Cells(i - 1, 0).Text)
                    NewLayer(i).Vel = CSng(.Cells(i - 1, 1).Text)
                    NewLayer(i).Den = CSng(.Cells(i - 1, 2).Text)
                    NewLayer(i).Lith = .Cells(i - 1, 3).Text
                Next
            End With

            Layer = NewLayer
            nLayers = NL
            nFaces = NL - 1
            Compute1DLayers()

            ' Units changes only if one of the buttons is checked.
            If optEng.Checked Then Units = "E"
            If optMet.Checked Then Units = "M"

            Close()

        Catch ex As Exception
            MessageBox.Show("Error in computations" & vbCrLf & ex.Message, "Computation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel leaves the model as it was.
        ChkErr = 1
        Close()
    End Sub
End Class
