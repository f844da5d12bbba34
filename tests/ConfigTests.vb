Imports MemoMe_Config

Public Class ConfigTests
    Implements IDisposable

    ''' <summary>
    ''' The settings file both programs use; these tests write it by hand, read back what SaveINI
    ''' wrote, and have MemoMe's own LoadINI read it.
    ''' </summary>
    Private ReadOnly INI As String = Path.Combine(Module1.AppPath, "MemoMe.INI")
    ''' <summary>
    ''' The same folder the PocketOutlook stub uses as its mail store, so each sub-folder made here
    ''' is an e-mail account and each sent mail lands in it as a .eml file.
    ''' </summary>
    Private ReadOnly MailStore As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mail")

    ''' <summary>
    ''' xUnit builds a new instance per test, so each test starts with no INI and exactly the
    ''' accounts Personal and Work; the stub sorts folder names, so Personal comes first.
    ''' </summary>
    Public Sub New()
        File.Delete(INI)
        If Directory.Exists(MailStore) Then Directory.Delete(MailStore, True)
        Directory.CreateDirectory(Path.Combine(MailStore, "Personal"))
        Directory.CreateDirectory(Path.Combine(MailStore, "Work"))
    End Sub

    ''' <summary>
    ''' Disposing every open form makes the next My.Forms access create a fresh default
    ''' frmParameters instead of handing back the disposed one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Function OpenParameters() As frmParameters
        ' The default instance is the one the program's own code reaches; Show raises Load, which
        ' runs LoadINI, and the pump lets that finish.
        Dim form As frmParameters = MemoMe_Config.My.MyProject.Forms.frmParameters
        form.Show()
        Pump(100)
        Return form
    End Function

    <Fact> Sub J7_SplashOKOpensSettings()
        Dim splash As New frmSplash
        splash.Show()
        Tap(splash.Button1)
        Pump(100)
        Assert.False(splash.Visible)
        Assert.True(MemoMe_Config.My.MyProject.Forms.frmParameters.Visible)
    End Sub

    <Fact> Sub J8_ListsAccountsSetsDefaultsShowsINI()
        Dim form As frmParameters = OpenParameters()
        Assert.Equal(New Object() {"Personal", "Work"}, form.cmbHow2Send.Items.Cast(Of Object).ToArray())
        Assert.Equal("Personal", form.cmbHow2Send.Text)
        Assert.Equal("English", form.cmbLanguage.Text)
        Assert.Equal("30", form.cmbRecordTime.Text)
        Assert.True(form.ChkSoundFX.Checked)
        Assert.False(form.chkSaveMemo.Checked)
        CloseAll()

        ' The INI lines, in order, are address, save-memo flag, language, sound-effects flag,
        ' record seconds and account; here 1 ticks chkSaveMemo and 0 clears ChkSoundFX.
        File.WriteAllLines(INI, {"me@example.com", "1", "Hebrew", "0", "60", "Work"})
        form = OpenParameters()
        Assert.Equal("me@example.com", form.txtEmail.Text)
        Assert.True(form.chkSaveMemo.Checked)
        Assert.Equal("Hebrew", form.cmbLanguage.Text)
        Assert.False(form.ChkSoundFX.Checked)
        Assert.Equal("60", form.cmbRecordTime.Text)
        Assert.Equal("Work", form.cmbHow2Send.Text)

        ' A handheld with no mail account: the list stays empty and the rest still loads.
        CloseAll()
        ' Without the Mail folder, the stub's EmailAccounts returns an empty list.
        Directory.Delete(MailStore, True)
        form = OpenParameters()
        Assert.Empty(form.cmbHow2Send.Items)
        Assert.Equal("me@example.com", form.txtEmail.Text)
    End Sub

    <Fact> Sub J9_SaveMailsWelcomeThenWritesINIThatMemoMeReads()
        Dim form As frmParameters = OpenParameters()
        form.txtEmail.Text = "me@example.com"
        form.chkSaveMemo.Checked = True
        form.cmbRecordTime.Text = "90"
        form.cmbHow2Send.Text = "Work"
        ' This is armed before the tap because Tap runs btnSave's handler synchronously and its
        ' MsgBox blocks; the timer fires inside that modal loop and closes the box.
        OnModal(Sub(f) f.Close())
        Tap(form.btnSave)
        Assert.Equal("Save Parameters", LastModal)
        Assert.True(form.IsDisposed)
        ' The fourth line is 1 because ChkSoundFX kept its default; the language is stored as a
        ' word, which MemoMe turns into E below.
        Assert.Equal({"me@example.com", "1", "English", "1", "90", "Work"}, File.ReadAllLines(INI))
        Dim mail As String = File.ReadAllText(Directory.GetFiles(Path.Combine(MailStore, "Work"), "*.eml").Single())
        Assert.Contains("Subject: Welcome to MemoMe", mail)
        Assert.Contains("To: ""MemoMe"" <me@example.com>", mail)

        ' This is qualified with MemoMe because the imported Module1 here belongs to the
        ' configuration program.
        MemoMe.Module1.LoadINI()
        Assert.Equal("me@example.com", MemoMe.Module1.txtEmail)
        Assert.True(MemoMe.Module1.flgAutoSaveMemo)
        Assert.Equal("E", MemoMe.Module1.Language)
        Assert.Equal(90, MemoMe.Module1.RECORD_DURATION)
        Assert.Equal("Work", MemoMe.Module1.How2Send)
    End Sub

    <Fact> Sub J9_FailedValidationWritesNoINI()
        Dim form As frmParameters = OpenParameters()
        OnModal(Sub(f) f.Close())
        ' With nothing filled in, the save fails its checks, so RetVal stays False and
        ' btnSave_Click skips Application.Exit.
        Tap(form.btnSave)
        Assert.Equal("Error", LastModal)
        Assert.False(Module1.RetVal)
        Assert.False(File.Exists(INI))
        Assert.True(form.Visible)
    End Sub

    <Fact> Sub SaveINI_HebrewSubject()
        Dim form As frmParameters = OpenParameters()
        form.txtEmail.Text = "me@example.com"
        form.cmbLanguage.Text = "Hebrew"
        OnModal(Sub(f) f.Close())
        ' SaveINI is called directly, so Application.Exit is never reached; the mail goes to
        ' Personal, the first account and so the default.
        Module1.SaveINI()
        Dim mail As String = File.ReadAllText(Directory.GetFiles(Path.Combine(MailStore, "Personal"), "*.eml").Single())
        Assert.DoesNotContain("Welcome to MemoMe", mail)
        Assert.Contains("=D7=91=D7=A8=D7=95=D7=9B=D7=99=D7=9D", mail) ' the subject's first Hebrew word, encoded
        Assert.Equal("Hebrew", File.ReadAllLines(INI)(2))
    End Sub

    <Fact> Sub J10_ExitLeavesWithoutSaving()
        Dim form As frmParameters = OpenParameters()
        form.txtEmail.Text = "me@example.com"
        ' btnExit_Click calls Application.Exit at once, which disposes the form without writing
        ' the INI or sending the welcome mail.
        Tap(form.btnExit)
        Assert.True(form.IsDisposed)
        Assert.False(File.Exists(INI))
        Assert.Empty(Directory.GetFiles(Path.Combine(MailStore, "Personal")))
    End Sub
End Class
