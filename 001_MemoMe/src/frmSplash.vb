''' <summary>
''' Splash form whose one-shot timer checks for the INI after loading, then either opens the main
''' form or exits the application.
''' </summary>
Public Class frmSplash

  Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Timer1.Enabled = True
  End Sub

  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    Timer1.Enabled = False
    If ChkINI() Then
      frmMain.Show()
      Me.Hide()
    Else
      Me.Hide()
      Application.Exit()
    End If
  End Sub

End Class
