' A Windows Forms dialog that sends one email over SSL-enabled SMTP, pre-filled from a
' '#'-separated command line. Load maps the command-line segments onto the sender, password,
' recipient, subject, body, first attachment, SMTP host and port, plus an optional ninth "BULK"
' flag. The form's controls and the two SMTP fields hold that state until the send handler reads
' it back to build and send the message. With the bulk flag set, Load calls the send handler
' itself, so no user action is needed.
Imports System.Net
Imports System.Net.Mail
Public Class FrmSMS
    ''' <summary>
    ''' True only when the ninth segment is "BULK" in any letter case; it hides the success box but
    ''' not error boxes.
    ''' </summary>
    Dim BulkEmail As Boolean = False
    Dim BulkText As String = ""
    ''' <summary>
    ''' Stays 0 if the eighth segment is missing or not a number, because the conversion below
    ''' throws and is swallowed.
    ''' </summary>
    Dim mSMTPPort As Integer = 0
    Dim mSMTPSRVR As String = ""

    Private Sub FrmSMS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (Me.ActiveControl.Name <> "TxtMessage") Then
            If (e.KeyCode = Keys.Enter) Then
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub


    Private Sub FrmSMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CMDString As String
        CMDString = Command()
        TxtPassword.PasswordChar = Chr(149)

        Dim s() As String
        Dim index As Integer
        Dim variable As Integer

        s = Split(CMDString, "#")

        index = -1

        ' Compacts the array in place by dropping segments that are exactly one space; empty
        ' segments are kept. Example: "a@x#pw# #b@y" splits into four segments, index ends at 2,
        ' and the result is ("a@x","pw","b@y"), so later fields move up one position.
        For variable = 0 To s.Length - 1
            If s(variable) <> " " Then
                index = index + 1
                s(index) = s(variable)
            End If
        Next

        ' If every segment was dropped, index is -1 and the array becomes empty.
        ReDim Preserve s(index)

        ' Fields are read by position; a short command line throws at the first missing index,
        ' keeping what was assigned before it and silently skipping the rest.
        Try
            TxtFrom.Text = s(0)
            TxtPassword.Text = s(1)
            TxtTo.Text = s(2)
            Txtsubject.Text = s(3)
            TxtMessage.Text = s(4)
            LblAttach1.Text = s(5)
            mSMTPSRVR = s(6)
            mSMTPPort = s(7)
            ' An empty path or "NONE" in any case means no attachment.
            If (Not String.IsNullOrEmpty(LblAttach1.Text + "")) And (LblAttach1.Text.ToUpper + "" <> "NONE") Then
                OFDAttch1.FileName = LblAttach1.Text
                LblAttach1.Refresh()
            End If
        Catch ex As Exception
        End Try

        Try
            BulkText = s(8)
            If BulkText.ToUpper = "BULK" Then
                BulkEmail = True
            Else
                BulkEmail = False
                BulkText = ""
            End If
        Catch ex As Exception
            BulkEmail = False
            BulkText = ""
        End Try

        ' Sends from Load, before the form is shown, so the handler is called itself: a button
        ' that is not yet visible ignores PerformClick. Send closes the form either way.
        If BulkEmail = True Then
            BtnSend_Click(BtnSend, EventArgs.Empty)
        End If
    End Sub

    Private Sub BtnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSend.Click
        Dim message As MailMessage
        Dim client As SmtpClient

        Try
            message = New MailMessage
            client = New SmtpClient
            message.From = New MailAddress(TxtFrom.Text)
            ' To.Add takes a string, while CC and BCC below each go through a single MailAddress;
            ' an invalid address throws into the catch.
            message.To.Add(TxtTo.Text)

            message.Subject = Txtsubject.Text
            message.IsBodyHtml = False
            message.Body = TxtMessage.Text

            message.Priority = MailPriority.High

            If (TxtCc.Text & "") <> "" Then
                Dim ccEmail As New MailAddress(TxtCc.Text)
                message.CC.Add(ccEmail)
            End If

            If (TxtBcc.Text & "") <> "" Then
                Dim bccEmail As New MailAddress(TxtBcc.Text)
                message.Bcc.Add(bccEmail)
            End If

            ' Attachment opens the file by path, so a missing file fails the whole send.
            If (Not String.IsNullOrEmpty(LblAttach1.Text)) And (LblAttach1.Text.ToUpper + "" <> "NONE") Then
                Dim attachment1 As New Attachment(LblAttach1.Text)
                message.Attachments.Add(attachment1)
            End If

            If (Not String.IsNullOrEmpty(LblAttach2.Text)) And (LblAttach2.Text.ToUpper + "" <> "NONE") Then
                Dim attachment2 As New Attachment(LblAttach2.Text)
                message.Attachments.Add(attachment2)
            End If

            If (Not String.IsNullOrEmpty(LblAttach3.Text)) And (LblAttach3.Text.ToUpper + "" <> "NONE") Then
                Dim attachment3 As New Attachment(LblAttach3.Text)
                message.Attachments.Add(attachment3)
            End If

            client.Host = mSMTPSRVR
            ' A port still at 0 is rejected here, and the catch reports it.
            client.Port = mSMTPPort
            client.UseDefaultCredentials = False
            client.EnableSsl = True

            ' The sender address doubles as the SMTP user name.
            client.Credentials = New NetworkCredential(TxtFrom.Text, TxtPassword.Text)
            client.Send(message)

            If BulkEmail <> True Then
                MsgBox("Mail has been successfully sent.", MsgBoxStyle.Information)
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Me.Close()
        Finally
            ' Releases the attachments' files and the connection.
            If message IsNot Nothing Then message.Dispose()
            If client IsNot Nothing Then client.Dispose()
        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub ChkShowPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShowPassword.CheckedChanged
        ' Chr(0) shows the password as plain text; the indeterminate state leaves the mask
        ' unchanged.
        If ChkShowPassword.CheckState = CheckState.Checked Then
            TxtPassword.PasswordChar = Chr(0)
        ElseIf ChkShowPassword.CheckState = CheckState.Unchecked Then
            TxtPassword.PasswordChar = Chr(149)
        End If
    End Sub

    Private Sub BtnAttach1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAttach1.Click
        ' The dialog result is ignored, so on cancel the label gets whatever FileName the dialog
        ' already held, such as the path set at load.
        OFDAttch1.ShowDialog()
        LblAttach1.Text = OFDAttch1.FileName
    End Sub

    Private Sub BtnAttach2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAttach2.Click
        OFDAttch2.ShowDialog()
        LblAttach2.Text = OFDAttch2.FileName
    End Sub

    Private Sub BtnAttach3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAttach3.Click
        OFDAttch3.ShowDialog()
        LblAttach3.Text = OFDAttch3.FileName
    End Sub


End Class
