' Drives a memo-recorder window with four image buttons: record, play back, send and exit. The
' flags flgREC and flgPLAY keep recording and playback mutually exclusive, and each action checks
' them before doing anything. Record and Play each start a one-second timer whose ticks fill the
' progress bar. When the countdown ends, the timer calls the same click handler again, and that
' second call takes the stop branch. Sending hides the buttons behind a sand clock and retries
' until the send succeeds or the user cancels.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security.Cryptography

Public Class frmMain
    ''' <summary>
    ''' Seconds left in the current recording and playback; the timer ticks decrement them.
    ''' </summary>
    Dim RecTime As Integer = 0
    Dim PlayTime As Integer = 0
    Dim flgREC As Boolean = False
    Dim flgPLAY As Boolean = False


    ''' <summary>
    ''' Shows the modal frmConfirm with Msg, right-aligned when Language is "H" and left-aligned
    ''' otherwise. It returns the shared RetVal as it stands once the dialog closes.
    ''' </summary>
    Private Function Confirm(ByVal Msg) As Boolean

        Dim frmConfirmation As New frmConfirm
        If Language = "H" Then
            frmConfirmation.lblMSG.TextAlign = ContentAlignment.TopRight
            frmConfirmation.lblMSG.Text = Msg
        Else
            frmConfirmation.lblMSG.TextAlign = ContentAlignment.TopLeft
            frmConfirmation.lblMSG.Text = Msg
        End If
        frmConfirmation.ShowDialog()
        frmConfirmation.Hide()
        frmConfirmation.Dispose()
        Confirm = RetVal
    End Function

    Private Sub Record()
        ' Record is a toggle: the first call starts recording and the next call stops it, whether
        ' that call comes from a click or from Timer2.
        If flgPLAY Then Exit Sub
        btnSound() ' play BEEP
        If flgREC = False Then
            flgREC = True
            ' An existing memo file needs the user's consent before a new recording starts.
            ' Cancelling clears flgREC again, so the next click starts fresh.
            If File.Exists(MemoFilePath & MemoFileName) Then
                Dim Resp As Boolean
                Dim strMsg As String
                If Language = "H" Then
                    strMsg = "נמצא קובץ תזכורת שלא נשלח" & vbCrLf & "נא לחץ [אישור] על מנת להמשיך ולהקליט תזכורת חדשה או [ביטול] על מנת לחזור"
                Else
                    strMsg = "There is an unsent Memo file." & vbCrLf & "press [OK] to record a new Memo or [Cancel] to go back"
                End If
                Resp = Confirm(strMsg)
                If Resp = False Then
                    flgREC = False
                    Exit Sub
                End If
            End If
            ' imgSaver holds the record icon while the button shows the stop icon, so the stop
            ' branch can put it back.
            imgSaver.Image = imgRecord.Image
            imgRecord.Image = imgStop.Image
            ' For example, with a RECORD_DURATION of 60, Timer2 ticks 60 times at 1000 ms, and the
            ' bar climbs from 0 to 60 before recording stops itself.
            RecTime = RECORD_DURATION
            PBar.Minimum = 0
            PBar.Maximum = RECORD_DURATION
            PBar.Value = 0
            PBar.Visible = True
            Timer2.Interval = 1000
            Timer2.Enabled = True
            StartRecording()
        Else
            flgREC = False
            Timer2.Enabled = False
            StopRecording()
            PBar.Visible = False
            imgRecord.Image = imgSaver.Image
        End If

    End Sub

    Private Sub Play()
        If flgREC Then Exit Sub 'check that no recording is in progress
        If Not File.Exists(MemoFilePath & MemoFileName) Then Exit Sub 'check that the memofile exists
        btnSound() ' play BEEP
        If flgPLAY = False Then
            flgPLAY = True
            imgSaver.Image = imgPlay.Image
            imgPlay.Image = imgStop.Image
            ' The bar's maximum and the countdown both come from the memo's WAV length, so the bar
            ' fills exactly as PlayTime reaches zero.
            PlayTime = WAV_Duration(MemoFilePath & MemoFileName)
            PBar.Minimum = 0
            PBar.Maximum = PlayTime
            PBar.Value = 0
            PBar.Visible = True
            Timer1.Interval = 1000
            Timer1.Enabled = True
            PlayMemo()
        Else
            ' This is the stop branch; it restores the play icon saved in imgSaver.
            flgPLAY = False
            imgPlay.Image = imgSaver.Image
            Timer1.Enabled = False
            PBar.Visible = False
            StopPlay()
        End If

    End Sub

    Private Sub AppExit()

        ' Exit is ignored while recording or playback is running.
        If flgREC Or flgPLAY Then Exit Sub 'check if there is a processing going on
        btnSound() ' play BEEP
        PlayWAV(MemoFilePath & "Gong.wav")
        Application.Exit()

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadINI()
        If Language = "H" Then
            txtRecord = "הקלט"
            txtPlay = "השמע"
            txtSend = "שלח"
            txtExit = "צא"
            txtStop = "עצור"
            txtSending = "שולח"
        End If

        ' Pins both labels 5 pixels above the form's bottom edge.
        lblTELNERA.Top = Height - lblTELNERA.Height - 5
        lblVersion.Top = Height - lblVersion.Height - 5
        lblVersion.Text = "V " & "1.00.00"
        PlayWAV(MemoFilePath & "\Splat.wav")

    End Sub

    Private Function Send() As Boolean

        Send = SendMailMemo_OUTLOOK()

    End Function

    Private Sub MailMemo()

        Dim blnRes As Boolean
        Dim strMsg As String = ""
        blnRes = False

        If flgPLAY Or flgREC Then Exit Sub 'check if there is a processing going on
        If Not File.Exists(MemoFilePath & MemoFileName) Then Exit Sub 'check that the memofile exists
        btnSound() ' play BEEP

        imgExit.Visible = False
        imgRecord.Visible = False
        imgPlay.Visible = False
        imgSend.Visible = False
        imgSandClock.Visible = True
        Refresh()
        ' Each failed send sounds an error and asks to retry. OK hides the buttons again and
        ' loops, while Cancel leaves the loop.
        Do
            blnRes = Send()
            If blnRes = True Then
                PlayWAV(MemoFilePath & "\Gong.wav")
                ' After a successful send the application is asked to exit; Exit Do stops the loop
                ' in the meantime.
                Application.Exit()
                Exit Do
            Else
                errSound()
                If Language = "H" Then
                    strMsg = "תקלה במשלוח המזכר" & vbCrLf & "לנסיון חוזר הקש אישור"
                Else
                    strMsg = "Error Sending Memo" & vbCrLf & "Tap OK to retry"
                End If
                blnRes = Confirm(strMsg)
                If blnRes = False Then Exit Do
                imgExit.Visible = False
                imgRecord.Visible = False
                imgPlay.Visible = False
                imgSend.Visible = False
                imgSandClock.Visible = True
                Refresh()
            End If
        Loop
        ' The buttons come back only when the user declines a retry.
        imgExit.Visible = True
        imgRecord.Visible = True
        imgPlay.Visible = True
        imgSend.Visible = True
        imgSandClock.Visible = False
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        RecTime = RecTime - 1
        PBar.Value = PBar.Value + 1
        If RecTime <= 0 Then
            Timer2.Enabled = False
            ' Re-enters Record with flgREC still True, which stops recording and resets the UI.
            imgRecord_Click("", EventArgs.Empty)
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        PlayTime = PlayTime - 1
        PBar.Value = PBar.Value + 1
        If PlayTime <= 0 Then
            Timer1.Enabled = False
            ' Re-enters Play while flgPLAY is True, so playback stops and the play icon returns.
            imgPlay_Click("", EventArgs.Empty)
        End If

    End Sub

    Private Sub imgRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgRecord.Click
        Record()
    End Sub

    Private Sub imgPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgPlay.Click
        Play()
    End Sub

    Private Sub imgSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgSend.Click
        MailMemo()
    End Sub

    Private Sub imgExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgExit.Click
        AppExit()
    End Sub


End Class
