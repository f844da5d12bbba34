''' <summary>
''' Startup splash form: beeps when loaded, and its button opens frmParameters and hides itself.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Beep()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        frmParameters.Show()

        Me.Hide()

    End Sub
End Class
