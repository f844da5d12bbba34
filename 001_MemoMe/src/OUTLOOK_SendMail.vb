' Builds a Pocket Outlook email with a single recipient and an optional file attachment, then
' submits it through the named account. It returns True when no exception occurs. On request, it
' also shows a Hebrew or English message box describing the outcome.
Imports Microsoft.WindowsMobile.PocketOutlook

Module OUTLOOK_SendMail

    ''' <summary>
    ''' Title and text pairs, each with a Hebrew (h_) and English (e_) variant.
    ''' </summary>
    Private Const h_TitleSuccess As String = "הצלחה"
    Private Const e_TitleSuccess As String = "Success"
    Private Const h_TitleFail As String = "כישלון"
    Private Const e_TitleFail As String = "Failure"

    Private Const h_Success As String = "ההודעה הועברה למשלוח בהצלחה" & vbCrLf & "ההודעה תישלח בעת ביצוע שלח/קבל"
    Private Const e_Success As String = "Message submitted SUCCESSFULLY" & vbCrLf & "Your message will be sent next time you Send/Recv"

    Private Const h_Fail As String = "כישלון בהעברת ההודעה למשלוח" & vbCrLf & "ההודעה לא הועברה למשלוח"
    Private Const e_Fail As String = "Message submission FAILED" & vbCrLf & "Your message was not submitted to outbox"

#Region "outlook"


  Function OutlookSendMail(ByVal AccountName As String, ByVal Name As String, ByVal eMail As String, ByVal Subject As String, ByVal BodyText As String, ByVal Attachment As String, ByVal HebrewMsgs As Boolean, ByVal ShowMsgs As Boolean) As Boolean

    Dim myMail As New EmailMessage
    Dim MailOK As Boolean = True
    Dim AlertText As String = ""
    Dim AlertTitle As String = ""

    ' An exception anywhere while building or sending marks the mail as failed and keeps its
    ' message for the failure alert.
    Try
      myMail.To.Add(New Recipient(Name, eMail))
      myMail.Subject = Subject
      myMail.BodyText = BodyText

      ' An empty path sends the mail without an attachment.
      If Attachment <> "" Then
        myMail.Attachments.Add(New Attachment(Attachment))
      End If

      myMail.Send(AccountName)
    Catch ex As Exception
      AlertText = ex.Message
      MailOK = False

    End Try

    If MailOK Then
      ' When ShowMsgs is False, nothing is displayed, and the result is only returned.
      If ShowMsgs Then
        If HebrewMsgs Then
          AlertText = h_Success
          AlertTitle = h_TitleSuccess
        Else
          AlertText = e_Success
          AlertTitle = e_TitleSuccess
        End If
        Beep()
        MsgBox(AlertText, MsgBoxStyle.Information, AlertTitle)
      End If

    Else
      If ShowMsgs Then
        If HebrewMsgs Then
          AlertTitle = h_TitleFail
          ' The exception text follows the fixed failure text after a blank line.
          AlertText = h_Fail & vbCrLf & vbCrLf & AlertText
        Else
          AlertTitle = e_TitleFail
          AlertText = e_Fail & vbCrLf & vbCrLf & AlertText
        End If
        Beep()
        MsgBox(AlertText, MsgBoxStyle.Critical, AlertTitle)
      End If

    End If

    Return MailOK

  End Function

#End Region

End Module
