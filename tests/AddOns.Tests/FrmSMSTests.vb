Imports System.Reflection
Imports SendSMSApplication

''' <summary>
''' Sends through the SMTP stand-in that .ci/run starts (stubs/smtp/smtp_server.py with its defaults:
''' localhost:2525, login a@example.com / pw, mails in /tmp/smtp-stub/Maildir).
''' </summary>
Public Class FrmSMSTests
    ''' <summary>
    ''' Delivered mails land as files in the Maildir's new folder, which Received reads.
    ''' </summary>
    Private Const Maildir As String = "/tmp/smtp-stub/Maildir/new"
    ''' <summary>
    ''' A fresh subject per test lets Received ignore mails left by other tests or earlier runs.
    ''' </summary>
    Private ReadOnly Subject As String = "Statement " & Guid.NewGuid().ToString("N")

    ''' <summary>Fills FrmSMS as FrmSMS_Load does from its '#'-separated value, sends, and returns the messages shown.</summary>
    Private Function Send(ByVal Value As String, ByVal Cc As String) As List(Of String)
        ' Fields in order: sender, password, recipient, subject, body, attachment path, server,
        ' port; with "...#localhost#2525" s(6) is "localhost" and s(7) becomes 2525.
        Dim s() As String = Split(Value, "#")
        Using f As New FrmSMS, d As New Dialogs
            f.Show()
            f.TxtFrom.Text = s(0)
            f.TxtPassword.Text = s(1)
            f.TxtTo.Text = s(2)
            f.Txtsubject.Text = s(3)
            f.TxtMessage.Text = s(4)
            f.LblAttach1.Text = s(5)
            ' Server and port live in non-public fields, so they are set by reflection, and these
            ' names must match FrmSMS's fields.
            GetType(FrmSMS).GetField("mSMTPSRVR", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, s(6))
            GetType(FrmSMS).GetField("mSMTPPort", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, CInt(s(7)))
            f.TxtCc.Text = Cc
            f.BtnSend.PerformClick()
            ' Dispose only stops the Dialogs timer, so the returned list still holds the messages
            ' after the Using ends.
            Return d.Shown
        End Using
    End Function

    Private Function Received() As String()
        Return Directory.GetFiles(Maildir).Select(Function(m) File.ReadAllText(m)).Where(Function(m) m.Contains("Subject: " & Subject)).ToArray()
    End Function

    <Fact>
    Public Sub Send_DeliversTheMailWithCcAndAttachment()
        Dim Attachment As String = Path.Combine(Path.GetTempPath(), "Statement.txt")
        File.WriteAllText(Attachment, "Balance 118.00")
        Send("a@example.com#pw#b@example.com#" & Subject & "#Text#" & Attachment & "#localhost#2525", "c@example.com")
        ' Exactly one mail with this subject must arrive, and it must carry the Cc header and the
        ' attachment's file name.
        Dim Mail As String = Assert.Single(Received())
        Assert.Contains("Cc: c@example.com", Mail)
        Assert.Contains("filename=Statement.txt", Mail)
    End Sub

    <Fact>
    Public Sub Send_WithAWrongPassword_DeliversNothingAndSaysSo()
        ' The attachment field is "None"; a wrong login must deliver nothing and show one message
        ' other than the success text.
        Dim Shown As List(Of String) = Send("a@example.com#wrong#b@example.com#" & Subject & "#Text#None#localhost#2525", "")
        Assert.Empty(Received())
        Assert.NotEqual("Mail has been successfully sent.", Assert.Single(Shown))
    End Sub
End Class
