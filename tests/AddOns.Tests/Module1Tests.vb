Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.Threading
Imports EInvAPI

Public Class Module1Tests

    <Fact>
    Public Sub IsDateXAndFormatDateX_FollowTheErpDateRules()
        ' The ERP's machines read dates day first.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-IN")
        ' Read day first, 05/03/2021 is 5 March, so FormatDateX gives it quoted as dd-MMM-yyyy;
        ' 31/04 has no such day and gives "NULL".
        Assert.True(IsDateX("05/03/2021"))
        Assert.Equal("'05-Mar-2021'", FormatDateX("05/03/2021"))
        Assert.False(IsDateX("31/04/2021"))
        Assert.Equal("NULL", FormatDateX("31/04/2021"))
        ' Two-digit years: 00 is read as 2000, a leap year, while 2001 has no 29 February.
        Assert.True(IsDateX("29/02/00"))
        Assert.False(IsDateX("29/02/01"))
        Assert.Equal("NULL", FormatDateX(""))
    End Sub

    ''' <summary>An Access OLE field: the object's header, then the image file's own bytes.</summary>
    Private Shared Function OleField(ByVal Image() As Byte, Optional ByVal ClassName As String = "Paint.Picture") As Byte()
        ' Each character becomes one ASCII byte: four fixed leading bytes, the class name, a zero,
        ' "Package", then a zero.
        Dim Header() As Byte = System.Text.Encoding.ASCII.GetBytes(ChrW(21) & ChrW(28) & ChrW(47) & ChrW(0) & ClassName & ChrW(0) & "Package" & ChrW(0))
        Return Header.Concat(Image).ToArray()
    End Function

    <Theory>
    <InlineData("Png", "Paint.Picture")>
    <InlineData("Bmp", "Paint.Picture")>
    <InlineData("Png", "Paint+Picture")>
    Public Sub GetImageBytesFromOLEField_ReturnsTheImageFromItsHeader(ByVal Format As String, ByVal ClassName As String)
        Dim Image() As Byte
        Using bmp As New Bitmap(40, 40), ms As New MemoryStream
            ' The same 40 by 40 bitmap is saved as PNG or BMP, depending on the row.
            bmp.Save(ms, If(Format = "Png", ImageFormat.Png, ImageFormat.Bmp))
            Image = ms.ToArray()
        End Using
        ' A PNG this small is under the 300 characters searched; the field runs on after it.
        Dim Rest() As Byte = Image.Concat(New Byte(299) {}).ToArray()
        ' The function must return everything after the header, trailing zeros included; the third
        ' row uses a class name with + in it.
        Assert.Equal(Rest, GetImageBytesFromOLEField(OleField(Rest, ClassName)))
        ' A field of 300 zero bytes holds no image to find, so the call must throw with this exact
        ' message.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() GetImageBytesFromOLEField(OleField(New Byte(299) {})))
        Assert.Equal("Unable to determine header size for the OLE Object", ex.Message)
    End Sub

    <Fact>
    Public Sub DeleteDirectory_RemovesNestedFoldersAndFiles()
        Dim Root As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Root, "a", "b"))
        File.WriteAllText(Path.Combine(Root, "a", "b", "x.txt"), "x")
        File.WriteAllText(Path.Combine(Root, "y.txt"), "y")
        ' Root holds a nested a/b folder with a file, plus a file of its own, so the delete has to
        ' recurse.
        DeleteDirectory(Root)
        Assert.False(Directory.Exists(Root))
    End Sub

    <Fact>
    Public Sub ColumnExists_DoesNotCountAnAutoIncrementColumn()
        Dim tbl As New DataTable
        tbl.Columns.Add("TranID", GetType(Integer)).AutoIncrement = True
        tbl.Columns.Add("DocNo", GetType(String))
        ' ColumnExists gives True for the plain DocNo column, but False for the auto-increment
        ' TranID and for a column the table lacks.
        Assert.True(ColumnExists("DocNo", tbl))
        Assert.False(ColumnExists("TranID", tbl))
        Assert.False(ColumnExists("EInv_IRN", tbl))
    End Sub
End Class

Public Class ReportJsonPreviewTests

    <Fact>
    Public Sub WriteJson_WritesANewFileAndLeavesAnExistingOne()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".json")
        Using f As New ReportJsonPreview, d As New Dialogs
            f.WriteJson(FileName, "{""a"":1}")
            ' The first write raises no message; the second, to the same name, shows "File already
            ' present" and leaves the first content in place.
            Assert.Empty(d.Shown)
            f.WriteJson(FileName, "{""b"":2}")
            Assert.Equal({"File already present"}, d.Shown)
        End Using
        Assert.Equal("{""a"":1}", File.ReadAllText(FileName))
    End Sub
End Class
