/*
 * Sends each unsent voucher, with its debit and credit detail lines, to a remote ministry API one
 * at a time, and shows sent and queued counts on a right-to-left user control. StartSync copies
 * the caller's table, where each row gives a financial year, a company ID and a database path, and
 * processes the first row. Initialize loads that year's voucher headers, refreshes the counters
 * and starts an async serial lookup at the customer service. That callback matches the company ID,
 * keeps the village code and requests a login token. The token callback starts SendDataToserver,
 * and each successful post's callback marks the voucher and sends the next, so the work is a chain
 * of WebClient completion events. Failures are appended to the caller's Dummyinfo list, and
 * NextYearmonyToSync moves on once a year has nothing left to send.
 */
using PG_GeneralUI;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Net;
using System.Windows.Forms;
using SelleLio.BusinessAcessLayer;
using Newtonsoft.Json.Linq;
using System.Net.Http;
using Newtonsoft.Json;
using System.Net.Http.Headers;
using SelleLio.UserInterFace;
using System.Globalization;

namespace SelleLio.UserInterFace
{
    public class UISyncData : DataControl
    {
        /// <summary>
        /// Holds the DataSet whose "TblVouncher" table is the working queue for the current year;
        /// Initialize reloads it for each year and SendDataToserver removes confirmed rows from it.
        /// </summary>
        SelleLio.BusinessAcessLayer.VouncherBAL vouncher = new VouncherBAL();
        Timer TMSyncData;
        /// <summary>
        /// Set true by CheckForAutorize before any server answer arrives, and set false by the
        /// login callback on each failure path.
        /// </summary>
        bool _allowtosyncData = false;
        private BackgroundWorker BGWorkerDataPusher;
        /// <summary>
        /// Private copy of the caller's table, used as a FIFO: row 0 is always the year being
        /// synced and is removed when that year is finished.
        /// </summary>
        DataTable _ListDehyari;
        DataRow rowofListYearmony;
        /// <summary>
        /// The voucher row most recently handed to DataPusher; null right after Initialize so that
        /// no row is removed on a year's first send.
        /// </summary>
        DataRow rowofVouncher;
        private int? _salemali = null;
        private string _compId, _DbPath, _SerialLock, _VillageCode, _roostaname, _bakhshname, _shahrestanname;
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.ProgressBar progressBarNavigate;
        private DevComponents.DotNetBar.LabelX labelCaption;
        private DevComponents.DotNetBar.LabelX labelX2;
        private DevComponents.DotNetBar.LabelX labelX3;
        private DevComponents.DotNetBar.LabelX labelX4;
        private DevComponents.DotNetBar.LabelX labelTotalSanad;
        private DevComponents.DotNetBar.LabelX labelSended;
        private DevComponents.DotNetBar.LabelX labelInQuee;
        private DevComponents.DotNetBar.LabelX labelErrortext;
        private System.Windows.Forms.Label lblStatus;
        private System.Windows.Forms.ProgressBar progressBar1;

        public UISyncData()
        {
            InitializeComponent();
        }

        public bool AllowtoSyncData
        {
            get { return _allowtosyncData; }
            set { _allowtosyncData = value; }
        }

        /// <summary>
        /// Same list object the caller passed to StartSync, so errors added here are visible to the
        /// caller; StartSync must run before any callback calls addErr.
        /// </summary>
        List<Dummyinfo> _errcollction;
        /// <summary>
        /// Only starts the first row; later rows are reached through the callback chain, not by a
        /// loop here. An empty table does nothing. The "years" column must parse as an int, or
        /// int.Parse throws before any request is made.
        /// </summary>
        public void StartSync(DataTable ListDehyari,string SerialLoock,ref List<Dummyinfo> dummyinfos)
        {
            // Copying keeps the row removals in NextYearmonyToSync from touching the caller's
            // table.
            _ListDehyari = ListDehyari.Copy();
            _errcollction = dummyinfos;
            if (_ListDehyari.Rows.Count > 0)
            {
                rowofListYearmony = _ListDehyari.Rows[0];
                Initialize(SerialLoock, int.Parse(rowofListYearmony["years"].ToString()), rowofListYearmony["fieldt1"].ToString(), rowofListYearmony["adress"].ToString());
            }
        }

