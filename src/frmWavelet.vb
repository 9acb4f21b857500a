''' <summary>
''' Computes the wavelet of type Wavelet.nType (set by the menu item before the form is created),
''' finds its Fourier sine coefficients, resynthesizes it from them and draws both.
''' </summary>
Public Class frmWavelet

    ''' <summary>The user wavelet file (type 4), filled from the Open dialog.</summary>
    Friend WaveletFile As String = ""

    Private Sub frmWavelet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = NameWaveletType(Wavelet.nType)
        lblDecrement.Visible = (Wavelet.nType = 2)
        editDecrement.Visible = (Wavelet.nType = 2)
        cmdOpen.Visible = (Wavelet.nType = 4)
        lblFile.Visible = (Wavelet.nType = 4)
        ' A user wavelet takes its point count from the file.
        editNumPts.ReadOnly = (Wavelet.nType = 4)

    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click

        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            WaveletFile = OpenFileDialog.FileName
            lblFile.Text = System.IO.Path.GetFileName(WaveletFile)
            cmdAccept.PerformClick()
        End If

    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        If Wavelet.nType = 4 Then
            ReadUserWaveletFile(WaveletFile)
            If ChkErr <> 0 Then
                ChkErr = 0
                Exit Sub
            End If
            editNumPts.Text = Wavelet.NumPts
        End If
        Wavelet.NumPts = Val(editNumPts.Text)
        If Wavelet.NumPts < 2 Then
            MsgBox("The number of points must be at least 2.", MsgBoxStyle.Exclamation, "Input Error")
            Exit Sub
        End If
        If Wavelet.nType = 2 Then
            Wavelet.Decrement = Val(editDecrement.Text)
            If Wavelet.Decrement <= 0 Then
                MsgBox("The decrement must be above 0 %.", MsgBoxStyle.Exclamation, "Input Error")
                Exit Sub
            End If
        End If

        ComputeWavelet()
        Fourier_Coefficents()
        editCoefficients.Text = TxtBuffer
        FourierSynthesis()
        DrawWavelet(Wavelet.Amp, Wavelet.NumPts, picWavelet)
        DrawWavelet(Wavelet.AmpFC, Wavelet.NumPts, picSynthesis)

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

End Class
