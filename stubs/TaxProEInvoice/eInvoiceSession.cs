// Stand-in for TaxProEInvoice.API, the GSP's client library for the GST e-invoice service, which no
// registry serves: the session that Einvoice.exe fills, with only the members it uses.
using System;

namespace TaxProEInvoice.API
{
    public class eInvoiceSession
    {
        public eInvoiceApiSetting eInvApiSetting = new eInvoiceApiSetting();
        public eInvoiceApiLoginDetails eInvApiLoginDetails = new eInvoiceApiLoginDetails();

        /// <summary>Takes the two switches that pDynaForm passes; the stand-in keeps the session in memory only.</summary>
        public eInvoiceSession(bool switch1, bool switch2)
        {
        }
    }

    /// <summary>The GSP's account and the service's addresses; settings only, nothing is called.</summary>
    public class eInvoiceApiSetting
    {
        public string GSPName, AspUserId, AspPassword, client_id, client_secret;
        public string AuthUrl, BaseUrl, CancelEwbUrl, EwbByIRN;
    }

    public class eInvoiceApiLoginDetails
    {
        public string GSTIN, UserName, Password;
        /// <summary>Set by GetAuthTokenAsync; GenIRNAsync needs it until E_InvoiceTokenExp.</summary>
        public string AuthToken;
        public DateTime E_InvoiceTokenExp;
    }
}
