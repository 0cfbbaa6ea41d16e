// Stand-in for TaxProEInvoice.API, the GSP's client library for the GST e-invoice service, which
// cannot be reached from here: the service's sign-in and IRN generation done in this library, from
// the request itself. Both calls complete asynchronously, as the network calls they replace.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using System.Threading.Tasks;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using QRCoder;

namespace TaxProEInvoice.API
{
    public class TxnRespWithObj<T>
    {
        public bool IsSuccess;
        public T RespObj;
        public List<TxnErrorDetail> ErrorDetails;
        public string TxnOutcome;

        internal static TxnRespWithObj<T> Fail(string message)
        {
            return new TxnRespWithObj<T>
            {
                TxnOutcome = message,
                ErrorDetails = new List<TxnErrorDetail> { new TxnErrorDetail { ErrorMessage = message } }
            };
        }
    }

    public class TxnErrorDetail
    {
        public string ErrorMessage;
    }

    public class RespPlGenIRN
    {
        public string Irn, AckNo, AckDt, EwbNo;
        public Image QrCodeImage;
    }

    public static class eInvoiceAPI
    {
        /// <summary>Succeeds when the session has a GSTIN, user name and password.</summary>
        public static async Task<TxnRespWithObj<eInvoiceSession>> GetAuthTokenAsync(eInvoiceSession session, bool forceNew)
        {
            return await Task.Run(() =>
            {
                eInvoiceApiLoginDetails login = session.eInvApiLoginDetails;
                if (string.IsNullOrEmpty(login.GSTIN) || string.IsNullOrEmpty(login.UserName) || string.IsNullOrEmpty(login.Password))
                    return TxnRespWithObj<eInvoiceSession>.Fail("Invalid login: GSTIN, user name and password are required");
                // Unlike the real library, which signs in at the service, this stub makes a random
                // token with a six-hour expiry locally, ignores AuthUrl, the ASP account and
                // forceNew, and never checks the password.
                login.AuthToken = Convert.ToBase64String(Guid.NewGuid().ToByteArray());
                login.E_InvoiceTokenExp = DateTime.Now.AddHours(6);
                return new TxnRespWithObj<eInvoiceSession> { IsSuccess = true, RespObj = session, TxnOutcome = "Authenticated" };
            });
        }

        public static async Task<TxnRespWithObj<RespPlGenIRN>> GenIRNAsync(eInvoiceSession session, string json, int qrSize)
        {
            return await Task.Run(() => GenIRN(session, json, qrSize));
        }

        private static TxnRespWithObj<RespPlGenIRN> GenIRN(eInvoiceSession session, string json, int qrSize)
        {
            eInvoiceApiLoginDetails login = session.eInvApiLoginDetails;
            if (string.IsNullOrEmpty(login.AuthToken) || login.E_InvoiceTokenExp <= DateTime.Now)
                return TxnRespWithObj<RespPlGenIRN>.Fail("Invalid token: sign in first");

            JObject inv;
            try
            {
                inv = JObject.Parse(json);
            }
            catch (JsonException ex)
            {
                return TxnRespWithObj<RespPlGenIRN>.Fail("Invalid JSON: " + ex.Message);
            }

            string typ = (string)inv.SelectToken("DocDtls.Typ"), no = (string)inv.SelectToken("DocDtls.No"), dt = (string)inv.SelectToken("DocDtls.Dt");
            string sellerGstin = (string)inv.SelectToken("SellerDtls.Gstin"), buyerGstin = (string)inv.SelectToken("BuyerDtls.Gstin");
            JArray items = inv["ItemList"] as JArray;
            var missing = new List<string>();
            if (string.IsNullOrEmpty(typ)) missing.Add("DocDtls.Typ");
            if (string.IsNullOrEmpty(no)) missing.Add("DocDtls.No");
            if (string.IsNullOrEmpty(dt)) missing.Add("DocDtls.Dt");
            if (string.IsNullOrEmpty(sellerGstin)) missing.Add("SellerDtls.Gstin");
            if (string.IsNullOrEmpty(buyerGstin)) missing.Add("BuyerDtls.Gstin");
            if (items == null || items.Count == 0) missing.Add("ItemList");
            if (missing.Count > 0)
                return TxnRespWithObj<RespPlGenIRN>.Fail("Mandatory fields missing: " + string.Join(", ", missing));
            if (sellerGstin != login.GSTIN)
                return TxnRespWithObj<RespPlGenIRN>.Fail("Seller GSTIN " + sellerGstin + " is not the GSTIN of the user " + login.GSTIN);
            DateTime docDate;
            if (!DateTime.TryParseExact(dt, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, out docDate))
                return TxnRespWithObj<RespPlGenIRN>.Fail("Invalid document date " + dt + ": expected dd/MM/yyyy");

            // The IRN is the hash of the seller, the financial year (April to March) and the document.
            int fyStart = docDate.Month >= 4 ? docDate.Year : docDate.Year - 1;
            string fy = fyStart + "-" + ((fyStart + 1) % 100).ToString("00");
            string irn;
            using (SHA256 sha = SHA256.Create())
                irn = string.Concat(sha.ComputeHash(Encoding.UTF8.GetBytes(sellerGstin + fy + typ + no)).Select(b => b.ToString("x2")));

            DateTime ackTime = DateTime.Now;
            var resp = new RespPlGenIRN
            {
                Irn = irn,
                AckNo = ackTime.ToString("yyMMddHHmmssfff", CultureInfo.InvariantCulture),
                AckDt = ackTime.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            };
            // The real library gets any e-way bill number from the service; this stub derives
            // twelve digits from the first twelve hex digits of the IRN whenever a transporter ID
            // or name is present.
            if (!string.IsNullOrEmpty((string)inv.SelectToken("EwbDtls.Transid")) || !string.IsNullOrEmpty((string)inv.SelectToken("EwbDtls.TransName")))
                resp.EwbNo = (Convert.ToInt64(irn.Substring(0, 12), 16) % 1000000000000L).ToString("000000000000");

            string qrText = JsonConvert.SerializeObject(new
            {
                SellerGstin = sellerGstin,
                BuyerGstin = buyerGstin,
                DocNo = no,
                DocTyp = typ,
                DocDt = dt,
                TotInvVal = (decimal?)inv.SelectToken("ValDtls.TotInvVal"),
                ItemCnt = items.Count,
                MainHsnCode = (string)items[0]["HsnCd"],
                Irn = irn,
                IrnDt = resp.AckDt
            });
            // The QR payload is built and encoded here with QRCoder rather than taken from the
            // service's signed response, so it carries no signature.
            QRCodeData qrData = new QRCodeGenerator().CreateQrCode(qrText, QRCodeGenerator.ECCLevel.M);
            resp.QrCodeImage = new QRCode(qrData).GetGraphic(Math.Max(1, qrSize / qrData.ModuleMatrix.Count));
            return new TxnRespWithObj<RespPlGenIRN> { IsSuccess = true, RespObj = resp, TxnOutcome = "IRN generated" };
        }
    }
}
