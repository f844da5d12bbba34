<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParameters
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
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.chkSaveMemo = New System.Windows.Forms.CheckBox()
        Me.ChkSoundFX = New System.Windows.Forms.CheckBox()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.lblRecordTime = New System.Windows.Forms.Label()
        Me.cmbRecordTime = New System.Windows.Forms.ComboBox()
        Me.lblHow2Send = New System.Windows.Forms.Label()
        Me.cmbHow2Send = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(8, 10)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(224, 18)
        Me.lblEmail.Text = "E-mail address"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(8, 30)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(224, 21)
        Me.txtEmail.TabIndex = 0
        '
        'chkSaveMemo
        '
        Me.chkSaveMemo.Location = New System.Drawing.Point(8, 60)
        Me.chkSaveMemo.Name = "chkSaveMemo"
        Me.chkSaveMemo.Size = New System.Drawing.Size(224, 20)
        Me.chkSaveMemo.TabIndex = 1
        Me.chkSaveMemo.Text = "Keep a copy of each memo sent"
        '
        'ChkSoundFX
        '
        Me.ChkSoundFX.Location = New System.Drawing.Point(8, 84)
        Me.ChkSoundFX.Name = "ChkSoundFX"
        Me.ChkSoundFX.Size = New System.Drawing.Size(224, 20)
        Me.ChkSoundFX.TabIndex = 2
        Me.ChkSoundFX.Text = "Sound effects"
        '
        'lblLanguage
        '
        Me.lblLanguage.Location = New System.Drawing.Point(8, 116)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(96, 18)
        Me.lblLanguage.Text = "Language"
        '
        'cmbLanguage
        '
        Me.cmbLanguage.Items.Add("English")
        Me.cmbLanguage.Items.Add("Hebrew")
        Me.cmbLanguage.Location = New System.Drawing.Point(108, 112)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(124, 22)
        Me.cmbLanguage.TabIndex = 3
        '
        'lblRecordTime
        '
        Me.lblRecordTime.Location = New System.Drawing.Point(8, 146)
        Me.lblRecordTime.Name = "lblRecordTime"
        Me.lblRecordTime.Size = New System.Drawing.Size(96, 18)
        Me.lblRecordTime.Text = "Record seconds"
        '
        'cmbRecordTime
        '
        Me.cmbRecordTime.Items.Add("30")
        Me.cmbRecordTime.Items.Add("60")
        Me.cmbRecordTime.Items.Add("90")
        Me.cmbRecordTime.Items.Add("120")
        Me.cmbRecordTime.Location = New System.Drawing.Point(108, 142)
        Me.cmbRecordTime.Name = "cmbRecordTime"
        Me.cmbRecordTime.Size = New System.Drawing.Size(124, 22)
        Me.cmbRecordTime.TabIndex = 4
        '
        'lblHow2Send
        '
        Me.lblHow2Send.Location = New System.Drawing.Point(8, 176)
        Me.lblHow2Send.Name = "lblHow2Send"
        Me.lblHow2Send.Size = New System.Drawing.Size(96, 18)
        Me.lblHow2Send.Text = "Mail account"
        '
        'cmbHow2Send
        '
        Me.cmbHow2Send.Location = New System.Drawing.Point(108, 172)
        Me.cmbHow2Send.Name = "cmbHow2Send"
        Me.cmbHow2Send.Size = New System.Drawing.Size(124, 22)
        Me.cmbHow2Send.TabIndex = 5
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(8, 270)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 37)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(132, 270)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(100, 37)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "Exit"
        '
        'frmParameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cmbHow2Send)
        Me.Controls.Add(Me.lblHow2Send)
        Me.Controls.Add(Me.cmbRecordTime)
        Me.Controls.Add(Me.lblRecordTime)
        Me.Controls.Add(Me.cmbLanguage)
        Me.Controls.Add(Me.lblLanguage)
        Me.Controls.Add(Me.ChkSoundFX)
        Me.Controls.Add(Me.chkSaveMemo)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblEmail)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmParameters"
        Me.Text = "MemoMe Config"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents chkSaveMemo As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSoundFX As System.Windows.Forms.CheckBox
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lblRecordTime As System.Windows.Forms.Label
    Friend WithEvents cmbRecordTime As System.Windows.Forms.ComboBox
    Friend WithEvents lblHow2Send As System.Windows.Forms.Label
    Friend WithEvents cmbHow2Send As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
