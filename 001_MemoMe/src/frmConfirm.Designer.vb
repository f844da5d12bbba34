<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfirm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfirm))
        Me.lblProgName1 = New System.Windows.Forms.Label
        Me.lblMSG = New System.Windows.Forms.Label
        Me.imgOK = New System.Windows.Forms.PictureBox
        Me.imgCancel = New System.Windows.Forms.PictureBox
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
        'lblMSG
        '
        Me.lblMSG.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblMSG.ForeColor = System.Drawing.Color.Teal
        Me.lblMSG.Location = New System.Drawing.Point(18, 49)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.Size = New System.Drawing.Size(204, 138)
        Me.lblMSG.Text = "There is an unsent Memo file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "press [OverWrite] to record a new Memo" & _
            " or [Keep] to go back" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'imgOK
        '
        Me.imgOK.Image = CType(resources.GetObject("imgOK.Image"), System.Drawing.Image)
        Me.imgOK.Location = New System.Drawing.Point(134, 196)
        Me.imgOK.Name = "imgOK"
        Me.imgOK.Size = New System.Drawing.Size(93, 86)
        Me.imgOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'imgCancel
        '
        Me.imgCancel.Image = CType(resources.GetObject("imgCancel.Image"), System.Drawing.Image)
        Me.imgCancel.Location = New System.Drawing.Point(14, 196)
        Me.imgCancel.Name = "imgCancel"
        Me.imgCancel.Size = New System.Drawing.Size(93, 86)
        Me.imgCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'frmConfirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.ControlBox = False
        Me.Controls.Add(Me.imgCancel)
        Me.Controls.Add(Me.imgOK)
        Me.Controls.Add(Me.lblMSG)
        Me.Controls.Add(Me.lblProgName1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConfirm"
        Me.Text = "MemoMe"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblProgName1 As System.Windows.Forms.Label
    Friend WithEvents lblMSG As System.Windows.Forms.Label
    Friend WithEvents imgOK As System.Windows.Forms.PictureBox
    Friend WithEvents imgCancel As System.Windows.Forms.PictureBox

End Class
