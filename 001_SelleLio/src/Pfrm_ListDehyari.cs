using System;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using SelleLio.UserInterFace;

namespace SelleLio {
    public class Pfrm_ListDehyari : OfficeForm {
        UIYearMoney uiYearMoney1;
        UISyncData uIsendingData1;
        private System.ComponentModel.IContainer components = null;

        public Pfrm_ListDehyari() {
            InitializeComponent();
        }

        /// <summary>
        /// Filling runs on Load, after InitializeComponent has created both panels, so the year
        /// list is populated before the form is first shown.
        /// </summary>
        private void Pfrm_ListDehyari_Load(object sender, EventArgs e) {
            uiYearMoney1.Fill();
        }

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }


        /// <summary>
        /// Only the year panel starts visible.
        /// </summary>
        private void InitializeComponent() {
            this.uIsendingData1 = new SelleLio.UserInterFace.UISyncData();
            this.uiYearMoney1 = new SelleLio.UserInterFace.UIYearMoney();
            this.SuspendLayout();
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
