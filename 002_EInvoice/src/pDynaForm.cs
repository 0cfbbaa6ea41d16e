/*
 * A hidden form that, once constructed, copies API settings and login details into one shared
 * session, gets an auth token, sends a request JSON file to generate an IRN, and writes the
 * returned IRN, acknowledgement number, acknowledgement date, e-way bill number and QR code image
 * into a folder. The session must be filled before GetIRN runs, because GetAuthTokenAsync and
 * GenIRNAsync both read it. Errors show in message boxes, and the form closes and disposes itself
 * on every path.
 */
using System;
using System.Net;
using System.Windows.Forms;
using TaxProEInvoice.API;


namespace EInvoice
{
    public class pDynaForm : Form
    {
        // Variables
        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// The single session is shared by the setters, the token request and the IRN request, so
        /// values set in the constructor carry through to both API calls.
        /// </summary>
        private eInvoiceSession eInvSession = new eInvoiceSession(true, true);

        // Constructor
        public pDynaForm(ApiSetting pApiSetting)
        {
            // Sets TLS 1.2 process-wide before any API call is made.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;

            InitializeComponent();

            SetEInvSessionApiSettings(pApiSetting);
            SetEInvSessionApiLoginDetails(pApiSetting);

            // GetIRN is async void, so the constructor returns at its first await and the form
            // later ends itself in GetIRN's finally block.
            GetIRN(pApiSetting.IrnFilePath, pApiSetting.IrnPath, pApiSetting.IrnFileName);
        }

        // Required method for Designer support - do not modify the contents of this method with the code editor.
        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // pDynaForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(139, 136);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "pDynaForm";
            this.ShowInTaskbar = false;
            this.Text = "Dynamic Form";
            this.WindowState = System.Windows.Forms.FormWindowState.Minimized;
            this.ResumeLayout(false);
        }

