/*
 * Lets the user tick years in a year panel, checks each ticked year's budget coding, and hands
 * only the years that pass to a sync control to send. The send button gathers the coding errors
 * and reveals the hidden sync and log panels. It then starts the sync with the shared error list
 * and redraws the log. The log's refresh button runs the same redraw.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using SelleLio.BusinessAcessLayer;
using SelleLio.UserInterFace;

namespace SelleLio {
    public class Pfrm_ListDehyari : OfficeForm {
        UIYearMoney uiYearMoney1;
        UISyncData uIsendingData1;
        UIErrShowLog uiErrShowLog1;
        ButtonX buttonSend;
        /// <summary>
        /// Shared by the send and the log redraw; passed by ref, so it holds whatever the sync
        /// leaves in it.
        /// </summary>
        List<Dummyinfo> errors = new List<Dummyinfo>();
        private System.ComponentModel.IContainer components = null;

        public Pfrm_ListDehyari() {
            InitializeComponent();
        }

        private void Pfrm_ListDehyari_Load(object sender, EventArgs e) {
            uiYearMoney1.Fill();
        }

        /// <summary>
        /// Sends the ticked years whose budget coding is current; the others are left out and their
        /// errors logged beside the ones that the send adds later.
        /// </summary>
        private void buttonSend_Click(object sender, EventArgs e) {
            DataRow[] ticked = uiYearMoney1.ListDehyariha.Select("ErsalWeb = true");
            // With nothing ticked it returns before clearing, so the previous log stays shown.
            if (ticked.Length == 0)
                return;
            errors.Clear();
            // Clone copies only the columns, so the imported rows keep the panel's schema.
            DataTable years = uiYearMoney1.ListDehyariha.Clone();
            foreach (DataRow year in ticked) {
                IList<Dummyinfo> codingErrors = new VouncherBAL().CheckDoreMaliForCodingBudget(int.Parse(year["Years"].ToString()), year["NameLa"].ToString(), year["Adress"].ToString());
                errors.AddRange(codingErrors);
                // A year with even one coding error is not sent, but its errors stay in the list.
                if (codingErrors.Count == 0)
                    years.ImportRow(year);
            }
            uIsendingData1.Visible = true;
            uiErrShowLog1.Visible = true;
            uIsendingData1.StartSync(years, ConfigurationManager.AppSettings["SerialLock"], ref errors);
            ShowErrors();
        }

        private void ShowErrors() {
            // Clearing first keeps a refresh from listing the same error twice.
            uiErrShowLog1.ClearError();
            foreach (Dummyinfo error in errors)
                uiErrShowLog1.AddErritem(error);
        }

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }


        /// <summary>
        /// Only the year panel and the send button start visible.
        /// </summary>
        private void InitializeComponent() {
            this.uIsendingData1 = new SelleLio.UserInterFace.UISyncData();
            this.uiYearMoney1 = new SelleLio.UserInterFace.UIYearMoney();
            this.uiErrShowLog1 = new SelleLio.UserInterFace.UIErrShowLog();
            this.buttonSend = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            // uiErrShowLog1
            this.uiErrShowLog1.Location = new System.Drawing.Point(233, 205);
            this.uiErrShowLog1.Name = "uiErrShowLog1";
            this.uiErrShowLog1.Size = new System.Drawing.Size(738, 299);
            this.uiErrShowLog1.TabIndex = 2;
            this.uiErrShowLog1.Visible = false;
            this.uiErrShowLog1.OnIsRefreshButtonPressed += new PG_GeneralUI.UC_Grid.OnIsRefreshButtonPressedEventHandler(this.ShowErrors);
            // buttonSend
            this.buttonSend.Location = new System.Drawing.Point(841, 512);
            this.buttonSend.Name = "buttonSend";
            this.buttonSend.Size = new System.Drawing.Size(120, 30);
            this.buttonSend.TabIndex = 3;
            this.buttonSend.Text = "ارسال اطلاعات";
            this.buttonSend.Click += new System.EventHandler(this.buttonSend_Click);
            // uIsendingData1
            this.uIsendingData1.AllowEdit = false;
            this.uIsendingData1.AllowtoSyncData = false;
            this.uIsendingData1.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.uIsendingData1.IsWorkingState = false;
            this.uIsendingData1.Location = new System.Drawing.Point(233, 12);
            this.uIsendingData1.Name = "uIsendingData1";
            this.uIsendingData1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.uIsendingData1.Size = new System.Drawing.Size(738, 492);
            this.uIsendingData1.TabIndex = 1;
            this.uIsendingData1.Visible = false;
            // uiYearMoney1
            this.uiYearMoney1.AllowEdit = false;
            this.uiYearMoney1.IsWorkingState = false;
            this.uiYearMoney1.Location = new System.Drawing.Point(-4, 12);
            this.uiYearMoney1.Name = "uiYearMoney1";
            this.uiYearMoney1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.uiYearMoney1.Size = new System.Drawing.Size(231, 492);
            this.uiYearMoney1.TabIndex = 0;
            // Pfrm_ListDehyari
            this.ClientSize = new System.Drawing.Size(973, 551);
            this.Controls.Add(this.uiErrShowLog1);
            this.Controls.Add(this.buttonSend);
            this.Controls.Add(this.uIsendingData1);
            this.Controls.Add(this.uiYearMoney1);
            this.DoubleBuffered = true;
            this.Name = "Pfrm_ListDehyari";
            this.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.Text = "ارسال اطلاعات دهیاری ها";
            this.Load += new System.EventHandler(this.Pfrm_ListDehyari_Load);
            this.ResumeLayout(false);

        }
    }
}
