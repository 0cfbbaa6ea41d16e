Imports EInvAPI
Imports Newtonsoft.Json

''' <summary>
''' xUnit builds a new instance for each test, so every test gets its own temp folder that starts
''' with only INV001.json, and no test sees another test's IRN files.
''' </summary>
Public Class Form1Tests
    ''' <summary>
    ''' The trailing slash lets Form1 and the tests append file names straight onto the folder, as
    ''' in Folder &amp; "INV001.json".
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "einv-" & Guid.NewGuid().ToString("N")) & "/"

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Form1 starts Einvoice.exe from the working folder, where the ERP installs both programs.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' One invoice with one item; its number INV001 matches TxtDocNo and the JSON name that
        ' most tests pass to Upload.
        Dim bill As New SaleBills With {.version = "1.1"}
        bill.DocDtls = New clsDocDtls With {.Typ = "INV", .No = "INV001", .Dt = "01/04/2021"}
        bill.SellerDtls.Gstin = "29AAACA1234A1Z5"
        bill.BuyerDtls.Gstin = "27AAACB1234B1Z5"
        bill.ItemList.Add(New clsItemList With {.SlNo = "1", .HsnCd = "1001", .Qty = 1, .TotItemVal = 118})
        File.WriteAllText(Folder & "INV001.json", JsonConvert.SerializeObject(bill))
    End Sub

    ''' <summary>Shows Form1 and fills it as Form1_Load does from the ERP's 14 values.</summary>
    Private Function Upload(ByVal JsonFile As String, ByVal Gstin As String) As Form1
        Dim f As New Form1
        ' Dialogs closes any message box that Show or the Yes click opens, so neither call blocks
        ' the test.
        Using New Dialogs
            f.Show()
        End Using
        f.TxtJsonPath.Text = Folder
        f.TxtJSON.Text = JsonFile
        f.TxtGstNo.Text = Gstin
        f.TxtGSPName.Text = "TAXPRO"
        f.TxtASPpw.Text = "asppw"
        f.TxtASPUser.Text = "aspuser"
        f.TxtAPIUser.Text = "apiuser"
        f.TxtAPIPw.Text = "apipw"
        f.TxtAurl.Text = "http://localhost/auth"
        f.TxtBurl.Text = "http://localhost/base"
        f.TxtIRNPath.Text = Folder
        f.TxtDocNo.Text = "INV001"
        f.TxtDocDt.Text = "01/04/2021"
        Using New Dialogs
            f.BtnYes.PerformClick()
        End Using
        Return f
    End Function

    <Fact>
    Public Sub Yes_GeneratesTheIrnAndShowsTheQrCode()
        ' A good upload must leave a QR image, show Save and write the IRN as 64 lowercase hex
        ' characters.
        Using f As Form1 = Upload("INV001.json", "29AAACA1234A1Z5")
            Assert.NotNull(f.PBQrImage.Image)
            Assert.True(f.BtnSave.Visible)
            Assert.Matches("^[0-9a-f]{64}$", File.ReadAllText(Folder & "\IRNV001.IRN.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveQrCode_WithoutAnaQRmdb_KeepsTheWindowAndTheFiles()
        ' Dialogs stays open through the Save click to close any message it raises, and both the
        ' window and the IRN file must survive it.
        Using f As Form1 = Upload("INV001.json", "29AAACA1234A1Z5"), d As New Dialogs
            f.BtnSave.PerformClick()
            Assert.True(f.Visible)
            Assert.True(File.Exists(Folder & "\IRNV001.IRN.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub No_ClosesTheWindow()
        ' Even with a short JSON name and no GSTIN, No must close and dispose the form.
        Using f As Form1 = Upload("a.js", "")
            f.BtnNo.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Theory>
    <InlineData("a.js", "29AAACA1234A1Z5")>
    <InlineData("INV001.json", "")>
    Public Sub Yes_StopsBeforeEinvoice_OnAShortJsonNameOrNoGstin(ByVal JsonFile As String, ByVal Gstin As String)
        Using f As Form1 = Upload(JsonFile, Gstin)
            Assert.Null(f.PBQrImage.Image)
            Assert.False(f.BtnSave.Visible)
            ' Each row breaks one input; the folder must still hold only the bill, so nothing was
            ' written for it.
            Assert.Equal({Folder & "INV001.json"}, Directory.GetFileSystemEntries(Folder))
        End Using
    End Sub
End Class
