Imports Microsoft.WindowsMobile
Imports Microsoft.WindowsMobile.PocketOutlook

''' <summary>
''' Hands mail to a named device account and, when asked, reports the outcome in a Hebrew or English
''' message box.
''' </summary>
Module OUTLOOK_SendMail

    Const h_TitleSuccess = "הצלחה"
    Const e_TitleSuccess = "Success"

    Const h_TitleFail = "כישלון"
    Const e_TitleFail = "Failure"

    Const h_Success = "ההודעה הועברה למשלוח בהצלחה" + vbCrLf + "ההודעה תישלח בעת ביצוע שלח/קבל"
    Const e_Success = "Message submitted SUCCESSFULLY" + vbCrLf + "Your message will be sent next time you Send/Recv"

    Const h_Fail = "כישלון בהעברת ההודעה למשלוח" + vbCrLf + "ההודעה לא הועברה למשלוח"
    Const e_Fail = "Message submission FAILED" + vbCrLf + "Your message was not submitted to outbox"

    ' ------------------------------------------------------------------------------------------
    ' Function: OutlookSendMail
    ' Submits an e-mail message through the device's mail client
    '-------------------------------------------------------------------------------------------------------
    Function OutlookSendMail(ByVal AccountName As String, ByVal Name As String, ByVal eMail As String, ByVal Subject As String, ByVal BodyText As String, ByVal Attachment As String, ByVal HebrewMsgs As Boolean, ByVal ShowMsgs As Boolean) As Boolean

        Dim myEmail As New EmailMessage()
        Dim AnswerMsg As String
        Dim Success As Boolean = True
        Dim Title As String

        AnswerMsg = ""
        Title = ""

        ' Any exception while building or submitting the message is caught; its text is kept and
        ' later appended below the failure headline.
        Try
            ' Create an instance of the Recipient class
            ' and set its DisplayName and SMTPAddress properties.
            myEmail.To.Add(New Recipient(Name, eMail))

            ' Add a subject.
            myEmail.Subject = Subject

            ' Add the text of the message.
            myEmail.BodyText = BodyText

            ' An empty path means no attachment.
            If Attachment <> "" Then
                ' Add a file attachment. This is an optional step.
                ' Ensure that the file you are attaching is on the 
                ' device, not on the storage card (if it has one).
                myEmail.Attachments.Add(New Attachment(Attachment))
            End If

            ' Send the e-mail message. The account name must match with an
            ' e-mail account set up on the device.
            myEmail.Send(AccountName)

        Catch ex As Exception
            AnswerMsg = ex.Message
            Success = False
        End Try

        ' Success only means the message was submitted to the outbox; per the message text it is
        ' sent at the next send/receive.
        If Success Then
            If ShowMsgs Then
                If HebrewMsgs Then
                    AnswerMsg = h_Success
                    Title = h_TitleSuccess
                Else
                    AnswerMsg = e_Success
                    Title = e_TitleSuccess
                End If
                Beep()
                MsgBox(AnswerMsg, MsgBoxStyle.Information, Title)

            End If
        Else
            ' With ShowMsgs False nothing is shown and the return value is the only report.
            If ShowMsgs Then
                If HebrewMsgs Then
                    Title = h_TitleFail
                    AnswerMsg = h_Fail + vbCrLf + vbCrLf + AnswerMsg
                Else
                    Title = e_TitleFail
                    AnswerMsg = e_Fail + vbCrLf + vbCrLf + AnswerMsg
                End If
                Beep()
                MsgBox(AnswerMsg, MsgBoxStyle.Critical, Title)

            End If
        End If
        ' True only when no exception was raised.
        OutlookSendMail = Success

    End Function
End Module