        private void NextYearmonyToSync()
        {
            // AcceptChanges after Remove commits the deletion, so Rows[0] on the next line is the
            // following year's row.
            _ListDehyari.Rows.Remove(rowofListYearmony);
            _ListDehyari.AcceptChanges();
            if (_ListDehyari.Rows.Count > 0)
            {
                rowofListYearmony = _ListDehyari.Rows[0];
                Initialize(_SerialLock, int.Parse(rowofListYearmony["years"].ToString()), rowofListYearmony["fieldt1"].ToString(), rowofListYearmony["adress"].ToString());
            }
        }

        /// <summary>
        /// Must run with rowofListYearmony already pointing at the row being started, because the
        /// display names are read from it rather than from the parameters.
        /// </summary>
        private void Initialize(string SerialLoock, int salemali, string CompanyID, string Dbpath)
        {
            _salemali = salemali;
            _SerialLock = SerialLoock;
            _DbPath = Dbpath;
            _compId = CompanyID;
            rowofVouncher = null;
            _roostaname = rowofListYearmony["namela"].ToString();
            _shahrestanname = rowofListYearmony["name"].ToString();
            _bakhshname = rowofListYearmony["email"].ToString();
            vouncher.GetHeaderListVouncher_Client(_salemali, _compId, _DbPath);
            labelErrortext.Text = "";
            InitializeProgress();
            // Issued last so the counters and fields above are set before the async response can
            // start sending.
            CheckForAutorize();
        }

        /// <summary>
        /// Counters come straight from the table: with 10 voucher rows of which 4 have a non-null
        /// SaidServer, the total is 10, sent is 4, the bar shows 4 of 10 and the queue shows 6.
        /// </summary>
        private void InitializeProgress()
        {
            labelCaption.Text = _roostaname + " دوره مالی" + _salemali.ToString();
            labelTotalSanad.Text = vouncher.DataSet.Tables["TblVouncher"].Rows.Count.ToString();
            progressBarNavigate.Minimum = 0;
            progressBarNavigate.Maximum = int.Parse(labelTotalSanad.Text);
            labelSended.Text = vouncher.DataSet.Tables["TblVouncher"].Select(" (Not(SaidServer) Is Null) ").Length.ToString();
            progressBarNavigate.Value = int.Parse(labelSended.Text);
            labelInQuee.Text = (int.Parse(labelTotalSanad.Text) - int.Parse(labelSended.Text)).ToString();
        }

        /// <summary>
        /// Starts the serial lookup and returns at once; the true result and the AllowtoSyncData
        /// flag are set before the response arrives, and the real outcome is handled in
        /// Client_OpenReadCompleted.
        /// </summary>
        private bool CheckForAutorize()
        {

            using (WebClient wc = new WebClient())
            {
                // The lock serial is appended as the last path segment of the configured
                // CustomerServiceURI.
                Uri newResource = new Uri(System.Configuration.ConfigurationManager.AppSettings["CustomerServiceURI"] + "api/GetcoustmersunItemBySerial/" + _SerialLock);
                wc.Headers.Add("Content-Type", "application/json;charset=utf-8");
                wc.Headers.Add("Accept:application/json");
                wc.Headers.Add("Method", "GET");
                wc.OpenReadCompleted += new OpenReadCompletedEventHandler(Client_OpenReadCompleted);
                wc.OpenReadAsync(newResource);
            }


            AllowtoSyncData = true;
            return true;
        }

        /// <summary>
        /// Requests a bearer token from the configured MinistryServerURI by posting the
        /// username/password dictionary as a JSON object; the outcome arrives in
        /// CallbackAfterCheckuser.
        /// </summary>
        private bool CheckForAutorizevezarat()
        {

            using (WebClient wc = new WebClient())
            {
                var data = new Dictionary<string, string>
                        {{ "Username", "YOUR_USERNAME" }, { "Password", "YOUR_PASSWORD" }};

                Uri newResource = new Uri(System.Configuration.ConfigurationManager.AppSettings["MinistryServerURI"] + "api/auth/PostToken");
                wc.Headers.Add("Content-Type", "application/json;charset=utf-8");
                wc.Headers.Add("Accept:application/json");
                wc.Headers.Add("Method", "POST");

                wc.UploadStringCompleted += new UploadStringCompletedEventHandler(CallbackAfterCheckuser);
                var dataloginjson = Newtonsoft.Json.JsonConvert.SerializeObject(data);
                wc.UploadStringAsync(newResource, dataloginjson);
            }
            return true;
        }

