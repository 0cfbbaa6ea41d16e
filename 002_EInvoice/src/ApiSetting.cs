/*
 * Holds a set of string settings in one mutable object that other code fills in and reads back.
 * Each value sits in its own private field and is exposed through a get/set property that passes
 * it straight through, with no validation, trimming or required order of assignment.
 */
using RestSharp;

namespace EInvoice
{
    public class ApiSetting
    {
        /// <summary>
        /// All fields start as empty strings rather than null, so reading a property before it is
        /// set returns an empty string; a check for an unset value must test for empty, not null.
        /// </summary>
        private string pGspName = "";
        private string pAspUserID = "";
        private string pAspUserPw = "";
        private string pAuthUrl = "";
        private string pBaseUrl = "";
        private string pApiLoginUser = "";
        private string pApiLoginPw = "";
        private string pIrnFilePath = "";
        private string pGstIN = "";
        private string pSek = "";
        private string pIrnPath = "";
        private string pIrnFileName = "";
        /// <summary>
        /// Assigning null is not blocked, so null replaces the empty default and is returned as is.
        /// </summary>
        public string GspName
        {
            get { return pGspName; }
            set { pGspName = value; }
        }

        public string AspUserID
        {
            get { return pAspUserID; }
            set { pAspUserID = value; }
        }
        public string AspUserPw
        {
            get { return pAspUserPw; }
            set { pAspUserPw = value; }
        }
        public string AuthUrl
        {
            get { return pAuthUrl; }
            set { pAuthUrl = value; }
        }
        public string BaseUrl
        {
            get { return pBaseUrl; }
            set { pBaseUrl = value; }
        }
        public string ApiLoginUser
        {
            get { return pApiLoginUser; }
            set { pApiLoginUser = value; }
        }
        public string ApiLoginPw
        {
            get { return pApiLoginPw; }
            set { pApiLoginPw = value; }
        }
        /// <summary>
        /// IrnFilePath, IrnPath and IrnFileName are stored separately, and nothing here keeps them
        /// in step, so setting one leaves the others unchanged.
        /// </summary>
        public string IrnFilePath
        {
            get { return pIrnFilePath; }
            set { pIrnFilePath = value; }
        }
        public string IrnPath
        {
            get { return pIrnPath; }
            set { pIrnPath = value; }
        }
        public string IrnFileName
        {
            get { return pIrnFileName; }
            set { pIrnFileName = value; }
        }
        public string GSTIN
        {
            get { return pGstIN; }
            set { pGstIN = value; }
        }
        /// <summary>
        /// Sek can be reassigned at any time, so a reader gets whatever value was set last.
        /// </summary>
        public string Sek
        {
            get { return pSek; }
            set { pSek = value; }
        }
    }
}
