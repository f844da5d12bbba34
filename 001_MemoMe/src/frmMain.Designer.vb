<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lblProgName1 = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblTELNERA = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.PBar = New System.Windows.Forms.ProgressBar
        Me.imgRecord = New System.Windows.Forms.PictureBox
        Me.imgPlay = New System.Windows.Forms.PictureBox
        Me.imgSend = New System.Windows.Forms.PictureBox
        Me.imgExit = New System.Windows.Forms.PictureBox
        Me.imgStop = New System.Windows.Forms.PictureBox
        Me.imgSaver = New System.Windows.Forms.PictureBox
        Me.imgSandClock = New System.Windows.Forms.PictureBox
        Me.imgBigStop = New System.Windows.Forms.PictureBox
        Me.Timer3 = New System.Windows.Forms.Timer
        Me.SuspendLayout()
        '
        'lblProgName1
        '
        Me.lblProgName1.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblProgName1.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblProgName1.Location = New System.Drawing.Point(30, 4)
        Me.lblProgName1.Name = "lblProgName1"
        Me.lblProgName1.Size = New System.Drawing.Size(181, 32)
        Me.lblProgName1.Text = "MemoMe"
        Me.lblProgName1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblVersion.Location = New System.Drawing.Point(167, 278)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(70, 14)
        Me.lblVersion.Text = "0.0"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTELNERA
        '
        Me.lblTELNERA.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTELNERA.Location = New System.Drawing.Point(3, 278)
        Me.lblTELNERA.Name = "lblTELNERA"
        Me.lblTELNERA.Size = New System.Drawing.Size(131, 14)
        Me.lblTELNERA.Text = "Powered by TELNERA"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'PBar
        '
        Me.PBar.Location = New System.Drawing.Point(9, 267)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(222, 8)
        Me.PBar.Visible = False
        '
        'imgRecord
        '
        Me.imgRecord.Image = CType(resources.GetObject("imgRecord.Image"), System.Drawing.Image)
        Me.imgRecord.Location = New System.Drawing.Point(124, 37)
        Me.imgRecord.Name = "imgRecord"
        Me.imgRecord.Size = New System.Drawing.Size(106, 110)
        Me.imgRecord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'imgPlay
        '
        Me.imgPlay.Image = CType(resources.GetObject("imgPlay.Image"), System.Drawing.Image)
        Me.imgPlay.Location = New System.Drawing.Point(11, 37)
        Me.imgPlay.Name = "imgPlay"
        Me.imgPlay.Size = New System.Drawing.Size(106, 110)
        Me.imgPlay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'imgSend
        '
        Me.imgSend.Image = CType(resources.GetObject("imgSend.Image"), System.Drawing.Image)
        Me.imgSend.Location = New System.Drawing.Point(124, 153)
        Me.imgSend.Name = "imgSend"
        Me.imgSend.Size = New System.Drawing.Size(106, 110)
        Me.imgSend.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'imgExit
        '
        Me.imgExit.Image = CType(resources.GetObject("imgExit.Image"), System.Drawing.Image)
        Me.imgExit.Location = New System.Drawing.Point(11, 153)
        Me.imgExit.Name = "imgExit"
        Me.imgExit.Size = New System.Drawing.Size(106, 110)
        Me.imgExit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'imgStop
        '
        Me.imgStop.Image = CType(resources.GetObject("imgStop.Image"), System.Drawing.Image)
        Me.imgStop.Location = New System.Drawing.Point(131, 4)
        Me.imgStop.Name = "imgStop"
        Me.imgStop.Size = New System.Drawing.Size(106, 110)
        Me.imgStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgStop.Visible = False
        '
        'imgSaver
        '
        Me.imgSaver.Image = CType(resources.GetObject("imgSaver.Image"), System.Drawing.Image)
        Me.imgSaver.Location = New System.Drawing.Point(3, 4)
        Me.imgSaver.Name = "imgSaver"
        Me.imgSaver.Size = New System.Drawing.Size(106, 110)
        Me.imgSaver.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgSaver.Visible = False
        '
        'imgSandClock
        '
        Me.imgSandClock.Image = CType(resources.GetObject("imgSandClock.Image"), System.Drawing.Image)
        Me.imgSandClock.Location = New System.Drawing.Point(23, 48)
        Me.imgSandClock.Name = "imgSandClock"
        Me.imgSandClock.Size = New System.Drawing.Size(194, 198)
        Me.imgSandClock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgSandClock.Visible = False
        '
        'imgBigStop
        '
        Me.imgBigStop.Image = CType(resources.GetObject("imgBigStop.Image"), System.Drawing.Image)
        Me.imgBigStop.Location = New System.Drawing.Point(23, 48)
        Me.imgBigStop.Name = "imgBigStop"
        Me.imgBigStop.Size = New System.Drawing.Size(194, 198)
        Me.imgBigStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgBigStop.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.ControlBox = False
        Me.Controls.Add(Me.imgExit)
        Me.Controls.Add(Me.imgSend)
        Me.Controls.Add(Me.imgPlay)
        Me.Controls.Add(Me.imgRecord)
        Me.Controls.Add(Me.PBar)
        Me.Controls.Add(Me.lblProgName1)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblTELNERA)
        Me.Controls.Add(Me.imgStop)
        Me.Controls.Add(Me.imgSandClock)
        Me.Controls.Add(Me.imgSaver)
        Me.Controls.Add(Me.imgBigStop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "MemoMe"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProgName1 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblTELNERA As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PBar As System.Windows.Forms.ProgressBar
    Friend WithEvents imgRecord As System.Windows.Forms.PictureBox
    Friend WithEvents imgPlay As System.Windows.Forms.PictureBox
    Friend WithEvents imgSend As System.Windows.Forms.PictureBox
    Friend WithEvents imgExit As System.Windows.Forms.PictureBox
    Friend WithEvents imgStop As System.Windows.Forms.PictureBox
    Friend WithEvents imgSaver As System.Windows.Forms.PictureBox
    Friend WithEvents imgSandClock As System.Windows.Forms.PictureBox
    Friend WithEvents imgBigStop As System.Windows.Forms.PictureBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer

End Class