        /// <summary>
        /// WebClient raises this event on the synchronization context captured when the read
        /// started, so label and message-box calls here run on the UI thread when the lookup began
        /// there.
        /// </summary>
        private void Client_OpenReadCompleted(object sender, OpenReadCompletedEventArgs e)
        {
            if (e.Error != null)
            {
                addErr(new Dummyinfo() { errdescription = "خطا در برقراری ارتباط جهت در یافت کد شناسایی روستا" + e.Error.Message, Roostaname = _roostaname, Yearmoney = _salemali.ToString() });
                return;
            }

            if (e.Result != null)
            {
                var stream = e.Result;
                var stream_reader = new System.IO.StreamReader(stream);
                var line = stream_reader.ReadToEnd();

                // Parsing into a JToken first makes malformed JSON throw here, before
                // deserialization into the list.
                var prettyJson = Newtonsoft.Json.Linq.JToken.Parse(line).ToString();
                IList<coustmerSubItemSerial> fc = (IList<coustmerSubItemSerial>)JsonConvert.DeserializeObject<List<coustmerSubItemSerial>>(prettyJson);
                var fundflag = false;
                foreach (var item in fc)
                {
                    // Compares only a prefix of the company ID as long as the registration number:
                    // "123" matches a company ID of "12345". The company ID must be at least that
                    // long, or Substring throws.
                    var CubstmersId = _compId.Substring(0, item.registrationNumber.Length);
                    if (item.registrationNumber == CubstmersId)
                    {
                        // Set by any matching entry, even one without a village code, so a match
                        // alone leads on to the ministry login below.
                        fundflag = true;
                        if (item.codeVillage!=null)
                        {
                            _VillageCode = item.codeVillage;
                            // Stops at the first match that has a village code; a match without
                            // one records an error and the loop continues to later entries.
                            break;
                        }
                        else
                        {
                            addErr(new Dummyinfo() { errdescription = "دهیاری مورد نظر کد شناسایی جهت ارسال اطلاعات به سرور مرکزی ندارد." ,Roostaname=_roostaname , Yearmoney = _salemali.ToString() });
                        }
                        
                    }
                }

                if (!fundflag)
                {
                    addErr(new Dummyinfo() { errdescription = "دهیاری مورد نظر در لیست شما جهت ارسال اطلاعات قرار ندارد.", Roostaname = _roostaname, Yearmoney = _salemali.ToString() });
                    return;
                }
                else
                {
                    CheckForAutorizevezarat();
                    return;
                }
            }
            else
                MessageBox.Show("شماره سریال این دهیاری در سرور وجود ندارد.");
        }

        /// <summary>
        /// On success the token is kept for the Authorization header and sending starts at once;
        /// every other path adds an error or shows a message, clears AllowtoSyncData and sends
        /// nothing.
        /// </summary>
        private void CallbackAfterCheckuser(object sender, UploadStringCompletedEventArgs e)
        {
            if (e.Error != null)
            {
                AllowtoSyncData = false;
                addErr(new Dummyinfo() { errdescription = "امکان برقراری ارتباط با سرور وزارت خانه مقدور نمی باشد." + e.Error.Message, Roostaname = _roostaname, Yearmoney = _salemali.ToString() });
                //Handle the error
                return;
            }

            if (e.Result != null && !string.IsNullOrEmpty(e.Result))
            {
                var prettyJson = Newtonsoft.Json.Linq.JToken.Parse(e.Result).ToString();
                TokenData Resultset = JsonConvert.DeserializeObject<TokenData>(prettyJson);

                if (Resultset != null)
                {
                    if (!string.IsNullOrEmpty(Resultset.Data))
                    {
                        AllowtoSyncData = true;
                        _DataTokenUser = Resultset.Data;
                        BackgroundProcessLogicMethod();
                        return;
                    }
                    else
                    {
                        addErr(new Dummyinfo() { errdescription = "InValid DataLoginToken" + Resultset.Message, Roostaname = _roostaname, Yearmoney = _salemali.ToString() });
                        AllowtoSyncData = false;
                        return;
                    }
                }
                else
                {
                    addErr(new Dummyinfo() { errdescription = "InValid Credentials", Roostaname = _roostaname, Yearmoney = _salemali.ToString() });
                    AllowtoSyncData = false;
                    return;
                }
            }
            else
            {
                MessageBox.Show("InValid Result");
                AllowtoSyncData = false;
            }
        }

