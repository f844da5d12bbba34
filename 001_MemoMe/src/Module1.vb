' Records a voice memo to one WAV file in the application folder, plays it back, and submits it by
' email through Pocket Outlook, keeping all settings and state in module-level fields. ChkINI must
' succeed before LoadINI, which opens the INI without checking for it. LoadINI fills the fields
' that the other routines read: address, auto-save, language, sound effects, record time and send
' account. StartRecording must run before StopRecording, because it creates the recorder. After a
' successful send, the working memo file is deleted and may first be copied under a timestamped
' name.
Imports OpenNETCF.Media
Module Module1
  Dim pSMTPServer, pUsername, pPassword, pFrom As String
  Private AudioPlayer As New OpenNETCF.Media.SoundPlayer
  Dim AudioStream As IO.Stream
  Dim AudioRecorder As WaveAudio.Recorder
  Public RetVal As Boolean
  ''' <summary>
  ''' Stays False until LoadINI reads the FX line; while False, PlayWAV only beeps.
  ''' </summary>
  Private flgSoundFX As Boolean = False

  ''' <summary>
  ''' This is the directory of the running assembly's first module, and both the INI file and the
  ''' memo files live there.
  ''' </summary>
  Public AppPath As String = IO.Path.GetDirectoryName( _
                 System.Reflection.Assembly.GetExecutingAssembly _
                 ().GetModules()(0).FullyQualifiedName)

  Public RECORD_DURATION As Integer = 30
  Public MemoFileName As String = "MemoMe.WAV"
  ''' <summary>
  ''' Ends with a backslash, so file names are appended directly.
  ''' </summary>
  Public MemoFilePath As String = AppPath & "\"
  ''' <summary>
  ''' This value is passed to OutlookSendMail as the account name.
  ''' </summary>
  Public How2Send As String = "MemoMe" 'NATIVE,OUTLOOK,MemoMe
  Public GlobalError As Boolean = False
  Public Language As String = "E" 'H=HEBREW,E=ENGLISH

  Public txtRecord As String = "Record"
  Public txtPlay As String = "Play"
  Public txtSend As String = "Send"
  Public txtExit As String = "Exit"
  Public txtStop As String = "Stop"
  Public txtSending As String = "Sending"

  Public flgAutoSaveMemo As Boolean = False
  Public flgAuthentication As Boolean = True
  Public txtSMTP As String = ""
  Public txtUser As String = ""
  Public txtPassword As String = ""
  Public txtEmail As String = ""
  Public txtLanguage As String = "English"
  Public txtRecordTime As String = "30"
  Public txtOutlookAccountName As String = ""

  Sub Sleep(ByVal MilliSecs As Integer)
    Threading.Thread.Sleep(MilliSecs)
  End Sub

  'play system WAV
  Sub PlayWAV(ByVal FN As String)

    ' Plays the sound only when effects are on and the file exists; otherwise it falls back to a
    ' system beep, so a missing sound file never stops the caller.
    If flgSoundFX And IO.File.Exists(FN) Then
      AudioPlayer.SoundLocation = FN
      AudioPlayer.Play()
    Else
      Beep()
    End If
  End Sub

  'play created memo
  Sub PlayMemo()
    AudioPlayer.SoundLocation = MemoFilePath & MemoFileName
    AudioPlayer.Play()
  End Sub

  'stop playing memo
  Sub StopPlay()
    AudioPlayer.Stop()
  End Sub


  Sub StartRecording()

    ' File.OpenWrite does not truncate an existing file, so the old memo is deleted first; a
    ' shorter new recording could otherwise leave old bytes at the end.
    If IO.File.Exists(MemoFilePath & MemoFileName) Then IO.File.Delete(MemoFilePath & MemoFileName)

    AudioStream = IO.File.OpenWrite(MemoFilePath & MemoFileName)
    AudioRecorder = New WaveAudio.Recorder

    PlayWAV(MemoFilePath & "\RecStart.WAV")

    ' Records at most RECORD_DURATION seconds into the open stream.
    AudioRecorder.RecordFor(AudioStream, RECORD_DURATION, WaveAudio.SoundFormats.Mono16bit11kHz)
    'PICK LOWER QUALITY TO MINIMIZE SIZE OF FILES
  End Sub

  Sub StopRecording()
    AudioRecorder.Stop()
    PlayWAV(MemoFilePath & "\RecEnd.WAV")


  End Sub

  Function SendMailMemo_OUTLOOK() As Boolean

    Dim Success As Boolean = False
    Dim SaveMemoFN As String = ""

    ' The copy name uses day-month-year and 24-hour time, as in MemoMe-ddMMyyyy-HHmmss.wav.
    SaveMemoFN = MemoFilePath & "MemoMe-" & Format(Now, "ddMMyyyy") & "-" & Format(Now, "HHmmss") & ".wav"

    ' The same address serves as both recipient name and address, and message boxes are turned
    ' off, so only the Boolean result reports the outcome.
    Success = OutlookSendMail(How2Send, txtEmail, txtEmail, "MemoMe - " & Format(Now, "Short Date") & " - " & Format(Now, "hh:mm:ss"), "MemoMe - Voice Memo to myself" & vbCrLf & "Powered by TELNERA" & vbCrLf & "www.telnera.co.il" & vbCrLf, MemoFilePath & MemoFileName, False, False)

    ' The working memo is copied and removed only after a successful submit, so a failed send
    ' leaves it in place to retry.
    If Success Then
      If flgAutoSaveMemo Then
        IO.File.Copy(MemoFilePath & MemoFileName, SaveMemoFN, True)
      End If
      IO.File.Delete(MemoFilePath & MemoFileName)
    End If

    Return Success
  End Function

  ''' <summary>
  ''' Shows a critical alert and returns False when the INI is absent; the caller is expected to
  ''' exit.
  ''' </summary>
  Function ChkINI() As Boolean
    Dim INIpath As String

    INIpath = AppPath & "\MemoMe.INI"
    If Not IO.File.Exists(INIpath) Then
      Beep() : Beep() : Beep()
      MsgBox("INI File was not found" & vbCrLf & "MemoMe cannot run without the INI file" & vbCrLf & "run the MemoMe Config program first" & vbCrLf & "MemoMe will now terminate", MsgBoxStyle.Critical, "INI not found error")
      Return False

    End If

    Return True

  End Function


  ''' <summary>
  ''' Reads six lines in a fixed order: email, auto-save, language, effects, record time and send
  ''' account. Each line is taken whole as the value, and a flag is on only when its line is exactly
  ''' "1".
  ''' </summary>
  Sub LoadINI()
    Dim INIpath, InsertPath As String
    Dim sr As System.IO.StreamReader
    Dim sw As System.IO.StreamWriter

    INIpath = AppPath & "\MemoMe.INI"
    InsertPath = ""

    sr = System.IO.File.OpenText(INIpath) 'MemoMe.INI where it should be

    With sr
      'eMail=xxx@yyy.com
      txtEmail = .ReadLine()

      'AutoSave=1/0
      flgAutoSaveMemo = (.ReadLine = "1")

      'Language=English/Hebrew
      txtLanguage = .ReadLine()
      ' Any value other than "Hebrew" (in any case) selects English.
      Language = IIf(UCase(txtLanguage) = "HEBREW", "H", "E")

      'FX=1/0
      flgSoundFX = (.ReadLine = "1")


      'Time=1/4/ 20/ 32/ 45
      txtRecordTime = .ReadLine()
      ' Val takes the leading number, so "45" gives 45 and a non-numeric line gives 0.
      RECORD_DURATION = Val(txtRecordTime)

      'How2Send=NATIVE
      'How2Send=OUTLOOK
      'How2Send=MemoMe
      How2Send = .ReadLine()

      .Close()
    End With

  End Sub

  ''' <summary>
  ''' Returns 0 when the file is missing; otherwise it estimates seconds from the RIFF size divided
  ''' by bytes per second.
  ''' </summary>
  Function WAV_Duration(ByVal MediaFN As String) As Long
    Dim fs As System.IO.FileStream
    Dim tfi As System.IO.FileInfo
    Dim br As System.IO.BinaryReader
    Dim temp As Integer
    Dim temp_long As Long
    Dim file_size, sample_rate, block_align As Long
    Dim buff(4) As Char

    'DETERMINE IF FILE EXISTS
    If IO.File.Exists(MediaFN) = False Then
      Return 0
    Else
      'OPEN SOUND FILE
      fs = New System.IO.FileStream(MediaFN, IO.FileMode.Open, IO.FileAccess.Read)
      br = New System.IO.BinaryReader(fs)

      Try
        'READ THE FIRST 12 BYTES
        buff = br.ReadChars(4) 'Chars RIFF
        file_size = br.ReadInt32() 'File size
        buff = br.ReadChars(4) 'Chars WAVE
        buff = br.ReadChars(4) 'Chars fmt


        ' Reads the header fields in sequence and assumes the fmt chunk starts at byte 12. The two
        ' Int16 reads only skip the byte-rate field so that the block align at byte 32 can be
        ' reached.
        temp_long = br.ReadInt32() 'Chunck length
        temp = br.ReadInt16() 'PCM =1
        temp = br.ReadInt16() 'Mono =1, Stereo =2 

        'SEEK 24 BYTES INTO FILE
        sample_rate = br.ReadInt32() 'Frequency
        'SEEK 28 BYTES INTO FILE
        temp = br.ReadInt16() 'Bytes per second, low half
        temp = br.ReadInt16() 'Bytes per second, high half
        block_align = br.ReadInt16() 'Bytes per sample, all channels

      Finally
        ' Runs even when a short header makes a read throw; the exception still reaches the
        ' caller.
        br.Close()
        fs.Close()
      End Try

      ' For example, 11025 Hz × 2 bytes per block is 22050 bytes per second, so a RIFF size of
      ' 661500 gives 30.
      Return file_size / (sample_rate * block_align)

    End If
  End Function

  ''' <summary>
  ''' Plays the UI click and error sounds through PlayWAV, so each falls back to a beep when effects
  ''' are off.
  ''' </summary>
  Sub btnSound()
    PlayWAV(MemoFilePath & "\tick.wav")
  End Sub

  Sub errSound()
    PlayWAV(MemoFilePath & "\error.wav")
  End Sub

End Module
