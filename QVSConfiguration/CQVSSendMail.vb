' Collects a sender, recipients, subject, body lines and attachment paths in fields, then
' SendMessage mails a separate copy to each recipient over SMTP. Callers set the properties and
' call MailFrom, MailToAddressString, the body methods and AddAttachment in any order before
' SendMessage, and ClearAll resets the message parts for reuse. Sending tries the primary server
' first. After an SMTP error it resends, through the alternate server, only to the recipients not
' yet served. Problems during sending are reported through the events rather than thrown, and a
' failed send leaves a text copy of the message in a timestamped file.
Imports System.IO

Public Class CQVSSendMail

#Region "Class Level Variables"
    Const MODULE_NAME = "SendMailClass"

    'To change Enable Events to a Function Call move this and these events to new class (not this one).

    Public Event ErrorMessage(ByVal ErrorMessage As String, ByVal ErrorSource As String, ByVal RoutineName As String, ByVal LogOnly As Boolean)
    ''' <summary>
    ''' Raised only by AddAttachment, carrying the new attachment count.
    ''' </summary>
    Public Event MailStatusMessage(MessageDetail As String)
    ''' <summary>
    ''' Raised once for each recipient whose message was handed to the server without error.
    ''' </summary>
    Public Event AuditEvent(ByVal AuditDetail As String, ByVal RoutineName As String, ByVal ModuleName As String)

    ''' <summary>
    ''' The sender used on every message. It stays Nothing until MailFrom is called, which
    ''' SendMessage treats as a missing part, and ClearAll does not reset it.
    ''' </summary>
    Private objFromAddress As System.Net.Mail.MailAddress
    ''' <summary>
    ''' Recipients pile up here across MailToAddressString assignments until ClearAll, and
    ''' SendMessage sends one message per entry.
    ''' </summary>
    Private objToAddressCollection As New System.Net.Mail.MailAddressCollection
    Private m_strSubjectText As String = ""
    Private m_strPrimaryMailServer As String = ""
    ''' <summary>
    ''' Used only when the primary is blank or after an SMTP failure on the primary. ClearAll keeps
    ''' it.
    ''' </summary>
    Private m_strAlternateMailServer As String = ""
    Private m_bMailServer1Disabled As Boolean = False
    Private m_bMailServer2Disabled As Boolean = False
    Private m_bMailServer3Disabled As Boolean = False

    ''' <summary>
    ''' SendMessage and MailMessage join the pieces with no separator, so each piece carries its own
    ''' line break unless it was added with DoNotAddReturn.
    ''' </summary>
    Private m_listBodyMessageLines As New List(Of String)
    ''' <summary>
    ''' Blank entries are skipped both when sending and when writing the failed-mail file.
    ''' </summary>
    Private m_listAttachments As New List(Of String)

    Private m_bRequestDeliveryReceipt As Boolean = False
    Private m_bNoMoreAttachments As Boolean = False

    ''' <summary>
    ''' When the first check in SendMessage sets this because neither server is named, server
    ''' selection and the subject and body defaults are skipped. It is also set when a resend is
    ''' needed but the alternate is blank.
    ''' </summary>
    Private m_bMailServerNotFound As Boolean = False

    Private m_bOutlookMailSourceWasSet As Boolean = False
#End Region 'Class Level Variables

