/*
 * Gathers error records in a three-column string DataTable that the inherited grid uses as its
 * data source. Callers add Dummyinfo items one at a time and can clear them all at once.
 */
using DevComponents.DotNetBar;
using PG_GeneralUI;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using SelleLio.BusinessAcessLayer;
using SelleLio.BusinessEntity;

namespace SelleLio.UserInterFace
{
    public partial class UIErrShowLog : PG_GeneralUI.UC_Grid
    {
        public DataTable ErrorCollectioninfos;
        public UIErrShowLog()
        {
            InitializeComponent();
            // The table and its columns are built before being bound to the grid, so rows added
            // later appear through that binding.
            ErrorCollectioninfos = new DataTable();
            //مشخص کردن اسم و نوع ستون های جدول  
            ErrorCollectioninfos.Columns.Add("errdescription", typeof(string));
            ErrorCollectioninfos.Columns.Add("Roostaname", typeof(string));
            ErrorCollectioninfos.Columns.Add("Yearmoney", typeof(string));
            GridEX_Main.DataSource = ErrorCollectioninfos;
        }

        public void AddErritem(Dummyinfo Erritem)
        {

            // NewRow only creates a row that matches the table's schema. The row joins the table,
            // and so the grid, only at Rows.Add. Its column names must match those added in the
            // constructor.
            DataRow dr = ErrorCollectioninfos.NewRow();
            dr.BeginEdit();
            dr["errdescription"] = Erritem.errdescription;
            dr["Yearmoney"] = Erritem.Yearmoney;
            dr["Roostaname"] = Erritem.Roostaname;
            dr.EndEdit();
            ErrorCollectioninfos.Rows.Add(dr);

        }

        public void ClearError()
        {
            // Clear removes the rows but keeps the columns, so AddErritem still works afterwards.
            ErrorCollectioninfos.Clear();
        }
    }
    /// <summary>
    /// Holds the values for one error row, and its DisplayName attributes supply the display
    /// captions.
    /// </summary>
    public class Dummyinfo
    {
        [DisplayName(@"شرح خطا")]
        public string errdescription { get; set; }
        [DisplayName(@"نام دهیاری")]
        public string Roostaname { get; set; }
        [DisplayName(@"سال مالی")]
        public string Yearmoney { get; set; }
    }
}
