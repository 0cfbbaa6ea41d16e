' Runs an external e-invoice tool for one document, shows the QR image it produces and stores the
' results in a local Access database. At load, the command line is split on spaces and fills the
' text boxes. The Yes button copies those boxes into form fields, runs Einvoice.exe with them and
' loads the QR PNG it left in the IRN folder. The Save button reads the IRN, acknowledgement
' number, acknowledgement date and e-way text files written beside that PNG. It inserts them with
' the PNG bytes into the SALES table of AnaQR.mdb unless the document number is already there,
' then deletes the files. Every output file name comes from the IRN file name: its first two
' characters are dropped and a prefix is added.
Imports System.IO 
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Management

Public Class Form1

    Dim pdrive As String = "", mCommand As String = ""
    Dim pEInvManualPath As String = ""
    Dim DV As DataView
    Dim xDocTranID As String

    Dim TranID As Double
    ''' <summary>
    ''' Comma-separated list that ShowError shows and then clears after each generation attempt.
    ''' </summary>
    Dim ErrorLog As String = ""
    ''' <summary>
    ''' Set by CreateEInvoiceIRN when the QR image loads and by BtnSave_Click after the insert;
    ''' BtnYes_Click reads it to decide on its success message.
    ''' </summary>
    Dim CreatedIRN As Boolean = False
    Dim NotIrnDocNo As String = ""
    ''' <summary>
    ''' SALES.ToString supplies the table name in the duplicate-check query, so renaming the member
    ''' changes the SQL.
    ''' </summary>
    Private Enum Tables
        SALES = 0
    End Enum
    Dim dte As New DataTable
    ''' <summary>
    ''' BtnYes_Click fills these from the text boxes; BtnSave_Click reads vIrnFilePath and
    ''' vIrnFileName from here, so editing the boxes after generation does not redirect the save.
    ''' </summary>
    Dim vJsonPath As String = ""
    Dim vJsonFilename As String = ""
    Dim vAspGSTNo As String = ""
    Dim vAspUserID As String = ""
    Dim vAspUserPw As String = ""
    Dim vGspName As String = ""
    Dim vApiLoginUser As String = ""
    Dim vApiLoginPw As String = ""
    Dim vAuthUrl As String = ""
    Dim vBaseUrl As String = ""
    Dim vIrnFilePath As String = ""
    Dim vIrnFileName As String = ""
    Dim vQRFileName As String = ""
    Dim vImgCreatePath As String = ""

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtnSave.Visible = False
        mCommand = Command()

        ' Splitting on single spaces leaves empty entries for repeated spaces; the loop packs the
        ' non-empty words to the front and ReDim trims the rest, so "a  b" becomes {"a","b"}. With
        ' no arguments ReadPosition stays -1 and the array ends up empty.
        Dim Words() As String = Split(mCommand, " ")
        Dim ReadPosition As Integer = -1
        For k = 0 To Words.Length - 1
            If Words(k) = "" Then
                Continue For
            Else
                ReadPosition = ReadPosition + 1
                Words(ReadPosition) = Words(k)
            End If
        Next
        ReDim Preserve Words(ReadPosition)

        Try
            ' Positions are fixed, so fewer than 14 words throws at the first missing index and
            ' the setup message appears, while boxes filled before that keep their values. Because
            ' words are split on spaces, a value containing a space shifts every later field.
            TxtJsonPath.Text = Words(0) 'JSONPath
            ' Setting TxtJSON raises TxtJSON_TextChanged, which derives the IRN and QR names; the
            ' next two lines then overwrite them with the passed names.
            TxtJSON.Text = Words(1)  'Json file 
            TxtIRN.Text = Words(2)  'Irn File
            TxtQR.Text = Words(3)  'Qr File

            TxtGstNo.Text = Words(4)  'ASPGSTNo
            TxtGSPName.Text = Words(5) 'GspName
            TxtASPpw.Text = Words(6) 'AspPassword
            TxtASPUser.Text = Words(7) 'AspUser
            TxtAPIUser.Text = Words(8) 'Api Login User
            TxtAPIPw.Text = Words(9)   'Api login Pw
            TxtAurl.Text = Words(10)    ' Auth Url
            TxtBurl.Text = Words(11)    ' Base Url
            ' The IRN folder reuses the JSON folder.
            TxtIRNPath.Text = Words(0) 'IrnPath default set is jsonpath

            TxtDocNo.Text = Words(12)  'Doc No
            TxtDocDt.Text = Words(13)  'Doc Date


        Catch ex As Exception
            MsgBox("Please check COMPANY SETUP" + vbCrLf + _
               "Some essencial value is missing" + vbCrLf + "from EINVOICE section")
        End Try
        TxtJSON.Focus()

    End Sub


    Private Sub BtnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYes.Click

        If Len(TxtJSON.Text.Trim) < 6 Then MsgBox("Invalid JSON file name") : Exit Sub
        Try

            NotIrnDocNo = ""
            ' An empty GST number counts as missing setup, and the tool is not run.
            If TxtGstNo.Text.Trim <> "" Then

                vJsonPath = TxtJsonPath.Text.Trim
                vJsonFilename = TxtJsonPath.Text.Trim + "\" + TxtJSON.Text.Trim
                vIrnFilePath = TxtIRNPath.Text.Trim
                vIrnFileName = TxtIRN.Text.Trim
                vAspGSTNo = TxtGstNo.Text.Trim
                vApiLoginUser = TxtAPIUser.Text.Trim
                vApiLoginPw = TxtAPIPw.Text.Trim
                vGspName = TxtGSPName.Text.Trim
                vAspUserID = TxtASPUser.Text.Trim
                vAspUserPw = TxtASPpw.Text.Trim
                vAuthUrl = TxtAurl.Text.Trim
                vBaseUrl = TxtBurl.Text.Trim
                vQRFileName = TxtQR.Text.Trim
                vImgCreatePath = TxtJsonPath.Text.Trim + "\Image"


                ' ShowError runs before the success message, so any collected attribute names are
                ' reported first.
                CreateEInvoiceIRN(vAspUserID, vAspUserPw, vGspName, vApiLoginUser, vApiLoginPw, vAuthUrl, vBaseUrl, vIrnFilePath, vJsonFilename, vAspGSTNo, vJsonPath, vIrnFileName)
                ShowError()
                If CreatedIRN Then MsgBox("IRN/QRCode successfully generated.", MsgBoxStyle.Information)
            Else

                MsgBox("EInvoice setup is not configure.")

            End If

        Catch ex As Exception
            Dim BillNos As String = ""
            ' Bill numbers are listed only when the list holds a comma after its first character;
            ' otherwise the message names none.
            If NotIrnDocNo.LastIndexOf(",") > 0 Then BillNos = NotIrnDocNo.Substring(0, NotIrnDocNo.LastIndexOf(",") - 1)
            MsgBox("IRN/QRCode not generated for this Bill nos " + BillNos, MsgBoxStyle.Information)

        End Try
    End Sub

    ''' <summary>
    ''' Runs the tool synchronously, then judges success only by whether the IRN folder exists and
    ''' the QR image loads from it. The IRNpath argument receives vJsonPath from the caller.
    ''' </summary>
    Private Sub CreateEInvoiceIRN(ByVal vAspUserID As String, ByVal vAspUserPw As String, ByVal vGspName As String, ByVal vApiLoginUser As String, ByVal vApiLoginPw As String, ByVal vAuthUrl As String, ByVal vBaseUrl As String, ByVal vIrnFilePath As String, ByVal vjsonfilename As String, ByVal vASGSTNo As String, ByVal IRNpath As String, ByVal IrnFileName As String)
        Dim QRname As String
        Dim myProcess As New Process()


        myProcess.StartInfo.FileName = "Einvoice.exe"
        ' Values are joined unquoted, so a value with a space becomes several arguments. This
        ' order differs from the command-line order the form received: the GST number is third
        ' here.
        myProcess.StartInfo.Arguments = vAspUserID + " " + vAspUserPw + " " + vASGSTNo + " " + vGspName + " " + vApiLoginUser + " " + vApiLoginPw + " " + vAuthUrl + " " + vBaseUrl + " " + vjsonfilename + " " + IRNpath + " " + IrnFileName
        myProcess.StartInfo.CreateNoWindow = True
        myProcess.StartInfo.ErrorDialog = False
        myProcess.StartInfo.RedirectStandardError = True
        myProcess.StartInfo.RedirectStandardInput = True
        myProcess.StartInfo.RedirectStandardOutput = True
        myProcess.StartInfo.UseShellExecute = False
        myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

        myProcess.Start()
        ' The redirected output is drained, so the tool never blocks on a full pipe.
        myProcess.BeginOutputReadLine()
        myProcess.BeginErrorReadLine()
        ' Blocks the UI thread until the tool exits, so the QR file is looked for only after the
        ' tool has finished.
        myProcess.WaitForExit()
        myProcess.Dispose()
        ' The first two characters of the field vIrnFileName are dropped: "AB123.IRN" gives Mid
        ' from 3 for 7, "123.IRN", then "QR123.IRN.png". A name shorter than two characters gives
        ' a negative length and Mid throws, which the caller's catch reports.
        QRname = "QR" + Mid(vIrnFileName, 3, Len(vIrnFileName) - 2) + ".png"



        ' Only the folder is checked; a missing PNG makes Image.FromFile throw into BtnYes_Click's
        ' catch.
        If Directory.Exists(vIrnFilePath) Then
            OpenFileDialog1.Filter = "image file (*.png) | *.png"
            ' The dialog is never shown; its FileName only carries the QR path to BtnSave_Click.
            OpenFileDialog1.FileName = vIrnFilePath + "\" + QRname
            PBQrImage.Image = Image.FromFile(vIrnFilePath + "\" + QRname)
            PBQrImage.Refresh()

            BtnSave.Visible = True
            CreatedIRN = True
            MsgBox("IRN/QRCode is generated.", MsgBoxStyle.Information)

        Else


            BtnSave.Visible = False
            CreatedIRN = False
            MsgBox("IRN/QRCode not generated.", MsgBoxStyle.Information)
        End If


    End Sub

    ''' <summary>
    ''' Inserts the generated values and the QR image bytes into AnaQR.mdb for the document in
    ''' TxtDocNo, cleans up the working files on success, and closes the form.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        Dim iBitMap As Bitmap
        Dim ImageStream As MemoryStream
        Dim stream As FileStream
        Dim reader As BinaryReader

        Dim PicByte As Byte()
        Dim flag As Boolean
        Dim txtpicbox As String = ""


        '---Get an image byte stream
        stream = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
        reader = New BinaryReader(stream)
        ' Nothing is read from it; closing it releases the QR file.
        reader.Close()




        Dim ackDate As String
        Dim ackNo As String
        Dim IRN As String
        Dim EwayNo As String
        ImageStream = New MemoryStream
        ' Copying into a new Bitmap and saving as PNG gives the QRPNG bytes independently of the
        ' file on disk.
        iBitMap = New Bitmap(PBQrImage.Image)
        iBitMap.Save(ImageStream, ImageFormat.Png)
        PicByte = ImageStream.ToArray()
        ImageStream.Close()

        Dim NewImageStream As MemoryStream = New MemoryStream


        Dim S_inv_no As String = TxtDocNo.Text.Trim
        Dim S_INV_DATE As String = TxtDocDt.Text.Trim


        ' With "AB123.IRN", ipos is 7 and the names become "IRN123.IRN.txt", "ACN123.IRN.txt" and
        ' so on. These reads come before the Try below, so its catch does not cover a missing
        ' file.
        Dim ipos As Integer = Len(vIrnFileName) - 2
        Dim ifile As String = ""

        ifile = "IRN" + Mid(vIrnFileName, 3, ipos) + ".txt"
        IRN = My.Computer.FileSystem.ReadAllText(vIrnFilePath + "\" + ifile)
        ifile = "ACN" + Mid(vIrnFileName, 3, ipos) + ".txt"
        ackNo = My.Computer.FileSystem.ReadAllText(vIrnFilePath + "\" + ifile)
        ifile = "ACD" + Mid(vIrnFileName, 3, ipos) + ".txt"
        ackDate = My.Computer.FileSystem.ReadAllText(vIrnFilePath + "\" + ifile)
        ifile = "EWB" + Mid(vIrnFileName, 3, ipos) + ".txt"
        EwayNo = My.Computer.FileSystem.ReadAllText(vIrnFilePath + "\" + ifile)


        flag = False


        If System.IO.File.Exists(TxtJsonPath.Text.Trim + "\AnaQR.mdb") = False Then
            MsgBox("MDB file not present", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Try

            ' IntPtr.Size is 8 in a 64-bit process, so that process gets the ACE provider and a
            ' 32-bit process gets Jet 4.0, which has no 64-bit build.
            Dim connstr As String = IIf((IntPtr.Size * 8) = 64, "Provider=Microsoft.ACE.OLEDB.12.0", "Provider=Microsoft.Jet.OLEDB.4.0") & ";Persist Security Info=False;Data Source=" & TxtJsonPath.Text.Trim & "\AnaQR.mdb"

            Dim Conn As New OleDbConnection(connstr)


            Dim sqltext As String = ""
            sqltext += "Select * from " + Tables.SALES.ToString
            sqltext += " where s_inv_no=?"
            ' Fill opens and closes the connection itself. The ? placeholder is positional, so the
            ' parameter name is only a label.
            Dim sda As New System.Data.OleDb.OleDbDataAdapter(sqltext, Conn)
            sda.SelectCommand.Parameters.AddWithValue("@s_inv_no", S_inv_no)


            Dim dt As New DataTable
            sda.Fill(dt)
            sda.Dispose()
            Conn.Close()


            ' An existing row for the document number means nothing is inserted; the form still
            ' closes below.
            If dt.Rows.Count > 0 Then
                MsgBox("Data already present", MsgBoxStyle.Information)

            Else

                ' The command is created with the select text, but it gets the insert text below
                ' before it runs.
                Dim cmd As New OleDbCommand(sqltext)

                sqltext = "Insert Into sales (S_INV_NO,S_INV_DATE,QRTEXT,QRPNG,IRNTEXT,ACKTEXT,ACKDT,EWAYTEXT) "
                sqltext += vbCrLf + " values (@S_INV_NO,@S_INV_DATE,@QRTEXT,@QRPNG,@IRNTEXT,@ACKTEXT,@ACKDT,@EWAYTEXT)"
                cmd.CommandText = sqltext

                If Conn.State = ConnectionState.Closed Then Conn.Open()
                cmd.Connection = Conn
                ' OLE DB binds parameters by position, so these eight calls must stay in the same
                ' order as the VALUES list.
                cmd.Parameters.AddWithValue("@S_INV_NO", S_inv_no)
                cmd.Parameters.AddWithValue("@S_INV_DATE", S_INV_DATE)
                ' txtpicbox is still empty at this point, so QRTEXT receives an empty string.
                cmd.Parameters.AddWithValue("@QRTEXT", txtpicbox)
                cmd.Parameters.AddWithValue("@QRPNG", PicByte)
                cmd.Parameters.AddWithValue("@IRNTEXT", IRN)
                cmd.Parameters.AddWithValue("@ACKTEXT", ackNo)
                ' Only the first 10 characters of the acknowledgement date text are kept; shorter
                ' text goes in whole.
                cmd.Parameters.AddWithValue("@ACKDT", Mid(ackDate, 1, 10))
                cmd.Parameters.AddWithValue("@EWAYTEXT", EwayNo)


                Dim QrFlag As Boolean = True
                ' An insert failure sets QrFlag to False instead of reaching the outer catch.
                Try
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                    Conn.Close()

                Catch ex As Exception
                    QrFlag = False
                    Conn.Close()
                End Try


                If QrFlag = True Then
                    flag = True
                    CreatedIRN = True
                    MsgBox("Data save successfully", MsgBoxStyle.Information)
                    ''''DELETE FILE AFTER SAVE TO MDB'''
                    ifile = "IRN" + Mid(vIrnFileName, 3, ipos) + ".txt"
                    System.IO.File.Delete(vIrnFilePath + "\" + ifile)
                    ifile = "ACN" + Mid(vIrnFileName, 3, ipos) + ".txt"
                    System.IO.File.Delete(vIrnFilePath + "\" + ifile)
                    ifile = "ACD" + Mid(vIrnFileName, 3, ipos) + ".txt"
                    System.IO.File.Delete(vIrnFilePath + "\" + ifile)
                    ifile = "EWB" + Mid(vIrnFileName, 3, ipos) + ".txt"
                    System.IO.File.Delete(vIrnFilePath + "\" + ifile)

                    ifile = "QR" + Mid(vIrnFileName, 3, ipos) + ".png"
                    ' The shown image holds the QR file open until it is disposed.
                    PBQrImage.Image.Dispose()
                    System.IO.File.Delete(vIrnFilePath + "\" + ifile)


                Else
                    flag = False
                    CreatedIRN = False
                    ' Appends a separator to NotIrnDocNo to record the failed save.
                    NotIrnDocNo = NotIrnDocNo + ","
                    MsgBox("Data save not successfull", MsgBoxStyle.Information)
                End If

            End If


            ' Reached after a duplicate, a saved row or a failed insert; only an exception in the
            ' outer Try leaves the form open.
            Me.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            CreatedIRN = False
            NotIrnDocNo = NotIrnDocNo + ","

        Finally
            NewImageStream.Close()
            NewImageStream.Dispose()
        End Try
    End Sub


    Private Sub ShowError()
        If ErrorLog.Length <= 0 Then
            Exit Sub
        End If
        ' Replace with start 1 and count 1 removes only the first comma, so ",GSTIN,Date" becomes
        ' "GSTIN,Date". Clearing the log afterwards keeps the next attempt from repeating the
        ' list.
        ErrorLog = Replace(ErrorLog, ",", "", 1, 1)
        ErrorLog = "Below attributes are mandatory: " + vbCrLf + ErrorLog
        MsgBox(ErrorLog, MsgBoxStyle.Critical)
        ErrorLog = ""

    End Sub

   
  
    Private Sub TxtJSON_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtJSON.TextChanged
        Try

            ' Drops the last five characters of the trimmed name: "INV01.JSON" has 10, so the
            ' first 5 give "INV01.IRN". A name shorter than five characters gives Mid a negative
            ' length, which throws and falls back to the UNKNOWN names.
            TxtIRN.Text = Trim(Mid(Trim(Me.TxtJSON.Text), 1, Len(Trim(Me.TxtJSON.Text)) - 5)) + ".IRN"
            TxtQR.Text = Trim(Mid(Trim(Me.TxtJSON.Text), 1, Len(Trim(Me.TxtJSON.Text)) - 5)) + ".PNG"
        Catch ex As Exception
            TxtIRN.Text = "UNKNOWN.IRN"
            TxtQR.Text = "UNKNOWN.PNG"
        End Try
    End Sub

    Private Sub BtnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNo.Click
        Me.Close()
    End Sub

End Class
