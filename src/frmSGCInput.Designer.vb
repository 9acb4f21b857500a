<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSGCInput
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.lblStrtTime = New System.Windows.Forms.Label
        Me.lblEndTime = New System.Windows.Forms.Label
        Me.lblStrtGain = New System.Windows.Forms.Label
        Me.lblEndGain = New System.Windows.Forms.Label
        Me.lblSeg1 = New System.Windows.Forms.Label
        Me.editStrtTime1 = New System.Windows.Forms.TextBox
        Me.editEndTime1 = New System.Windows.Forms.TextBox
        Me.editStrtGain1 = New System.Windows.Forms.TextBox
        Me.editEndGain1 = New System.Windows.Forms.TextBox
        Me.lblSeg2 = New System.Windows.Forms.Label
        Me.editStrtTime2 = New System.Windows.Forms.TextBox
        Me.editEndTime2 = New System.Windows.Forms.TextBox
        Me.editStrtGain2 = New System.Windows.Forms.TextBox
        Me.editEndGain2 = New System.Windows.Forms.TextBox
        Me.lblSeg3 = New System.Windows.Forms.Label
        Me.editStrtTime3 = New System.Windows.Forms.TextBox
        Me.editEndTime3 = New System.Windows.Forms.TextBox
        Me.editStrtGain3 = New System.Windows.Forms.TextBox
        Me.editEndGain3 = New System.Windows.Forms.TextBox
        Me.cmdAccept = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.lblStrtTime)
        Me.Frame1.Controls.Add(Me.lblEndTime)
        Me.Frame1.Controls.Add(Me.lblStrtGain)
        Me.Frame1.Controls.Add(Me.lblEndGain)
        Me.Frame1.Controls.Add(Me.lblSeg1)
        Me.Frame1.Controls.Add(Me.editStrtTime1)
        Me.Frame1.Controls.Add(Me.editEndTime1)
        Me.Frame1.Controls.Add(Me.editStrtGain1)
        Me.Frame1.Controls.Add(Me.editEndGain1)
        Me.Frame1.Controls.Add(Me.lblSeg2)
        Me.Frame1.Controls.Add(Me.editStrtTime2)
        Me.Frame1.Controls.Add(Me.editEndTime2)
        Me.Frame1.Controls.Add(Me.editStrtGain2)
        Me.Frame1.Controls.Add(Me.editEndGain2)
        Me.Frame1.Controls.Add(Me.lblSeg3)
        Me.Frame1.Controls.Add(Me.editStrtTime3)
        Me.Frame1.Controls.Add(Me.editEndTime3)
        Me.Frame1.Controls.Add(Me.editStrtGain3)
        Me.Frame1.Controls.Add(Me.editEndGain3)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(20, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(392, 132)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Gain Segments"
        '
        'lblStrtTime
        '
        Me.lblStrtTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrtTime.Location = New System.Drawing.Point(90, 22)
        Me.lblStrtTime.Name = "lblStrtTime"
        Me.lblStrtTime.Size = New System.Drawing.Size(70, 13)
        Me.lblStrtTime.TabIndex = 1
        Me.lblStrtTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStrtTime.Text = "Start Time (ms)"
        '
        'lblEndTime
        '
        Me.lblEndTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndTime.Location = New System.Drawing.Point(164, 22)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.Size = New System.Drawing.Size(70, 13)
        Me.lblEndTime.TabIndex = 2
        Me.lblEndTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEndTime.Text = "End Time (ms)"
        '
        'lblStrtGain
        '
        Me.lblStrtGain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrtGain.Location = New System.Drawing.Point(238, 22)
        Me.lblStrtGain.Name = "lblStrtGain"
        Me.lblStrtGain.Size = New System.Drawing.Size(70, 13)
        Me.lblStrtGain.TabIndex = 3
        Me.lblStrtGain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStrtGain.Text = "Start Gain"
        '
        'lblEndGain
        '
        Me.lblEndGain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndGain.Location = New System.Drawing.Point(312, 22)
        Me.lblEndGain.Name = "lblEndGain"
        Me.lblEndGain.Size = New System.Drawing.Size(70, 13)
        Me.lblEndGain.TabIndex = 4
        Me.lblEndGain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEndGain.Text = "End Gain"
        '
        'lblSeg1
        '
        Me.lblSeg1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeg1.Location = New System.Drawing.Point(8, 45)
        Me.lblSeg1.Name = "lblSeg1"
        Me.lblSeg1.Size = New System.Drawing.Size(78, 13)
        Me.lblSeg1.TabIndex = 5
        Me.lblSeg1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSeg1.Text = "Segment 1:"
        '
        'editStrtTime1
        '
        Me.editStrtTime1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editStrtTime1.Location = New System.Drawing.Point(95, 42)
        Me.editStrtTime1.Name = "editStrtTime1"
        Me.editStrtTime1.Size = New System.Drawing.Size(60, 20)
        Me.editStrtTime1.TabIndex = 6
        Me.editStrtTime1.Text = ""
        '
        'editEndTime1
        '
        Me.editEndTime1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editEndTime1.Location = New System.Drawing.Point(169, 42)
        Me.editEndTime1.Name = "editEndTime1"
        Me.editEndTime1.Size = New System.Drawing.Size(60, 20)
        Me.editEndTime1.TabIndex = 7
        Me.editEndTime1.Text = ""
        '
        'editStrtGain1
        '
        Me.editStrtGain1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editStrtGain1.Location = New System.Drawing.Point(243, 42)
        Me.editStrtGain1.Name = "editStrtGain1"
        Me.editStrtGain1.Size = New System.Drawing.Size(60, 20)
        Me.editStrtGain1.TabIndex = 8
        Me.editStrtGain1.Text = ""
        '
        'editEndGain1
        '
        Me.editEndGain1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editEndGain1.Location = New System.Drawing.Point(317, 42)
        Me.editEndGain1.Name = "editEndGain1"
        Me.editEndGain1.Size = New System.Drawing.Size(60, 20)
        Me.editEndGain1.TabIndex = 9
        Me.editEndGain1.Text = ""
        '
        'lblSeg2
        '
        Me.lblSeg2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeg2.Location = New System.Drawing.Point(8, 73)
        Me.lblSeg2.Name = "lblSeg2"
        Me.lblSeg2.Size = New System.Drawing.Size(78, 13)
        Me.lblSeg2.TabIndex = 10
        Me.lblSeg2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSeg2.Text = "Segment 2:"
        '
        'editStrtTime2
        '
        Me.editStrtTime2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editStrtTime2.Location = New System.Drawing.Point(95, 70)
        Me.editStrtTime2.Name = "editStrtTime2"
        Me.editStrtTime2.Size = New System.Drawing.Size(60, 20)
        Me.editStrtTime2.TabIndex = 11
        Me.editStrtTime2.Text = ""
        '
        'editEndTime2
        '
        Me.editEndTime2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editEndTime2.Location = New System.Drawing.Point(169, 70)
        Me.editEndTime2.Name = "editEndTime2"
        Me.editEndTime2.Size = New System.Drawing.Size(60, 20)
        Me.editEndTime2.TabIndex = 12
        Me.editEndTime2.Text = ""
        '
        'editStrtGain2
        '
        Me.editStrtGain2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editStrtGain2.Location = New System.Drawing.Point(243, 70)
        Me.editStrtGain2.Name = "editStrtGain2"
        Me.editStrtGain2.Size = New System.Drawing.Size(60, 20)
        Me.editStrtGain2.TabIndex = 13
        Me.editStrtGain2.Text = ""
        '
        'editEndGain2
        '
        Me.editEndGain2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editEndGain2.Location = New System.Drawing.Point(317, 70)
        Me.editEndGain2.Name = "editEndGain2"
        Me.editEndGain2.Size = New System.Drawing.Size(60, 20)
        Me.editEndGain2.TabIndex = 14
        Me.editEndGain2.Text = ""
        '
        'lblSeg3
        '
        Me.lblSeg3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeg3.Location = New System.Drawing.Point(8, 101)
        Me.lblSeg3.Name = "lblSeg3"
        Me.lblSeg3.Size = New System.Drawing.Size(78, 13)
        Me.lblSeg3.TabIndex = 15
        Me.lblSeg3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSeg3.Text = "Segment 3:"
        '
        'editStrtTime3
        '
        Me.editStrtTime3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editStrtTime3.Location = New System.Drawing.Point(95, 98)
        Me.editStrtTime3.Name = "editStrtTime3"
        Me.editStrtTime3.Size = New System.Drawing.Size(60, 20)
        Me.editStrtTime3.TabIndex = 16
        Me.editStrtTime3.Text = ""
        '
        'editEndTime3
        '
        Me.editEndTime3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editEndTime3.Location = New System.Drawing.Point(169, 98)
        Me.editEndTime3.Name = "editEndTime3"
        Me.editEndTime3.Size = New System.Drawing.Size(60, 20)
        Me.editEndTime3.TabIndex = 17
        Me.editEndTime3.Text = ""
        '
        'editStrtGain3
        '
        Me.editStrtGain3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editStrtGain3.Location = New System.Drawing.Point(243, 98)
        Me.editStrtGain3.Name = "editStrtGain3"
        Me.editStrtGain3.Size = New System.Drawing.Size(60, 20)
        Me.editStrtGain3.TabIndex = 18
        Me.editStrtGain3.Text = ""
        '
        'editEndGain3
        '
        Me.editEndGain3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editEndGain3.Location = New System.Drawing.Point(317, 98)
        Me.editEndGain3.Name = "editEndGain3"
        Me.editEndGain3.Size = New System.Drawing.Size(60, 20)
        Me.editEndGain3.TabIndex = 19
        Me.editEndGain3.Text = ""
        '
        'cmdAccept
        '
        Me.cmdAccept.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAccept.Location = New System.Drawing.Point(150, 164)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(53, 24)
        Me.cmdAccept.TabIndex = 20
        Me.cmdAccept.Text = "&Accept"
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(229, 164)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(53, 24)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "&Cancel"
        '
        'frmSGCInput
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 206)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSGCInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SGC Parameters"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents lblStrtTime As System.Windows.Forms.Label
    Public WithEvents lblEndTime As System.Windows.Forms.Label
    Public WithEvents lblStrtGain As System.Windows.Forms.Label
    Public WithEvents lblEndGain As System.Windows.Forms.Label
    Public WithEvents lblSeg1 As System.Windows.Forms.Label
    Friend WithEvents editStrtTime1 As System.Windows.Forms.TextBox
    Friend WithEvents editEndTime1 As System.Windows.Forms.TextBox
    Friend WithEvents editStrtGain1 As System.Windows.Forms.TextBox
    Friend WithEvents editEndGain1 As System.Windows.Forms.TextBox
    Public WithEvents lblSeg2 As System.Windows.Forms.Label
    Friend WithEvents editStrtTime2 As System.Windows.Forms.TextBox
    Friend WithEvents editEndTime2 As System.Windows.Forms.TextBox
    Friend WithEvents editStrtGain2 As System.Windows.Forms.TextBox
    Friend WithEvents editEndGain2 As System.Windows.Forms.TextBox
    Public WithEvents lblSeg3 As System.Windows.Forms.Label
    Friend WithEvents editStrtTime3 As System.Windows.Forms.TextBox
    Friend WithEvents editEndTime3 As System.Windows.Forms.TextBox
    Friend WithEvents editStrtGain3 As System.Windows.Forms.TextBox
    Friend WithEvents editEndGain3 As System.Windows.Forms.TextBox
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
#End Region
End Class
