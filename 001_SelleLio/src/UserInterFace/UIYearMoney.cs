/*
 * A user control that reads company and financial-year rows from a settings Jet database and shows
 * them as a check-box tree in three levels. The levels are a node per Name value, a node per
 * FieldT1 under it, and a leaf per year whose Tag is that year's database path. Each leaf label
 * shows how many of its vouchers SaidServer marks, counted by loading that database through
 * VouncherBAL. Ticking nodes stores their check state in the ErsalWeb column of ListDehyariha. The
 * YearMoney, DbPath and CompId getters read the selected leaf again on every access.
 */
using System;
using System.Linq;
using PG_GeneralUI;
using System.Data;
using System.Data.OleDb;
using System.Windows.Forms;
using SelleLio.BusinessAcessLayer;
using System.Drawing;
namespace SelleLio.UserInterFace
{
    public  class UIYearMoney:DataControl 
    {
        DataTable _ListDehyariha = null;
        public DataTable ListDehyariha
        {
            get { return _ListDehyariha; }
        }
        private int? _YearMoney = null;
        public int? YearMoney 
        {
            get 
            {
                // Each getter reads the selection again first. The value follows the current node,
                // and is null or empty when the selection is not a leaf.
                getNodevalue();
                return _YearMoney;
            }
        }
        private  string _DbPath = "";
        public string DbPath
        {
            get
            {
                getNodevalue();
                return _DbPath;
            }
        }

        private string _CompId = "";
        public string CompId 
        {
            get 
            {
                getNodevalue();
                return _CompId;
            }
        }

        private System.ComponentModel.IContainer components = null;

        public UIYearMoney()
        {
            InitializeComponent();
        }

        /// <summary>
        /// A leaf is a node with a Tag and no children. Its parent's Tag gives the company id. The
        /// year is the last four characters of its text, so a label ending in 1398 gives 1398.
        /// </summary>
        private void getNodevalue()
        {
            _YearMoney = null;
            _DbPath = "";
            _CompId = "";
            // All three values are reset first, so selecting a non-leaf clears them instead of
            // keeping the previous leaf's values.
            if (treeView1.SelectedNode != null)
            {
                if (treeView1.SelectedNode.Tag != null)
                {
                    if (treeView1.SelectedNode.Nodes.Count == 0)
                    {
                        _CompId = treeView1.SelectedNode.Parent.Tag.ToString();
                        // Convert.ToInt32 throws if the label is shorter than four characters or
                        // its last four characters are not digits.
                        _YearMoney = Convert.ToInt32(treeView1.SelectedNode.Text.Substring(treeView1.SelectedNode.Text.Length - 4, 4));
                        _DbPath = treeView1.SelectedNode.Tag.ToString();
                    }
                }
            }
        }
        public  void Fill()
        {
            TreeNode Shahrestan = new TreeNode();
            OleDbConnection con = new OleDbConnection();
            // Opens the settings database under Data in the start-up folder. Each row's Adress
            // becomes a leaf's database path.
            con.ConnectionString = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source ='" + Application.StartupPath +
               "\\Data\\DataLSetting.NORTALIX';Persist Security Info = True;Jet OLEDB:Database Password =\"<DB_PASSWORD>\"";

            // Rows with Flag2 true are left out. The ORDER BY keeps rows of the same Name and the
            // same company together, which the grouping loop below relies on.
            OleDbCommand com = new OleDbCommand(
                "SELECT T_yCompanyName.*, T_YearMony.Years,T_YearMony.Adress FROM T_YearMony INNER JOIN T_yCompanyName ON T_YearMony.COMPANYID = T_yCompanyName.COMPANYID " +
                " WHERE (((T_YearMony.Flag2)=False)) ORDER BY T_yCompanyName.Name,T_yCompanyName.COMPANYID,NameLa,Years; ", con);
            com.CommandType = CommandType.Text;

           OleDbDataAdapter da = new OleDbDataAdapter();
           da.SelectCommand = com;
            _ListDehyariha = new DataTable();
            da.Fill(_ListDehyariha);
            // Two local columns: ErsalWeb receives each leaf's check state, and VillageCode is not
            // filled in this class.
            _ListDehyariha.Columns.Add("ErsalWeb", typeof(bool));
            _ListDehyariha.Columns.Add("VillageCode", typeof(string));
            string ShahrestanName = "";
            string RoostaCompId="";
           TreeNode Roosta=new TreeNode();
            // A new top node starts only when Name differs from the previous row, and a new
            // company node only when fieldT1 does. Each row adds one year leaf to the current
            // company node.
            foreach (DataRow dr in _ListDehyariha.Rows)
             {
                if (ShahrestanName != dr["Name"].ToString())
                 {
                    Shahrestan = new TreeNode(dr["Name"].ToString());
                    treeView1.Nodes.Add(Shahrestan);
                 }
                ShahrestanName = dr["Name"].ToString();
                // "fieldT1" and "FieldT1" reach the same column, because DataRow falls back to a
                // case-insensitive name match.
                if (RoostaCompId != dr["fieldT1"].ToString())
                {
                    Roosta = new TreeNode(dr["NameLa"].ToString());
                    Roosta.Tag = dr["FieldT1"];
                    Shahrestan.Nodes.Add(Roosta);
                }
               TreeNode MaliYear= new TreeNode(dr["Years"].ToString());
               MaliYear.Tag = dr["Adress"].ToString();
                Color nodecolor = MaliYear.ForeColor;
                // Opens and queries each year's database, so building the tree costs one full
                // header load per row. The node colour may change through the ref argument.
                string ErsalText= CheckForErsal(MaliYear.Tag.ToString(), ref nodecolor);
                // The count text goes before the year, so the last four characters still hold the
                // year that getNodevalue and treeView1_AfterCheck read.
                MaliYear.Text = ErsalText + MaliYear.Text;
                MaliYear.ForeColor = nodecolor;
                Roosta.Nodes.Add(MaliYear);
                RoostaCompId = dr["fieldT1"].ToString();

             }
        }

