Imports MemoMe

Public Class MemoMeTests
    Implements IDisposable

    ''' <summary>
    ''' This is the recording the program keeps until it is mailed; it is deleted before each test
    ''' so that no unsent memo is left over.
    ''' </summary>
    Private ReadOnly Memo As String = Path.Combine(Module1.AppPath, "MemoMe.WAV")
    Private ReadOnly Account As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mail", "Personal")

    ''' <summary>
    ''' Removes the memo and any kept MemoMe-*.wav copies, then rebuilds the mail store with
    ''' Personal as the only account, so an INI naming another account makes the stub's Send throw.
    ''' </summary>
    Public Sub New()
        File.Delete(Memo)
        For Each f As String In Directory.GetFiles(Module1.AppPath, "MemoMe-*.wav")
            File.Delete(f)
        Next
        If Directory.Exists(Path.GetDirectoryName(Account)) Then Directory.Delete(Path.GetDirectoryName(Account), True)
        Directory.CreateDirectory(Account)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Sub WriteINI(ParamArray lines As String())
        File.WriteAllLines(Path.Combine(Module1.AppPath, "MemoMe.INI"), lines)
    End Sub

    ''' <summary>
    ''' The INI is written before Show because the main screen's Load reads it, as J2 checks.
    ''' </summary>
    Private Function OpenMain(ParamArray lines As String()) As frmMain
        WriteINI(lines)
        Dim main As frmMain = MemoMe.My.MyProject.Forms.frmMain
        main.Show()
        Pump(100)
        Return main
    End Function

    ' Answers the confirm screen with OK or Cancel and keeps the message it showed.
    Private ConfirmText As String
    ''' <summary>
    ''' frmConfirm is shown modally, so OnModal's timer taps imgOK or imgCancel from inside its
    ''' loop.
    ''' </summary>
    Private Sub OnConfirm(ByVal tapOK As Boolean)
        OnModal(Sub(f)
                    Dim confirm As frmConfirm = CType(f, frmConfirm)
                    ConfirmText = confirm.lblMSG.Text
                    Tap(If(tapOK, confirm.imgOK, confirm.imgCancel))
                End Sub)
    End Sub

    ''' <summary>
    ''' The recorder stub writes silence that lasts as long as the pump, so 2200 ms gives a memo
    ''' that WAV_Duration reports as 2 seconds.
    ''' </summary>
    Private Sub RecordMemo(ByVal ms As Integer)
        Module1.StartRecording()
        Pump(ms)
        Module1.StopRecording()
    End Sub

    <Fact> Sub J1_SplashOpensMainScreenOnlyWithINI()
        WriteINI("me@example.com", "0", "English", "0", "30", "Personal")
        Dim splash As New frmSplash
        splash.Show()
        ' Three seconds of pumping give the splash time to move on or to show the missing-INI
        ' error.
        Pump(3000)
        Assert.False(splash.Visible)
        Assert.True(MemoMe.My.MyProject.Forms.frmMain.Visible)
        CloseAll()

        File.Delete(Path.Combine(Module1.AppPath, "MemoMe.INI"))
        splash = New frmSplash
        OnModal(Sub(f) f.Close())
        splash.Show()
        Pump(3000)
        Assert.Equal("INI not found error", LastModal)
        Assert.True(splash.IsDisposed)
    End Sub

    <Fact> Sub J2_MainScreenLoadsINIAndHebrewPrompts()
        OpenMain("me@example.com", "1", "Hebrew", "1", "45", "Personal")
        Assert.Equal("me@example.com", Module1.txtEmail)
        Assert.True(Module1.flgAutoSaveMemo)
        Assert.Equal("H", Module1.Language)
        Assert.Equal(45, Module1.RECORD_DURATION)
        Assert.Equal("Personal", Module1.How2Send)
        Assert.Equal("הקלט", Module1.txtRecord)
    End Sub

    <Fact> Sub LoadINI_Rules()
        ' yes is not read as 1, the language matches regardless of case, and the seconds come from
        ' the leading number of 20 seconds.
        WriteINI("a@b.c", "yes", "hEbReW", "1", "20 seconds", "Work")
        Module1.LoadINI()
        Assert.False(Module1.flgAutoSaveMemo)
        Assert.Equal("H", Module1.Language)
        Assert.Equal(20, Module1.RECORD_DURATION)

        ' An unknown language falls back to E, and a non-numeric duration gives 0.
        WriteINI("a@b.c", "1", "Francais", "0", "abc", "Work")
        Module1.LoadINI()
        Assert.True(Module1.flgAutoSaveMemo)
        Assert.Equal("E", Module1.Language)
        Assert.Equal(0, Module1.RECORD_DURATION)
    End Sub

    <Fact> Sub J3_RecordRunsUntilTappedOrTimeIsUp()
        Dim main As frmMain = OpenMain("me@example.com", "0", "English", "0", "30", "Personal")
        Tap(main.imgRecord)
        Assert.True(main.PBar.Visible)
        Pump(2200)
        Tap(main.imgRecord)
        Assert.False(main.PBar.Visible)
        Assert.Equal(2L, Module1.WAV_Duration(Memo))

        ' This is set directly rather than through the INI; the recorder stub cuts the file at
        ' this many seconds, so 1800 ms of pumping still yields one second.
        Module1.RECORD_DURATION = 1
        ' A memo from the first recording already exists, so tapping record first asks in a MemoMe
        ' box, and OK lets the new one replace it.
        OnConfirm(True)
        Tap(main.imgRecord)
        Assert.Equal("MemoMe", LastModal)
        Assert.True(main.PBar.Visible)
        Pump(1800)
        Assert.False(main.PBar.Visible)
        Assert.Equal(1L, Module1.WAV_Duration(Memo))
    End Sub

    <Fact> Sub J3_UnsentMemoIsKeptOnCancel()
        Dim main As frmMain = OpenMain("me@example.com", "0", "English", "0", "30", "Personal")
        RecordMemo(2200)
        ' Cancel leaves the 2-second memo in place and starts no recording.
        OnConfirm(False)
        Tap(main.imgRecord)
        Assert.StartsWith("There is an unsent Memo file.", ConfirmText)
        Assert.False(main.PBar.Visible)
        Assert.Equal(2L, Module1.WAV_Duration(Memo))
    End Sub

    <Fact> Sub J4_PlayRunsForTheMemoLength()
        Dim main As frmMain = OpenMain("me@example.com", "0", "English", "0", "30", "Personal")
        ' There is no memo yet, so play shows no progress bar.
        Tap(main.imgPlay)
        Assert.False(main.PBar.Visible)

        RecordMemo(2200)
        Tap(main.imgPlay)
        Assert.True(main.PBar.Visible)
        ' The bar's maximum is the memo's length in seconds, and 2600 ms outlasts the 2-second
        ' memo.
        Assert.Equal(2, main.PBar.Maximum)
        Pump(2600)
        Assert.False(main.PBar.Visible)
    End Sub

    <Fact> Sub J5_SendMailsMemoKeepsCopyAndEnds()
        ' The second line, 1, turns on autosave, so a MemoMe-*.wav copy is kept while MemoMe.WAV
        ' is removed after sending; the recipient's name is the address itself.
        Dim main As frmMain = OpenMain("me@example.com", "1", "English", "0", "30", "Personal")
        RecordMemo(1000)
        Tap(main.imgSend)
        Dim mails As String() = Directory.GetFiles(Account, "*.eml")
        Assert.Single(mails)
        Dim mail As String = File.ReadAllText(mails(0))
        Assert.Contains("To: ""me@example.com"" <me@example.com>", mail)
        Assert.Contains("filename=MemoMe.WAV", mail)
        Assert.False(File.Exists(Memo))
        Assert.Single(Directory.GetFiles(Module1.AppPath, "MemoMe-*.wav"))
        Assert.True(main.IsDisposed)
    End Sub

    <Fact> Sub J5_FailedSendOffersRetryAndKeepsMemo()
        ' Nobody has no folder in the mail store, so the stub's Send throws and the program offers
        ' a retry; Cancel keeps both the memo and the send button.
        Dim main As frmMain = OpenMain("me@example.com", "0", "English", "0", "30", "Nobody")
        RecordMemo(1000)
        OnConfirm(False)
        Tap(main.imgSend)
        Assert.Equal("Error Sending Memo" & vbCrLf & "Tap OK to retry", ConfirmText)
        Assert.True(File.Exists(Memo))
        Assert.True(main.imgSend.Visible)
        Assert.Empty(Directory.GetFiles(Account))
    End Sub

    <Fact> Sub SendMailMemo_WithoutAutosaveOrAddress()
        WriteINI("me@example.com", "0", "English", "0", "30", "Personal")
        Module1.LoadINI()
        RecordMemo(500)
        ' True means the memo was sent; autosave is off, so no copy is left.
        Assert.True(Module1.SendMailMemo_OUTLOOK())
        Assert.False(File.Exists(Memo))
        Assert.Empty(Directory.GetFiles(Module1.AppPath, "MemoMe-*.wav"))

        ' With no address, the send returns False and the memo stays for later.
        Module1.txtEmail = ""
        RecordMemo(500)
        Assert.False(Module1.SendMailMemo_OUTLOOK())
        Assert.True(File.Exists(Memo))
    End Sub

    <Fact> Sub J6_ExitWaitsForRecording()
        Dim main As frmMain = OpenMain("me@example.com", "0", "English", "0", "30", "Personal")
        Tap(main.imgRecord)
        ' Exit is ignored while recording; once the second record tap stops the recording, exit
        ' closes the screen.
        Tap(main.imgExit)
        Assert.False(main.IsDisposed)
        Tap(main.imgRecord)
        Tap(main.imgExit)
        Assert.True(main.IsDisposed)
    End Sub
End Class
