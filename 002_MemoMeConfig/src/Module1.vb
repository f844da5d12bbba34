''' <summary>
''' Saves the MemoMe parameter form to a six-line INI text file beside the executable and loads it
''' back. SaveINI first submits a welcome message to the entered address through OutlookSendMail,
''' using the account chosen in cmbHow2Send. It writes the file only when that submission succeeds,
''' and RetVal tells callers which way it went. LoadINI fills the account list from the device,
''' applies defaults, then replaces them from the file if it exists. Both methods handle the same
''' lines in the same order, so a change to one needs the matching change in the other.
''' </summary>
Module Module1

    ''' <summary>
    ''' Folder of the running assembly's first module; INIFilePath is built from it, so the INI file
    ''' sits next to the program.
    ''' </summary>
    Public AppPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    Public INIFileName As String = "MemoMe.INI"
    Public INIFilePath As String = AppPath & "\"

    Private pSMTPServer As String
    Private pUsername As String
    Private pPassword As String
    Private pFrom As String
    Public RetVal As Boolean = False

    Public Sub SaveINI()

        Dim INIFullPath As String = INIFilePath & INIFileName
        Dim StreamWriter As System.IO.StreamWriter
        Dim VerificationSent As Boolean = False

        ' Cleared first so a caller never sees a stale True from an earlier save.
        RetVal = False

        '================================
        ' send welcome 2 memome notice
        '================================

        If frmParameters.cmbLanguage.Text = "English" Then

            ' Only the subject differs by language. ShowMsgs is False, so OutlookSendMail stays
            ' silent and the message boxes below are the only feedback.
            VerificationSent = OUTLOOK_SendMail.OutlookSendMail(frmParameters.cmbHow2Send.Text, "MemoMe", frmParameters.txtEmail.Text, _
                "Welcome to MemoMe", _
                "MemoMe - Voice Memo 2 Myself Welcome Notice", _
                "", False, False)
        Else
            VerificationSent = OUTLOOK_SendMail.OutlookSendMail(frmParameters.cmbHow2Send.Text, "MemoMe", frmParameters.txtEmail.Text, _
                  "ברוכים הבאים ל MemoMe", _
                  "MemoMe - Voice Memo 2 Myself Welcome Notice", _
                  "", False, False)


        End If

        If VerificationSent = True Then


            ' The file is recreated from scratch rather than appended to.
            If System.IO.File.Exists(INIFullPath) Then
                System.IO.File.Delete(INIFullPath)
            End If
            '================================
            ' create new ini file
            '================================

            StreamWriter = System.IO.File.CreateText(INIFullPath)

            ' Line order is email, backup flag, language, sound flag, record time, account, with
            ' flags stored as 1 or 0; LoadINI reads them back in exactly this order.
            StreamWriter.WriteLine(frmParameters.txtEmail.Text)
            StreamWriter.WriteLine(IIf(frmParameters.chkSaveMemo.Checked = True, "1", "0")) 'backup memos
            StreamWriter.WriteLine(frmParameters.cmbLanguage.Text)
            StreamWriter.WriteLine(IIf(frmParameters.ChkSoundFX.Checked = True, "1", "0")) 'SoundFX
            StreamWriter.WriteLine(frmParameters.cmbRecordTime.Text)
            StreamWriter.WriteLine(frmParameters.cmbHow2Send.Text)

            ' close ini file

            StreamWriter.Flush()
            StreamWriter.Close()

            MsgBox("Parameters Verified & Saved", MsgBoxStyle.Information, "Save Parameters")
            RetVal = True
        Else
            MsgBox("Email Validation FAILED" & vbCrLf & _
                   "Please check the data you entered and try again", MsgBoxStyle.Critical, "Error")
            RetVal = False
        End If
    End Sub

    Public Sub LoadINI()


        Dim INIFullPath As String = INIFilePath & INIFileName
        Dim i As Integer = 0
        Dim outlook As New OutlookSession()
        Dim StreamReader As System.IO.StreamReader

        For i = 0 To outlook.EmailAccounts.Count - 1
            frmParameters.cmbHow2Send.Items.Add(outlook.EmailAccounts(i).Name)
        Next
        outlook.Dispose()

        ' Index 0 is invalid on an empty list: the account list holds an item only when the device
        ' has a mail account.
        If frmParameters.cmbHow2Send.Items.Count > 0 Then frmParameters.cmbHow2Send.SelectedIndex = 0
        ' These defaults stay in effect when no file exists; otherwise the values read below
        ' replace them.
        frmParameters.cmbLanguage.SelectedIndex = 0
        frmParameters.cmbRecordTime.SelectedIndex = 0
        frmParameters.ChkSoundFX.Checked = True
        frmParameters.chkSaveMemo.Checked = False

        If Not System.IO.File.Exists(INIFullPath) Then

            Exit Sub
        End If
        StreamReader = System.IO.File.OpenText(INIFullPath)

        frmParameters.txtEmail.Text = StreamReader.ReadLine()

        ' A flag is set only when its line is exactly 1. For a short file, ReadLine returns
        ' Nothing, which leaves the box unchecked.
        frmParameters.chkSaveMemo.Checked = (StreamReader.ReadLine() = "1") 'backup memos
        frmParameters.cmbLanguage.Text = StreamReader.ReadLine()
        frmParameters.ChkSoundFX.Checked = (StreamReader.ReadLine() = "1") 'SoundFX
        frmParameters.cmbRecordTime.Text = StreamReader.ReadLine()
        frmParameters.cmbHow2Send.Text = StreamReader.ReadLine()

        StreamReader.Close()

    End Sub


End Module