        /// <summary>
        /// Compares the count of all loaded vouchers with the count that the SaidServer filter
        /// matches. With 3 of 5 matched it returns " (3/5" plus a suffix and sets dark red. With 5
        /// of 5 it sets dark green. With 0 it returns "" and leaves the colour unchanged.
        /// </summary>
        public string CheckForErsal(string Datapath,ref Color nodecolor)
         {
            VouncherBAL vounchers = new VouncherBAL();
            // This header load also adds the two [1115] columns to that year's database if they
            // are missing.
            vounchers.GetHeaderListVouncher_Client(null, "", Datapath);
            string allErsals = vounchers.DataSet.Tables["TblVouncher"].Rows.Count.ToString();
            string ArsalBeTafkik = vounchers.DataSet.Tables["TblVouncher"].Select(" (Not(SaidServer) Is Null) ").Length.ToString();
            string ErsalText = " (" + ArsalBeTafkik + "/" + allErsals + "قبلا ارسال شده)";
            if (int.Parse(ArsalBeTafkik) == 0)
              return "";
            else
             {
                if (int.Parse(allErsals) - int.Parse(ArsalBeTafkik) == 0)
                  nodecolor = Color.DarkGreen;
                else
                  nodecolor = Color.DarkRed;
                return  ErsalText;

             }
         }

         #region TreeViewMethod

         /// <summary>
         /// Setting a child's Checked raises this event again for that child. Ticking a top node
         /// therefore cascades through its company nodes down to every year leaf.
         /// </summary>
         private void treeView1_AfterCheck(object sender, TreeViewEventArgs e)
        {
            // For a leaf, the row matching its company id and year takes the new state. This also
            // overwrites the fields the getters use, though each getter recomputes them.
            if (e.Node.Nodes.Count == 0)
             {
                _CompId=e.Node.Parent.Tag.ToString();
                _YearMoney = Convert.ToInt32(e.Node.Text.Substring(e.Node.Text.Length - 4, 4));
                DataRow[] row = _ListDehyariha.Select(" fieldT1='" + _CompId  + "' AND years=" + _YearMoney.ToString());
                // Only the first matching row is updated. AcceptChanges leaves the table with no
                // pending edits.
                if (row.Length != 0)
                {
                    row[0].BeginEdit();
                    row[0]["ErsalWeb"] = e.Node.Checked;
                    row[0].EndEdit();
                    _ListDehyariha.AcceptChanges();
                }
            }

            // Leaf children are written here first; setting tn.Checked then raises the event for
            // each child as well.
            foreach (TreeNode tn in e.Node.Nodes)
             {
                if (tn.Nodes.Count == 0)
                  {
                   if (tn.Tag != null)
                     {
                        _CompId = tn.Parent.Tag.ToString();
                       _YearMoney = Convert.ToInt32(tn.Text.Substring(tn.Text.Length - 4, 4));
                       DataRow[] row = _ListDehyariha.Select(" fieldT1='" + _CompId + "' AND years=" + _YearMoney.ToString());
                       if (row.Length != 0)
                        {
                          row[0].BeginEdit();
                          row[0]["ErsalWeb"] = e.Node.Checked;
                          row[0].EndEdit();
                          _ListDehyariha.AcceptChanges();
                        }
                      }
                   }

                tn.Checked = e.Node.Checked;
               
             }
        }
        #endregion

        #region Component Designer generated code

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }


        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.treeView1 = new System.Windows.Forms.TreeView();
            this.SuspendLayout();
            // 
            // treeView1
            // 
            this.treeView1.CheckBoxes = true;
            this.treeView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.treeView1.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(178)));
            this.treeView1.Location = new System.Drawing.Point(0, 0);
            this.treeView1.Name = "treeView1";
            this.treeView1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.treeView1.Size = new System.Drawing.Size(243, 287);
            this.treeView1.TabIndex = 0;
            this.treeView1.AfterCheck += new System.Windows.Forms.TreeViewEventHandler(this.treeView1_AfterCheck);
            // 
            // UIYearMoney
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.Controls.Add(this.treeView1);
            this.Name = "UIYearMoney";
            this.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.Size = new System.Drawing.Size(243, 287);
            this.ResumeLayout(false);

        }

     

        #endregion

        public TreeView treeView1;


    }
}
