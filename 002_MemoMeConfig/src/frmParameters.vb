Public Class frmParameters

    Private Sub frmParameters_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadINI()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Stays open for corrections until the parameters are verified and saved.
        SaveINI()
        If RetVal Then
            Application.Exit()
        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' The splash is only hidden, so the application is ended as a whole.
        Application.Exit()

    End Sub
End Class