        /// <summary>
        /// Runs the send chain only when the shared connection flag is true after a fresh check.
        /// </summary>
        private void BGWorkerDataPusher_DoWork(object sender, DoWorkEventArgs e)
        {
            CheckInternet();

            if (SmartClient.CommonLib.NetConnectionChecker.Connection)
            {
                BackgroundProcessLogicMethod();
            }
        }

        /// <summary>
        /// Starts the send chain for the current year; later vouchers are sent from Callback, not
        /// from here.
        /// </summary>
        private void BackgroundProcessLogicMethod()
        {
            SendDataToserver();
            if (int.Parse(labelInQuee.Text) > 0)
            {
            }
            else
            {
            }
        }

        /// <summary>
        /// Each call first drops the row confirmed by the previous post, then picks the next row
        /// whose SaidServer is null. If the table is empty or no such row exists, it moves to the
        /// next year.
        /// </summary>
        private void SendDataToserver()
        {
            if (vouncher.DataSet.Tables["TblVouncher"].Rows.Count > 0)
            {
                // Only removes the row once its SaidServer column holds text; an unconfirmed row
                // stays in the table.
                if (rowofVouncher!=null && rowofVouncher["SaidServer"].ToString() != null && (rowofVouncher["SaidServer"].ToString()).Length > 0)
                {
                    vouncher.DataSet.Tables["TblVouncher"].Rows.Remove(rowofVouncher);
                    vouncher.DataSet.Tables["TblVouncher"].AcceptChanges();
                }
                   
            }
            else
            {
                NextYearmonyToSync();
                return;
            }


            DataRow[] queue = vouncher.DataSet.Tables["TblVouncher"].Select(" ((SaidServer) Is Null) ");
            if (queue.Length > 0)
            {
                rowofVouncher= queue[0];
                SelleLio.BusinessEntity.DocForInsert doc = new SelleLio.BusinessEntity.DocForInsert();
                doc.Description = rowofVouncher["Sharh"].ToString();
                int vouncherMonth,VouncherDay;
                // Six-character dates are read as YYMMDD in the 13xx century: "990215" gives year
                // 1399, month 2, day 15, and "000310" gives "1300", which is replaced by 1400.
                if (rowofVouncher["Date2"].ToString().Length == 6)
                {
                    doc.FinancialYear = "13" + rowofVouncher["Date2"].ToString().Substring(0, 2);
                    if (doc.FinancialYear=="1300")
                       doc.FinancialYear = "1400";
                    vouncherMonth = int.Parse(rowofVouncher["Date2"].ToString().Substring(2, 2));
                    VouncherDay = int.Parse(rowofVouncher["Date2"].ToString().Substring(4, 2));                

                }
                else
                {
                    // Any other length is read as YYYYMMDD: "14010523" gives year 1401, month 5,
                    // day 23; shorter strings make Substring throw.
                    vouncherMonth = int.Parse(rowofVouncher["Date2"].ToString().Substring(4, 2));
                    VouncherDay= int.Parse(rowofVouncher["Date2"].ToString().Substring(6, 2));
                    doc.FinancialYear = rowofVouncher["Date2"].ToString().Substring(0, 4);
                }
                
                doc.VillageCode = _VillageCode;
                // The year, month and day are taken as a Persian-calendar date and converted to
                // the equivalent DateTime; an invalid day for that month throws.
                doc.DocDate = new DateTime(int.Parse(doc.FinancialYear), vouncherMonth, VouncherDay, new PersianCalendar());


                // Detail lines are looked up by the voucher's SAID2 key; PARBes becomes the credit
                // amount and DARBed the debit amount.
                DataTable itemvounchers = vouncher.GetListItemVouncher( int.Parse(rowofVouncher["SAID2"].ToString()));
                foreach (DataRow row in itemvounchers.Rows)
                {
                    SelleLio.BusinessEntity.DocDetails detail = new SelleLio.BusinessEntity.DocDetails();
                    detail.HeadLineCode = int.Parse(row["codeHesab"].ToString());
                    detail.Description = row["Sharh"].ToString();
                    detail.Creditor = decimal.Parse(row["PARBes"].ToString());
                    detail.Debtor = decimal.Parse(row["DARBed"].ToString());
                    doc.DocDetails.Add(detail);
                }

                // Kept so Callback knows which voucher to mark once the server confirms it.
                _CurrentVouncherID = long.Parse(rowofVouncher["SAID2"].ToString());
                DataPusher(doc);
            }
            else
                NextYearmonyToSync();
        }
        /// <summary>
        /// Voucher key sent in the request now in flight; Callback passes it to UpdateVouncher.
        /// </summary>
        long? _CurrentVouncherID;
        /// <summary>
        /// Bearer token from the ministry login; DataPusher puts it in each request's Authorization
        /// header.
        /// </summary>
        string _DataTokenUser;

