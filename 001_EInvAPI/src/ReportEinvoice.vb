' Generates e-invoice or e-credit-note IRNs for a list of transaction IDs by running an external
' Einvoice.exe once per ID and storing its results. JSON_Click reads the API setup row, loops over
' the IDs and calls CreateEInvoiceIRN for each. That method runs the tool, reads the text and QR
' image files it leaves in a fixed folder, and writes them to acT_Entry1. The shared fields
' CreatedIRN and NotIrnDocNo carry each ID's outcome back to the click handler for the final
' message.
Imports System.Data.SqlClient
Imports System.IO

Public Class ReportEInvoice
    Dim DV As DataView
    ''' <summary>
    ''' Parenthesised, comma-separated transaction IDs; JSON_Click strips the brackets before
    ''' splitting.
    ''' </summary>
    Dim xDocTranID As String
    Dim TranID As Double
    Dim ErrorLog As String = ""
    Dim CreatedIRN As Boolean = False
    Dim NotIrnDocNo As String = ""
    Dim dte As New DataTable
    ''' <summary>
    ''' "SL" selects the EInvoice folder and file names; any other value selects the ECreditNote
    ''' ones.
    ''' </summary>
    Dim xTranType As String = ""

    Private Sub ShowError()
        If ErrorLog.Length > 0 Then
            ' Replace with start 1 and count 1 removes only the first comma in the text.
            ErrorLog = Replace(ErrorLog, ",", "", 1, 1)
            ErrorLog = "For genereating EInvoice following information are mandatory: " & vbCrLf & ErrorLog
            MsgBox(ErrorLog, MsgBoxStyle.Critical)
            ' Cleared so the next run's message does not repeat this one.
            ErrorLog = ""
        End If
    End Sub

    Private Sub JSON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' GetDirectoryRoot returns just the drive of the startup path, so a start-up folder of
            ' "D:\App" gives "D:\EInvoice\" for "SL".
            Dim xJsonFilePath As String = Directory.GetDirectoryRoot(Application.StartupPath) + IIf(xTranType = "SL", "EInvoice", "ECreditNote") + "\"
            If Not Directory.Exists(xJsonFilePath) Then Directory.CreateDirectory(xJsonFilePath)

            Dim xTranIDs As String = xDocTranID.Replace("(", "")
            xTranIDs = xTranIDs.Replace(")", "")

            Dim vAspUserID As String = ""
            Dim vAspUserPw As String = ""
            Dim vGspName As String = ""
            Dim vApiLoginUser As String = ""
            Dim vApiLoginPw As String = ""
            Dim vAuthUrl As String = ""
            Dim vBaseUrl As String = ""
            Dim vIrnFilePath As String = ""

            ' Only the first setup row is used; with no rows the else branch reports that setup is
            ' missing.
            Dim dtb As DataTable = dataDal.GetDataTable("Select * From Next_EInvoiceSetup", Nothing)
            ' Reset per click, since CreateEInvoiceIRN only ever appends to it.
            NotIrnDocNo = ""
            If dtb.Rows.Count > 0 Then

                vAspUserID = dtb.Rows(0)("AspUserID") & ""
                vAspUserPw = dtb.Rows(0)("AspUserPw") & ""
                vGspName = dtb.Rows(0)("GspName") & ""
                vApiLoginUser = dtb.Rows(0)("ApiLoginUser") & ""
                vApiLoginPw = dtb.Rows(0)("ApiLoginPw") & ""
                vAuthUrl = dtb.Rows(0)("AuthUrl") & ""
                vBaseUrl = dtb.Rows(0)("BaseUrl") & ""

                ' The loop stops one short of the split count, so the piece after the last comma
                ' is skipped: "12,15," splits into three pieces and i runs 1 to 2, covering 12 and
                ' 15.
                For i As Short = 1 To xTranIDs.Split(",").Length - 1
                    ' CInt on a non-numeric piece throws, and the outer Catch then ends the whole
                    ' loop.
                    If File.Exists(xJsonFilePath & CInt(xTranIDs.Split(",")(i - 1).Trim) & ".json") Then
                        ' Removed first so the tool starts without that ID's JSON file from an
                        ' earlier run.
                        File.Delete(xJsonFilePath & CInt(xTranIDs.Split(",")(i - 1).Trim) & ".json")
                    End If
                    CreateEInvoiceIRN(vAspUserID, vAspUserPw, vGspName, vApiLoginUser, vApiLoginPw, vAuthUrl, vBaseUrl, xJsonFilePath & CInt(xTranIDs.Split(",")(i - 1).Trim) & ".json", xTranIDs.Split(",")(i - 1).Trim)
                Next

                ShowError()
                ' CreatedIRN holds only the last ID's outcome, so NotIrnDocNo is what shows that
                ' every ID succeeded.
                If CreatedIRN = True And NotIrnDocNo = "" Then
                    MsgBox("IRN/QRCode is generated.", MsgBoxStyle.Information)
                Else
                    If NotIrnDocNo <> "" Then
                        ' The trailing comma is cut off: "A1,B2," is shown as "A1,B2".
                        MsgBox("IRN/QRCode not generate for this Bill no " + NotIrnDocNo.Substring(0, NotIrnDocNo.LastIndexOf(",")), MsgBoxStyle.Information)
                    End If
                End If

            Else
                MsgBox(IIf(xTranType = "SL", "EInvoice", "ECreditNote") & " setup is not configure.")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CreateEInvoiceIRN(ByVal vAspUserID As String, _
                                  ByVal vAspUserPw As String, _
                                  ByVal vGspName As String, _
                                  ByVal vApiLoginUser As String, _
                                  ByVal vApiLoginPw As String, _
                                  ByVal vAuthUrl As String, _
                                  ByVal vBaseUrl As String, _
                                  ByVal vIrnFilePath As String, _
                                  ByVal vTranID As Integer)
        ' The fixed folder is read for the tool's results and is emptied before and after the run,
        ' so files from an earlier ID are never taken as this one's.
        Dim vFolderPath As String = "C:\" & IIf(xTranType = "SL", "EInvoice", "ECreditNote")
        DeleteDirectory(vFolderPath + "\")

        Dim vFileName As String = ""
        Dim procCommand As New System.Diagnostics.Process()

        procCommand.StartInfo.FileName = Application.StartupPath + "\" + "Einvoice.exe"
        ' Each value is quoted, so one containing a space, or the always empty vFileName, keeps
        ' its own position.
        procCommand.StartInfo.Arguments = """" & Join({vAspUserID, vAspUserPw, vFileName, vGspName, vApiLoginUser, vApiLoginPw, vAuthUrl, vBaseUrl, vIrnFilePath}, """ """) & """"
        procCommand.StartInfo.CreateNoWindow = True
        procCommand.StartInfo.ErrorDialog = False
        procCommand.StartInfo.RedirectStandardError = True
        procCommand.StartInfo.RedirectStandardInput = True
        procCommand.StartInfo.RedirectStandardOutput = True
        procCommand.StartInfo.UseShellExecute = False
        procCommand.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        procCommand.Start()
        ' The redirected output is drained, so the tool never blocks on a full pipe.
        procCommand.BeginOutputReadLine()
        procCommand.BeginErrorReadLine()
        ' The call blocks the UI thread until the tool exits, and only then are its files read.
        procCommand.WaitForExit()
        procCommand.Dispose()

        If Directory.Exists(vFolderPath) Then
            Dim ms As New MemoryStream
            Dim mConnection As SqlConnection = Nothing
            Dim MyImage As System.Drawing.Image = Nothing

            Try
                ' A missing file lands in the Catch, so the remaining IDs still run.
                Dim vIrn As String = My.Computer.FileSystem.ReadAllText(vFolderPath + "\" + "Irn.txt")
                Dim vAckNo As String = My.Computer.FileSystem.ReadAllText(vFolderPath + "\" + "AckNo.txt")
                Dim vAckDt As String = My.Computer.FileSystem.ReadAllText(vFolderPath + "\" + "AckDt.txt")
                Dim vEwbNo As String = My.Computer.FileSystem.ReadAllText(vFolderPath + "\" + "EwbNo.txt")

                mConnection = dataDal.GetConnection
                Dim strSQL As String = "Update acT_Entry1 Set EInv_IRN = @einvIRN," &
                                                            "EInv_QRCode = @einvQRCode," &
                                                            "EInv_AckNo = @einvAckNo," &
                                                            "EInv_AckDate = @einvAckDt," &
                                                            "EInv_EwbNo = @einvEwbNo " &
                                                       "Where TranID = @einvTranID"

                Dim cmd As New SqlCommand(strSQL, mConnection)

                ' Image.FromFile keeps the file open until Dispose in Finally, which lets the
                ' later DeleteDirectory remove it; the image is re-encoded as PNG bytes for the
                ' parameter.
                MyImage = System.Drawing.Image.FromFile(vFolderPath + "\" + "QR1.png")
                MyImage.Save(ms, System.Drawing.Imaging.ImageFormat.Png)

                With cmd
                    .Parameters.AddWithValue("einvIRN", vIrn)
                    .Parameters.AddWithValue("einvQRCode", ms.ToArray())
                    .Parameters.AddWithValue("einvAckNo", vAckNo)
                    ' CDate parses with the current culture; text it cannot parse throws, and this
                    ' ID is counted as failed.
                    .Parameters.AddWithValue("einvAckDt", CDate(vAckDt))
                    .Parameters.AddWithValue("einvEwbNo", vEwbNo)
                    .Parameters.AddWithValue("einvTranID", vTranID.ToString())
                End With
                cmd.ExecuteNonQuery()

                ' CreatedIRN tells this ID's outcome; a failed ID's number goes into NotIrnDocNo.
                CreatedIRN = True
            Catch ex As Exception
                MsgBox(ex.Message)
                CreatedIRN = False
            Finally
                ' Runs on success and on failure, so the connection and the image file are
                ' released before the folder is deleted.
                If mConnection IsNot Nothing Then mConnection.Close()
                If MyImage IsNot Nothing Then MyImage.Dispose()
                ms.Close()
                ms.Dispose()
            End Try

        Else
            CreatedIRN = False
        End If
        ' For a failed ID, its DocNo is looked up and appended with a trailing comma, which
        ' JSON_Click later strips.
        If CreatedIRN = False Then NotIrnDocNo = NotIrnDocNo & dataDal.GetValue("Select DocNo From acT_Entry1 Where TranID =" & (vTranID), Nothing) & ","

        DeleteDirectory(vFolderPath + "\")
        ' Runs after every ID, so the login-details JSON file in the start-up folder is removed
        ' whether or not this ID succeeded.
        DeleteFile(Application.StartupPath + IIf(xTranType = "SL", "\E_InvoiceApiLoginDetails.json", "\E_CreditNoteApiLoginDetails.json"))

    End Sub
End Class