        // Clean up any resources being used.
        protected override void Dispose(bool disposing)
        {
            // InitializeComponent never assigns components, so it stays null and only base.Dispose
            // runs.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Copies the GSP name, ASP credentials and endpoint URLs into the session's API settings.
        /// </summary>
        private void SetEInvSessionApiSettings(ApiSetting pApiSetting)
        {
            eInvSession.eInvApiSetting.GSPName  = pApiSetting.GspName;
            eInvSession.eInvApiSetting.AspUserId = pApiSetting.AspUserID;
            eInvSession.eInvApiSetting.AspPassword = pApiSetting.AspUserPw;
            eInvSession.eInvApiSetting.client_id = @"";
            eInvSession.eInvApiSetting.client_secret = @"";
            eInvSession.eInvApiSetting.AuthUrl = pApiSetting.AuthUrl;
            eInvSession.eInvApiSetting.BaseUrl = pApiSetting.BaseUrl;
            eInvSession.eInvApiSetting.CancelEwbUrl = "https://einvapi.charteredinfo.com/v1.03";
            eInvSession.eInvApiSetting.EwbByIRN = "https://einvapi.charteredinfo.com/eiewb/v1.03";
        }

        /// <summary>
        /// Copies GSTIN and API user credentials into the session's login details.
        /// </summary>
        private void SetEInvSessionApiLoginDetails(ApiSetting pApiSetting)
        {
            eInvSession.eInvApiLoginDetails.GSTIN = pApiSetting.GSTIN;
            eInvSession.eInvApiLoginDetails.UserName = pApiSetting.ApiLoginUser;
            eInvSession.eInvApiLoginDetails.Password = pApiSetting.ApiLoginPw;
            eInvSession.eInvApiLoginDetails.E_InvoiceTokenExp = DateTime.Now;
        }

        private async void GetAuthToken(ApiSetting pApiSetting)
        {
            try
            {
                TxnRespWithObj<eInvoiceSession> xTxnRespWithObj = await eInvoiceAPI.GetAuthTokenAsync(eInvSession, false);

                if (xTxnRespWithObj.IsSuccess)
                {
                    GetIRN(pApiSetting.IrnFilePath, pApiSetting.IrnPath, pApiSetting.IrnFileName);
                }
                else
                {
                    if (xTxnRespWithObj.ErrorDetails != null)
                        MessageBox.Show(xTxnRespWithObj.ErrorDetails[0].ErrorMessage);
                    else
                        MessageBox.Show(xTxnRespWithObj.TxnOutcome);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
            finally
            {
                this.Close();
                this.Dispose();
            }
        }

        private async void GetIRN(string pFilePath, string fPath, string fIrnFileName)
        {
            // Trims the folder and adds a separator, so "C:\Out " becomes "C:\Out\" before file
            // names are appended.
            fPath = fPath.Trim() + "\\";
            
            try
            {
                TxnRespWithObj<eInvoiceSession> xTxnRespWithObj =  await eInvoiceAPI.GetAuthTokenAsync(eInvSession, false);
                if (!xTxnRespWithObj.IsSuccess)
                {
                    // Only the first error message is shown when several are returned.
                    MessageBox.Show(xTxnRespWithObj.ErrorDetails != null ? xTxnRespWithObj.ErrorDetails[0].ErrorMessage : xTxnRespWithObj.TxnOutcome);
                    // Returning still runs the finally block, so the form closes after a failed
                    // login too.
                    return;
                }
                // A missing or unreadable request file throws here, and the catch reports it.
                string ReqJson = System.IO.File.ReadAllText(pFilePath);

                TxnRespWithObj<RespPlGenIRN> txnRespWithObj = await eInvoiceAPI.GenIRNAsync(eInvSession, ReqJson, 250);

                RespPlGenIRN xGenIrnResp = txnRespWithObj.RespObj;

                if (txnRespWithObj.IsSuccess == true)
                {
                    if (!System.IO.Directory.Exists(fPath))
                    {
                        System.IO.Directory.CreateDirectory(fPath);
                    }

                    // Output names drop the first two characters of fIrnFileName: "AB1234" gives
                    // xlen 4 and suffix "1234", so files are IRN1234.txt, ACN1234.txt and so on. A
                    // name shorter than two characters throws ArgumentOutOfRangeException, which
                    // the catch shows.
                    int xlen = fIrnFileName.Length - 2;

                    string xFileName = "IRN" + fIrnFileName.Substring(2,xlen) + ".txt";
                    // Passing false to StreamWriter overwrites any existing file with the same
                    // name.
                    System.IO.TextWriter txtIrn = new System.IO.StreamWriter(fPath + xFileName, false);
                    txtIrn.Write(txnRespWithObj.RespObj.Irn);
                    txtIrn.Close();

                    xFileName = "ACN" + fIrnFileName.Substring(2, xlen) + ".txt";
                    System.IO.TextWriter txtAckNo = new System.IO.StreamWriter(fPath + xFileName, false);
                    txtAckNo.Write(txnRespWithObj.RespObj.AckNo);
                    txtAckNo.Close();

                    xFileName = "ACD" + fIrnFileName.Substring(2, xlen) + ".txt";
                    System.IO.TextWriter txtAckDt = new System.IO.StreamWriter(fPath + xFileName, false);
                    txtAckDt.Write(txnRespWithObj.RespObj.AckDt);
                    txtAckDt.Close();

                    xFileName = "EWB" + fIrnFileName.Substring(2, xlen) + ".txt";
                    System.IO.TextWriter txtEwbNo = new System.IO.StreamWriter(fPath + xFileName, false);
                    txtEwbNo.Write(txnRespWithObj.RespObj.EwbNo);
                    txtEwbNo.Close();

                    // Here it will save the QR Code to the specified path. 
                    xFileName = "QR" + fIrnFileName.Substring(2, xlen) + ".png";
                    xGenIrnResp.QrCodeImage.Save(fPath + xFileName);
                    // Releases the image once it has been written to disk.
                    xGenIrnResp.QrCodeImage.Dispose();
                    // Cleared so the disposed image is not used again through the response object.
                    xGenIrnResp.QrCodeImage = null;
                }
                else if (txnRespWithObj.ErrorDetails != null)
                    MessageBox.Show(txnRespWithObj.ErrorDetails[0].ErrorMessage);
                else
                    MessageBox.Show(txnRespWithObj.TxnOutcome);
            }
            catch (Exception ex)
            {
                // Covers file, path and API exceptions alike by showing only the message text.
                MessageBox.Show(ex.Message);
            }
            finally
            {
                // Runs after success, an API error or an exception, so the form always ends once
                // one request has finished.
                this.Close();
                this.Dispose();
            }
        }

    }
}