        /// <summary>
        /// Serializes the document with Json.NET and posts it to the configured
        /// api/Financial/PostAddDoc path; the response is handled in Callback.
        /// </summary>
        public void DataPusher(SelleLio.BusinessEntity.DocForInsert doc)
        {
            try
            {
                using (WebClient wc = new WebClient())
                {
                    Uri Resource = new Uri(System.Configuration.ConfigurationManager.AppSettings["MinistryServerURI"] + "api/Financial/PostAddDoc");
                    wc.Headers.Add("Accept:application/json");
                    wc.Headers.Add("Authorization", "Bearer " + _DataTokenUser);
                    wc.Headers.Add("Method", "POST");
                    wc.UploadStringCompleted += new UploadStringCompletedEventHandler(Callback);
                    var docjson = Newtonsoft.Json.JsonConvert.SerializeObject(doc);
                    wc.UploadStringAsync(Resource, docjson);
                }
            }
            catch (Exception )
            {
                throw;
            }
        }
        /// <summary>
        /// A transport error or a non-200 StatusCode records an error and returns without calling
        /// SendDataToserver, so no later voucher or year is attempted from this path.
        /// </summary>
        private void Callback(object sender, UploadStringCompletedEventArgs e)
        {
            try
            {
                if (e.Error != null)
                {
                    addErr(new Dummyinfo() { errdescription = "ارسال سند به سرور وزارت خانه انجام نشد." + e.Error.Message, Roostaname = _roostaname, Yearmoney = _salemali.ToString() });
                    return;
                }
                if (e.Result != null && !string.IsNullOrEmpty(e.Result))
                {
                    var prettyJson = Newtonsoft.Json.Linq.JToken.Parse(e.Result).ToString();
                    TokenData Resultset = JsonConvert.DeserializeObject<TokenData>(prettyJson);
                    if (Resultset.StatusCode == 200)
                    {
                        // The Data field of the response is passed to UpdateVouncher along with
                        // the voucher key.
                        vouncher.UpdateVouncher(_CurrentVouncherID, Resultset.Data);
                        SendDataToserver();
                        // Runs after SendDataToserver, so the counters reflect the table as that
                        // call left it, including any confirmed row it removed.
                        InitializeProgress();
                    }
                    else
                    {
                        addErr(new Dummyinfo() { errdescription = "ارسال سند به سرور وزارت خانه انجام نشد." + Resultset.Message, Roostaname = _roostaname, Yearmoney = _salemali.ToString() });
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }

        }

        /// <summary>
        /// Shows progressBar1's current value, not the percentage carried by the event.
        /// </summary>
        private void BGWorker_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            try
            {
                lblStatus.Text = "Processing......" + progressBar1.Value.ToString() + "%";
            }
            catch (Exception)
            {
                throw;
            }
        }


        /// <summary>
        /// Refreshes the shared connection flag once the worker finishes.
        /// </summary>
        private void BGWorkerDataPusher_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            CheckInternet();
        }


        private void TMSyncData_Tick(object sender, EventArgs e)
        {
            if (!BGWorkerDataPusher.IsBusy)
            {
            }
        }

        /// <summary>
        /// Adds the error to the list given to StartSync; nothing is shown in labelErrortext here.
        /// </summary>
        private void addErr(Dummyinfo errDetails)
        {
            _errcollction.Add(errDetails);
        }

