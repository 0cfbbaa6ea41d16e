using System;
using System.Windows.Forms;

namespace EInvoice
{
    static class Program
    {
        /// <summary>
        /// Started by EInvAPI with 11 space-separated values; the hidden pDynaForm does the work and
        /// closes itself.
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            ApiSetting pApiSetting = new ApiSetting
            {
                AspUserID = args[0],
                AspUserPw = args[1],
                GSTIN = args[2],
                GspName = args[3],
                ApiLoginUser = args[4],
                ApiLoginPw = args[5],
                AuthUrl = args[6],
                BaseUrl = args[7],
                IrnFilePath = args[8],
                IrnPath = args[9],
                IrnFileName = args[10]
            };
            Application.Run(new pDynaForm(pApiSetting));
        }
    }
}
