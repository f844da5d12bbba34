''' <summary>
''' Asks the user to confirm something: it plays Alarm2.wav from MemoFilePath on load, and OK or
''' Cancel plays the button sound, stores True or False in RetVal, then closes the form.
''' </summary>
Public Class frmConfirm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmConfirm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PlayWAV(MemoFilePath & "\Alarm2.wav")
    End Sub
    Private Sub imgOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgOK.Click
        btnSound()
        RetVal = True
        MyClass.Close()
    End Sub
    Private Sub imgCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCancel.Click
        btnSound()
        RetVal = False
        MyClass.Close()
    End Sub

End Class
