/*
 * Runs the built Einvoice.exe as a child process on a sample invoice JSON in a fresh temp folder.
 * A valid invoice must leave the IRN, ack number, ack date, e-way bill number and QR files, while
 * a rejected one must leave the folder untouched.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using Xunit;

public class EinvoiceExeTests
{
    /// <summary>
    /// The seller GSTIN equals the GSTIN argument that Run passes, as GenIRN requires. The date
    /// 01/04/2021 falls in April, so the financial year is 2021-22. The transporter fields make an
    /// e-way bill number appear.
    /// </summary>
    const string Invoice = @"{""version"":""1.1"",""DocDtls"":{""Typ"":""INV"",""No"":""INV001"",""Dt"":""01/04/2021""},
        ""SellerDtls"":{""Gstin"":""29AAACA1234A1Z5""},""BuyerDtls"":{""Gstin"":""27AAACB1234B1Z5""},
        ""EwbDtls"":{""Transid"":""29AAACT1234T1Z5"",""TransName"":""Truck Co""},
        ""ItemList"":[{""SlNo"":""1"",""HsnCd"":""1001"",""Qty"":1,""TotItemVal"":118.0}]}";

    /// <summary>
    /// Starts Einvoice.exe as EInvAPI's Form1 does, on a JSON in a new folder, and returns the folder
    /// once it exits, or null when it is still running (showing the service's error) after the wait.
    /// </summary>
    static string Run(string json, int waitMs)
    {
        string folder = Path.Combine(Path.GetTempPath(), "einv-" + Guid.NewGuid().ToString("N")) + "/";
        Directory.CreateDirectory(folder);
        File.WriteAllText(folder + "INV001.json", json);
        var start = new ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Einvoice.exe"),
            "aspuser asppw 29AAACA1234A1Z5 TAXPRO apiuser apipw http://localhost/auth http://localhost/base "
            + folder + "INV001.json " + folder + " INV001.IRN") { UseShellExecute = false };
        using (Process p = Process.Start(start))
        {
            if (p.WaitForExit(waitMs)) return folder;
            p.Kill();
            p.WaitForExit();
            // A run still going at the timeout must have written nothing beside the input JSON.
            Assert.Equal(new[] { folder + "INV001.json" }, Directory.GetFileSystemEntries(folder));
            return null;
        }
    }

    [Fact]
    public void GenerateIrn_WritesTheFiveFiles()
    {
        string folder = Run(Invoice, 60000);
        string irn = File.ReadAllText(folder + "\\IRNV001.IRN.txt");
        Assert.Matches("^[0-9a-f]{64}$", irn);
        Assert.Matches("^[0-9]+$", File.ReadAllText(folder + "\\ACNV001.IRN.txt"));
        Assert.Matches(@"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$", File.ReadAllText(folder + "\\ACDV001.IRN.txt"));
        Assert.Matches("^[0-9]{12}$", File.ReadAllText(folder + "\\EWBV001.IRN.txt"));
        using (Image qr = Image.FromFile(folder + "\\QRV001.IRN.png"))
            Assert.True(qr.Width > 0);
        // A second run in a fresh folder must give the same IRN, since the IRN hashes only the
        // seller, financial year, type and number, not the time.
        Assert.Equal(irn, File.ReadAllText(Run(Invoice, 60000) + "\\IRNV001.IRN.txt"));
    }

    [Fact]
    public void GenerateIrn_OnARejectedJson_ShowsTheErrorAndWritesNothing()
    {
        // An empty buyer GSTIN fails the mandatory-field check, so nothing is written within five
        // seconds.
        Assert.Null(Run(Invoice.Replace("27AAACB1234B1Z5", ""), 5000));
    }
}