#Region "Properities and Methods"
    ''' <summary>
    ''' Resets the subject, primary server, body, attachments and recipients so another message can
    ''' be built. The sender, alternate server and delivery receipt setting carry over.
    ''' </summary>
    Public Sub ClearAll()

        m_strSubjectText = ""
        m_strPrimaryMailServer = ""
        m_listBodyMessageLines.Clear()
        m_listAttachments.Clear()
        m_bNoMoreAttachments = False
        objToAddressCollection.Clear()
    End Sub
    ''' <summary>
    ''' When True, each message asks for a delivery notification on success. Otherwise notifications
    ''' are turned off.
    ''' </summary>
    Public Property RequestDeliveryReceipt() As Boolean
        Get
            Return m_bRequestDeliveryReceipt
        End Get
        Set(newvalue As Boolean)
            m_bRequestDeliveryReceipt = newvalue
        End Set
    End Property

    ''' <summary>
    ''' Only records the path. The file is opened while SendMessage builds each message, so a path
    ''' that cannot be opened only shows up there.
    ''' </summary>
    Public Sub AddAttachment(ByVal FileName As String)

        Try
            m_listAttachments.Add(FileName)
            RaiseEvent MailStatusMessage("Attachment count now " & m_listAttachments.Count.ToString)
        Catch ex As Exception
            RaiseEvent ErrorMessage("The attachment was not added: " & ex.Message, ex.Source, "AddAttachment", False)
        End Try

        Return
    End Sub

    Public Property MailServerPrimary As String
        Get
            Return m_strPrimaryMailServer
        End Get
        Set(value As String)

            m_strPrimaryMailServer = value
        End Set
    End Property
    Public Property MailServerAlternate As String
        Get
            Return m_strAlternateMailServer
        End Get
        Set(value As String)

            m_strAlternateMailServer = value
        End Set
    End Property
    Public Property SubjectText() As String
        Get
            Return m_strSubjectText
        End Get
        Set(ByVal newvalue As String)
            m_strSubjectText = newvalue
        End Set
    End Property

    'Mail from is used for each writeline.
    Public Sub MailFrom(ByVal FromMailName As String, ByVal FromMailAddress As String)

        ' Replaces any earlier sender. An address the MailAddress constructor rejects throws
        ' straight to the caller, since nothing here catches it.
        objFromAddress = New System.Net.Mail.MailAddress(FromMailAddress, FromMailName)

        Return
    End Sub

    ''' <summary>
    ''' Adds to the recipient list rather than replacing it. The value is split on semicolons and
    ''' each piece is parsed on its own. Good pieces are kept, and every failed piece is gathered
    ''' into one ErrorMessage with LogOnly True. For example, one good address followed by a
    ''' trailing semicolon leaves an empty last piece, which fails parsing and is reported.
    ''' </summary>
    Public WriteOnly Property MailToAddressString As String
        Set(value As String)
            Dim strV() As String
            Dim strMessage As String = ""
            Dim bBadAddress As Boolean
            Dim mailAddress As System.Net.Mail.MailAddress
            Dim listBadAddresses As New List(Of String)
            bBadAddress = False
            strV = value.Split(New Char() {";"c})

            For Each strTo As String In strV
                Try
                    mailAddress = New System.Net.Mail.MailAddress(strTo)
                    objToAddressCollection.Add(mailAddress)
                Catch ex As Exception
                    bBadAddress = True
                    listBadAddresses.Add(strTo & "caused an error" & ex.Message)
                End Try
            Next strTo

            If bBadAddress Then
                For Each strBadAddress As String In listBadAddresses
                    strMessage &= strBadAddress & vbCrLf
                Next

                RaiseEvent ErrorMessage(strMessage, "", "SendMailClass:MailToAddressString", True)
            End If

            mailAddress = Nothing

            Return
        End Set
    End Property

    ''' <summary>
    ''' A False return means the sender, recipients or server were missing, the alternate server was
    ''' blank when needed, a recipient failed on the alternate server too, a send failed with an error
    ''' other than SMTP, or an error escaped the per-send handler. In each of those cases a copy of
    ''' the message is written to a file.
    ''' </summary>
    Public Function SendMessage() As Boolean
        ' Cleared by any validation or send failure. It is the return value and decides whether
        ' the failed-mail file is written.
        Dim bMailOK As Boolean = True
        Dim bResend As Boolean
        Dim intRetry As Integer
        Dim intRetryServer As Short
        Dim sbMessageBody As System.Text.StringBuilder
        Dim strOneMessage As String
        Dim strServer As String
        Dim strMissing As String = "The following elements were missing: "
        Dim strAttachFileName As String = ""
        ' Recipients already delivered, so a resend on the alternate server skips them.
        Dim listSent As New List(Of System.Net.Mail.MailAddress)

        intRetry = 0
        intRetryServer = 0 'Counts the primary and alternate mail servers.
        m_bMailServerNotFound = False
        strServer = ""
        strOneMessage = ""
        sbMessageBody = New System.Text.StringBuilder("")

        ' Missing parts are appended to one text so a single validation error names all of them.
        If objFromAddress Is Nothing OrElse objFromAddress.Address = "" Then
            strMissing &= "Mail from address "
            bMailOK = False
        End If
        If objToAddressCollection.Count = 0 Then
            strMissing &= "Mail to address list "
            bMailOK = False
        End If

        ' The server counts as missing only when both are blank. A blank primary alone falls
        ' through to the alternate below.
        If m_strPrimaryMailServer.Trim = "" AndAlso m_strAlternateMailServer.Trim = "" Then
            m_bMailServerNotFound = True
            bMailOK = False
        End If

        If Not m_bMailServerNotFound Then
            If m_strPrimaryMailServer.Trim = "" Then
                strServer = m_strAlternateMailServer.Trim
            Else
                strServer = m_strPrimaryMailServer.Trim
            End If

            ' The defaults are written back into the fields, so they also appear in MailMessage
            ' and in later sends.
            If m_strSubjectText.Trim = "" Then
                m_strSubjectText = "No subject"
            End If

            If m_listBodyMessageLines.Count = 0 Then
                m_listBodyMessageLines.Add("No message was given")
            End If
        End If
        If bMailOK Then
            Try
                ' Runs at most twice: intRetryServer is 0 on the first pass, and it becomes 1 only
                ' when an SMTP failure on the primary leads to a resend.
                Do
                    strOneMessage = ""
                    bResend = False
                    Dim objMailAddress As System.Net.Mail.MailAddress
                    ' Each message has a single To address, so recipients never see each other's
                    ' addresses. A resend skips the recipients already served.
                    For Each objMailAddress In objToAddressCollection
                        If intRetryServer > 0 AndAlso listSent.Contains(objMailAddress) Then Continue For

                        Dim objMailMessage As New System.Net.Mail.MailMessage(objFromAddress, objMailAddress)

                        ' The body is rebuilt for every recipient from the same lines, so the
                        ' copies are identical. strOneMessage keeps the last copy for the
                        ' failed-mail file.
                        sbMessageBody.Clear()
                        For Each strLine As String In m_listBodyMessageLines
                            sbMessageBody.Append(strLine)
                        Next

                        strOneMessage = sbMessageBody.ToString & vbCrLf & vbCrLf

                        objMailMessage.Subject = m_strSubjectText
                        objMailMessage.Body = strOneMessage
                        If m_bRequestDeliveryReceipt Then
                            objMailMessage.DeliveryNotificationOptions = System.Net.Mail.DeliveryNotificationOptions.OnSuccess
                        Else
                            objMailMessage.DeliveryNotificationOptions = System.Net.Mail.DeliveryNotificationOptions.None
                        End If

                        If m_listAttachments.Count > 0 Then
                            Dim objAttachments As System.Net.Mail.Attachment
                            For Each strAttach As String In m_listAttachments
                                If strAttach.Trim > "" Then
                                    objAttachments = New System.Net.Mail.Attachment(strAttach)
                                    objMailMessage.Attachments.Add(objAttachments)
                                End If
                            Next
                        End If

                        ' A new client is built for each message from the host name alone, so its
                        ' default port and settings apply.
                        Dim mailer As New System.Net.Mail.SmtpClient(strServer)
                        Try
                            mailer.Send(objMailMessage)
                            listSent.Add(objMailAddress)
                            RaiseEvent AuditEvent("Success", "SendMessage", "CSendMailClass")
                        Catch exSMTP As System.Net.Mail.SmtpException
                            RaiseEvent ErrorMessage("Mailing to SMTP Server " & strServer & " failed: " & exSMTP.Message, exSMTP.Source, "DASSendMailClass:SendMessage", True)
                            ' A failure on the first server asks for a resend; one on the alternate
                            ' fails the mail.
                            If intRetryServer = 0 Then
                                ' bResend stays True while the remaining recipients are still
                                ' tried on the primary. For example, with A, B and C where only B
                                ' fails, A and C go into listSent and the second pass sends only
                                ' B. A second failure for B then ends the loop with a False
                                ' result.
                                bResend = True
                            Else
                                bResend = False
                                bMailOK = False
                            End If
                        Catch ex As Exception
                            ' A non-SMTP error fails the mail, but it neither asks for a resend
                            ' nor stops the remaining recipients.
                            RaiseEvent ErrorMessage("Mailing to SMTP Server " & strServer & " failed: " & ex.Message, ex.Source, "DASSendMailClass:SendMessage", True)
                            bMailOK = False
                        End Try

                        ' Disposing the message also releases its attachment files before the next
                        ' copy opens them again.
                        objMailMessage.Dispose()
                        mailer = Nothing

                    Next objMailAddress
                    ' A resend goes through the recipients not yet served on the alternate
                    ' server.
                    If bResend Then
                        If m_strAlternateMailServer.Trim > "" Then
                            strServer = m_strAlternateMailServer
                            ' Moving the counter to 1 turns on the skip test for served recipients
                            ' and makes any further SMTP failure final.
                            intRetryServer = CType(intRetryServer + 1, Short)
                        Else
                            bResend = False
                            m_bMailServerNotFound = True
                            bMailOK = False
                        End If
                    End If
                Loop While bResend
            Catch ex As Exception
                ' Reached by errors outside the per-send handler, such as an attachment path that
                ' cannot be opened. Such an error ends the sends to all remaining recipients.
                RaiseEvent ErrorMessage(ex.Message, ex.Source, "DASSendMailClass:SendMessage", False)
                bMailOK = False
            End Try

        Else
            ' Nothing is sent when validation fails, and the list of missing parts is reported
            ' with LogOnly False.
            RaiseEvent ErrorMessage(strMissing, "Validation", "SendMessage", False)
        End If
        If bMailOK = False Then
            Dim cfa As New CommonApplicationData
            ' The file name carries the time to the second, and this constructor overwrites an
            ' existing file. Two failures in the same second therefore leave only the later copy.
            Dim objFailedMailFile As New StreamWriter(cfa.ApplicationFolderPath & "\FailedMailMessage_" & Now.ToString("yyyyMMddHHmmss") & ".txt")
            Try
                objFailedMailFile.WriteLine("Subject:")
                objFailedMailFile.WriteLine(m_strSubjectText)
                objFailedMailFile.WriteLine("")
                objFailedMailFile.WriteLine("Message:")
                objFailedMailFile.WriteLine("")
                ' Empty when validation failed before any message was built, so the file then
                ' holds only the subject and attachment list.
                objFailedMailFile.WriteLine(strOneMessage)
                If m_listAttachments.Count > 0 Then
                    objFailedMailFile.WriteLine("")
                    objFailedMailFile.WriteLine("Attached files:")
                    objFailedMailFile.WriteLine("")
                    For Each strAttach As String In m_listAttachments
                        If strAttach.Trim > "" Then
                            objFailedMailFile.WriteLine(strAttach)
                        End If
                    Next
                End If
                objFailedMailFile.WriteLine("")
                objFailedMailFile.WriteLine("++ END ++")
                objFailedMailFile.WriteLine("")
            Finally
                ' The file is closed even if a write throws, though that exception still leaves
                ' SendMessage.
                objFailedMailFile.Close()
            End Try
        End If

        Return bMailOK
    End Function

    ''' <summary>
    ''' Gives the subject, a blank line, then the joined body trimmed of surrounding whitespace.
    ''' Unlike the sent body, it has no two trailing line breaks.
    ''' </summary>
    Public ReadOnly Property MailMessage As String
        Get
            Dim sbMessageBody As New System.Text.StringBuilder(1024)

            For Each strLine As String In m_listBodyMessageLines
                sbMessageBody.Append(strLine)
            Next

            Return m_strSubjectText & vbCrLf & vbCrLf & sbMessageBody.ToString.Trim
        End Get
    End Property

    ' ReSharper disable once UnusedMember.Global
    Public Sub FirstBodyLine(ByVal TextToAdd As String)
        ' Discards all earlier body lines and starts the body with this text plus a line break.
        m_listBodyMessageLines.Clear()
        m_listBodyMessageLines.Add(TextToAdd & vbCrLf)

        Return
    End Sub

    ''' <summary>
    ''' With DoNotAddReturn True the text is stored without a break, so the next piece added
    ''' continues on the same line.
    ''' </summary>
    Public Sub FirstBodyLine(ByVal TextToAdd As String, ByVal DoNotAddReturn As Boolean)
        m_listBodyMessageLines.Clear()

        If DoNotAddReturn Then
            m_listBodyMessageLines.Add(TextToAdd)
        Else
            m_listBodyMessageLines.Add(TextToAdd & vbCrLf)
        End If

        Return
    End Sub

    Public Sub AddBodyLine(ByVal TextToAdd As String)
        ' Appends after the existing lines, so the body reads in call order.
        m_listBodyMessageLines.Add(TextToAdd & vbCrLf)

        Return
    End Sub

    Public Sub AddBodyLine(ByVal TextToAdd As String, ByVal DoNotAddReturn As Boolean)

        If DoNotAddReturn Then
            m_listBodyMessageLines.Add(TextToAdd)
        Else
            m_listBodyMessageLines.Add(TextToAdd & vbCrLf)
        End If

        Return
    End Sub

#End Region 'Properities and Methods

#Region "Class Initialtion"
    Public Sub New()

        Call ClearAll()

        Return
    End Sub
#End Region 'Class Initialtion

End Class