        /// <summary>
        /// Stores the result in the static NetConnectionChecker.Connection flag, which is shared
        /// beyond this control, and also returns it.
        /// </summary>
        private bool CheckInternet()
        {
            if (SmartClient.CommonLib.CheckInternetConnection.CheckNet())
            {
                SmartClient.CommonLib.NetConnectionChecker.Connection = true;
                return true;
            }
            else
            {
                SmartClient.CommonLib.NetConnectionChecker.Connection = false;
                return false;
            }

        }
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.TMSyncData = new System.Windows.Forms.Timer(this.components);
            this.BGWorkerDataPusher = new System.ComponentModel.BackgroundWorker();
            this.progressBarNavigate = new System.Windows.Forms.ProgressBar();
            this.labelCaption = new DevComponents.DotNetBar.LabelX();
            this.labelX2 = new DevComponents.DotNetBar.LabelX();
            this.labelX3 = new DevComponents.DotNetBar.LabelX();
            this.labelX4 = new DevComponents.DotNetBar.LabelX();
            this.labelTotalSanad = new DevComponents.DotNetBar.LabelX();
            this.labelSended = new DevComponents.DotNetBar.LabelX();
            this.labelInQuee = new DevComponents.DotNetBar.LabelX();
            this.labelErrortext = new DevComponents.DotNetBar.LabelX();
            this.lblStatus = new System.Windows.Forms.Label();
            this.progressBar1 = new System.Windows.Forms.ProgressBar();
            this.SuspendLayout();
            // 
            // TMSyncData
            // 
            this.TMSyncData.Interval = 60000;
            this.TMSyncData.Tick += new System.EventHandler(this.TMSyncData_Tick);
            // 
            // BGWorkerDataPusher
            // 
            this.BGWorkerDataPusher.WorkerReportsProgress = true;
            this.BGWorkerDataPusher.DoWork += new System.ComponentModel.DoWorkEventHandler(this.BGWorkerDataPusher_DoWork);
            this.BGWorkerDataPusher.ProgressChanged += new System.ComponentModel.ProgressChangedEventHandler(this.BGWorker_ProgressChanged);
            this.BGWorkerDataPusher.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.BGWorkerDataPusher_RunWorkerCompleted);
            // 
            // progressBarNavigate
            // 
            this.progressBarNavigate.Location = new System.Drawing.Point(3, 47);
            this.progressBarNavigate.Name = "progressBarNavigate";
            this.progressBarNavigate.Size = new System.Drawing.Size(319, 22);
            this.progressBarNavigate.TabIndex = 0;
            this.progressBarNavigate.Value = 50;
            // 
            // labelCaption
            // 
            // 
            // 
            // 
            this.labelCaption.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelCaption.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.labelCaption.Location = new System.Drawing.Point(3, 16);
            this.labelCaption.Name = "labelCaption";
            this.labelCaption.Size = new System.Drawing.Size(308, 25);
            this.labelCaption.TabIndex = 1;
            this.labelCaption.Text = "...";
            this.labelCaption.TextAlignment = System.Drawing.StringAlignment.Center;
            // 
            // labelX2
            // 
            // 
            // 
            // 
            this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelX2.Location = new System.Drawing.Point(179, 89);
            this.labelX2.Name = "labelX2";
            this.labelX2.Size = new System.Drawing.Size(143, 25);
            this.labelX2.TabIndex = 2;
            this.labelX2.Text = "تعداد کل اسناد حسابداری :";
            this.labelX2.TextAlignment = System.Drawing.StringAlignment.Far;
            // 
            // labelX3
            // 
            // 
            // 
            // 
            this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelX3.Location = new System.Drawing.Point(179, 120);
            this.labelX3.Name = "labelX3";
            this.labelX3.Size = new System.Drawing.Size(143, 25);
            this.labelX3.TabIndex = 3;
            this.labelX3.Text = "تعداد اسناد ارسال شده :";
            this.labelX3.TextAlignment = System.Drawing.StringAlignment.Far;
            // 
            // labelX4
            // 
            // 
            // 
            // 
            this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelX4.Location = new System.Drawing.Point(179, 151);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new System.Drawing.Size(143, 25);
            this.labelX4.TabIndex = 4;
            this.labelX4.Text = "تعداد اسناد در صف ارسال :";
            this.labelX4.TextAlignment = System.Drawing.StringAlignment.Far;
            // 
            // labelTotalSanad
            // 
            // 
            // 
            // 
            this.labelTotalSanad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelTotalSanad.FontBold = true;
            this.labelTotalSanad.Location = new System.Drawing.Point(105, 89);
            this.labelTotalSanad.Name = "labelTotalSanad";
            this.labelTotalSanad.Size = new System.Drawing.Size(68, 25);
            this.labelTotalSanad.TabIndex = 5;
            this.labelTotalSanad.Text = "0";
            this.labelTotalSanad.TextAlignment = System.Drawing.StringAlignment.Center;
            // 
            // labelSended
            // 
            // 
            // 
            // 
            this.labelSended.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelSended.FontBold = true;
            this.labelSended.Location = new System.Drawing.Point(105, 120);
            this.labelSended.Name = "labelSended";
            this.labelSended.Size = new System.Drawing.Size(68, 25);
            this.labelSended.TabIndex = 6;
            this.labelSended.Text = "0";
            this.labelSended.TextAlignment = System.Drawing.StringAlignment.Center;
            // 
            // labelInQuee
            // 
            // 
            // 
            // 
            this.labelInQuee.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelInQuee.FontBold = true;
            this.labelInQuee.Location = new System.Drawing.Point(105, 151);
            this.labelInQuee.Name = "labelInQuee";
            this.labelInQuee.Size = new System.Drawing.Size(68, 25);
            this.labelInQuee.TabIndex = 7;
            this.labelInQuee.Text = "0";
            this.labelInQuee.TextAlignment = System.Drawing.StringAlignment.Center;
            // 
            // labelErrortext
            // 
            // 
            // 
            // 
            this.labelErrortext.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelErrortext.ForeColor = System.Drawing.Color.DarkRed;
            this.labelErrortext.Location = new System.Drawing.Point(3, 72);
            this.labelErrortext.Name = "labelErrortext";
            this.labelErrortext.Size = new System.Drawing.Size(319, 23);
            this.labelErrortext.TabIndex = 8;
            this.labelErrortext.TextAlignment = System.Drawing.StringAlignment.Center;
            // 
            // lblStatus
            // 
            this.lblStatus.AutoSize = true;
            this.lblStatus.BackColor = System.Drawing.Color.LightCyan;
            this.lblStatus.Location = new System.Drawing.Point(12, 146);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(0, 14);
            this.lblStatus.TabIndex = 18;
            // 
            // progressBar1
            // 
            this.progressBar1.BackColor = System.Drawing.Color.Silver;
            this.progressBar1.ForeColor = System.Drawing.Color.Fuchsia;
            this.progressBar1.Location = new System.Drawing.Point(12, 161);
            this.progressBar1.Name = "progressBar1";
            this.progressBar1.Size = new System.Drawing.Size(100, 10);
            this.progressBar1.TabIndex = 19;
            // 
            // UISyncData
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 14F);
            this.Controls.Add(this.progressBar1);
            this.Controls.Add(this.lblStatus);
            this.Controls.Add(this.labelErrortext);
            this.Controls.Add(this.labelInQuee);
            this.Controls.Add(this.labelSended);
            this.Controls.Add(this.labelTotalSanad);
            this.Controls.Add(this.labelX4);
            this.Controls.Add(this.labelX3);
            this.Controls.Add(this.labelX2);
            this.Controls.Add(this.labelCaption);
            this.Controls.Add(this.progressBarNavigate);
            this.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.Name = "UISyncData";
            this.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.Size = new System.Drawing.Size(325, 190);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
    /// <summary>
    /// Parsed from both ministry responses: after login Data holds the token, and after a document
    /// post StatusCode is checked for 200 and Data is passed to UpdateVouncher.
    /// </summary>
    public class TokenData
    {
        public string Data { get; set; }

        public long StatusCode { get; set; }

        public string Message { get; set; }

        public bool IsSuccess { get; set; }
    }

    /// <summary>
    /// One entry of the customer-service response list; this control reads only registrationNumber
    /// and codeVillage.
    /// </summary>
    public class coustmerSubItemSerial
    {
        public coustmerSubItemSerial() { }
        public string Serial { get; set; }
        public string codeVillage { get; set; }
        public string registrationNumber { get; set; }
        public int salmali { get; set; }
        public int SalMaliStart { get; set; }

        public int SalMalifinish { get; set; }

    }

}
