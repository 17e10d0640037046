/*
 * Loads every consignee into the inherited grid. FillData shows two progress indicators, awaits
 * the consignee list from the business layer and binds it to GridEX_Main. It hides the indicators
 * again whether or not the load succeeds. The refresh button calls FillData again.
 */
using PG_GeneralUI;
using System;
using System.Windows.Forms;
using SelleLio.BusinessAcessLayer;
using SelleLio.BusinessEntity;

namespace SelleLio.UserInterFace
{
    public partial class UIConsigneeList : UC_Grid
    {
        public UIConsigneeList()
        {
            InitializeComponent();
        }

        public async System.Threading.Tasks.Task<bool> FillData()
        {
            try
            {
                SelleLio.BusinessAcessLayer.ConsigneeBAL consigneeBAL = new SelleLio.BusinessAcessLayer.ConsigneeBAL();
                // The indicators are made visible and the container is repainted before the await,
                // so they show while the data loads.
                circularProgress1.Visible = true;
                circularProgress1.IsRunning = true;

                circularProgressItem1.Visible = true;
                circularProgressItem1.IsRunning = true;
                itemContainer1.Refresh();

                var entities = await consigneeBAL.GetAllConsignees();

                this.GridEX_Main.SetDataBinding(entities, "");



                return true;

            }
            catch (Exception ex)
            {
                // Any exception is caught and shown to the user with its type and message, and the
                // method returns false instead of rethrowing.
                DevComponents.DotNetBar.MessageBoxEx.Show("خطا در زمان بارگزاری اطلاعات!" +
                System.Environment.NewLine + "Error: " + ex.GetType().ToString() + ex.Message);

                return false;
            }
            finally
            {
                // This runs after success and after failure, so the indicators are hidden after
                // every load.
                circularProgress1.Visible = false;

                circularProgressItem1.Visible = false;
                itemContainer1.Refresh();

            }
        }

        private void ButtonRefreshgrid_Click(object sender, EventArgs e)
        {
            FillData();
        }
    }
}
