/*
 * Loads voucher headers with their summed debit and credit columns into a shared DataSet table,
 * and reads the lines of one voucher. It also writes a server-side number back to both the
 * database and the loaded row, and checks whether a year's budget coding is current. Before the
 * header query runs, it makes sure the [1115] columns it selects exist. UpdateVouncher looks rows
 * up in TblVouncher, so a header load must come first.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net.Http;
using SelleLio.BusinessEntity;
using SelleLio.UserInterFace;
using System.Data;
using System.Data.OleDb;
using System.Windows.Forms;

namespace SelleLio.BusinessAcessLayer
{
   /// <summary>
   /// Reads and updates vouchers in one year's Jet database; the connection string set by
   /// GetHeaderListVouncher_Client or CheckDoreMaliForCodingBudget is reused by the other methods.
   /// </summary>
   public class VouncherBAL
    {
       private ConnectionAccess connection;
       private string URI;

        /// <summary>
        /// Holds TblVouncher. Each header load replaces that table, and UpdateVouncher edits its
        /// rows in place.
        /// </summary>
        public DataSet DataSet = new DataSet();
        /// <summary>
        /// Shared by the query methods. Only the loaders set its string.
        /// CheckDoreMaliForCodingBudget and CheckForNotAllowedRow open and close it themselves.
        /// </summary>
        OleDbConnection con = new OleDbConnection();
        /// <summary>
        /// A reused adapter: each query method puts in its own SelectCommand before filling.
        /// </summary>
        OleDbDataAdapter dbDataAdapter = new OleDbDataAdapter();

       public VouncherBAL()
       {
           connection = new ConnectionAccess();
        }
       /// <summary>
       /// DbPath is appended straight after Application.StartupPath with no separator added, so it
       /// has to begin with one.
       /// </summary>
       public void GetHeaderListVouncher_Client(int? salemali, string compId,string DbPath)
       {
           con.ConnectionString = "Provider = Microsoft.jet.OLEDB.4.0;Data Source =" + Application.StartupPath + DbPath +
                ";Persist Security Info = True;Jet OLEDB:Database Password =\"<DB_PASSWORD>\"";

           UpdateDatabaseType UD = new UpdateDatabaseType();
           // The column check runs first because the SELECT below reads [1115].SyncLastDate and
           // SaidServer, which an older database may lack.
           UD.UpdateDatabase(con.ConnectionString);

           // Each [1115] header is joined to its [12] lines, and PARBes and DARBed are summed per
           // header. The inner join to the [1111117] subquery keeps only lines whose HESABID has a
           // GOID of 4 to 7. The [1113] join is a left join and removes nothing. Headers with no
           // such line do not appear. HAVING removes FieldN4 = 2, and also a null FieldN4, because
           // null <> 2 is not true.
           string qAlllist = "SELECT[1115].SAID2, [1115].Sharh, Sum([12].PARBes) AS SumOfPARBes, Sum([12].DARBed) AS SumOfDARBed, [1115].FieldN2, [1115].FieldN1, [1115].FieldN3, [1115].FieldN4, [1115].SyncLastDate,[1115].SaIDServer, [1115].Date2" +
Environment.NewLine + "FROM 1115 INNER JOIN((12 INNER JOIN (SELECT[1111117].HESABID, IIf((Left([1111117]![KOLID],1)=4),Right([1111117]![HESABID],2)*100,IIf((Left([1111117]![KOLID],1)=7),Right([1111117]![HESABID],4)*10,Right([1111117]![HESABID],3)*100)) AS CodBodjeh" +
Environment.NewLine +  "FROM[1111117]" +
Environment.NewLine + "WHERE((([1111117].GOID)='4' Or([1111117].GOID)='5' Or([1111117].GOID)='6' Or([1111117].GOID)='7'))" +
Environment.NewLine + ")  AS CodBodjeMoein ON[12].HESABID = CodBodjeMoein.HESABID) LEFT JOIN(SELECT[1113].THESABID, IIf((Left([1113]![KOLID],1)=4),Right([1113]![THESABID],4),IIf((Left([1113]![KOLID],1)=7),Right([1113]![THESABID],6),Right([1113]![THESABID],5))) AS CodBodjeh" +
Environment.NewLine + "FROM[1113]" +
Environment.NewLine + "WHERE((([1113].GOID)='4' Or([1113].GOID)='5' Or([1113].GOID)='6'))" +
Environment.NewLine + ")  AS CodBodjeTaf ON[12].THESABID = CodBodjeTaf.THESABID) ON[1115].SAID2 = [12].SAID2" +
Environment.NewLine + "GROUP BY[1115].SAID2, [1115].Sharh, [1115].Date2, [1115].SaidServer, [1115].FieldN2, [1115].FieldN1, [1115].FieldN3, [1115].FieldN4, [1115].SyncLastDate" +
Environment.NewLine + "HAVING((([1115].FieldN4)<>2))";


            OleDbCommand com = new OleDbCommand(qAlllist, con);
            com.CommandType = CommandType.Text;

            
            dbDataAdapter.SelectCommand = com;
            // Fill into an existing table would append to it. Removing the table first makes Fill
            // build it fresh.
            if (DataSet.Tables.Contains("TblVouncher"))
                DataSet.Tables.Remove("TblVouncher");
            
            // Fill opens the closed connection itself and closes it again afterwards.
            dbDataAdapter.Fill(DataSet, "TblVouncher");
             

          
        }

        public DataTable GetListItemVouncher(int Said)
        {
            // codeHesab takes the [1111117] code when the line's GOID is 7, and the [1113] code
            // otherwise. For example, a KOLID starting with 4 and a HESABID of 4123 give
            // Right("4123",2)*100 = 2300. A [1113] THESABID of 401234 under a KOLID starting with
            // 4 gives its last four characters, 1234.
            string LineVouncherQuery = "SELECT [12].SAID2, IIf(Val([12]![GOID])=7,[CodBodjeMoein].[CodBodjeh],[CodBodjeTaf].[CodBodjeh]) AS codeHesab, [12].Sharh, [12].PARBes, [12].DARBed" +
Environment.NewLine + "FROM(12 INNER JOIN(SELECT[1111117].HESABID, IIf((Left([1111117]![KOLID], 1) = 4), Right([1111117]![HESABID], 2) * 100," +
"IIf((Left([1111117]![KOLID], 1) = 7),Right([1111117]![HESABID],4)*10,Right([1111117]![HESABID],3)*100)) AS CodBodjeh" +
Environment.NewLine + "FROM[1111117]" +
Environment.NewLine + "WHERE((([1111117].GOID) = '4' Or([1111117].GOID) = '5' Or([1111117].GOID)= '6' Or([1111117].GOID)= '7'))" +
Environment.NewLine + ")  AS CodBodjeMoein ON[12].HESABID = CodBodjeMoein.HESABID) LEFT JOIN(SELECT[1113].THESABID, " + 
"IIf((Left([1113]![KOLID],1)= 4),Right([1113]![THESABID],4),IIf((Left([1113]![KOLID], 1) = 7),Right([1113]![THESABID],6)," +
"Right([1113]![THESABID],5))) AS CodBodjeh" + 
Environment.NewLine + "FROM[1113]" +
Environment.NewLine + "WHERE((([1113].GOID) = '4' Or([1113].GOID) = '5' Or([1113].GOID)= '6'))" +
Environment.NewLine + ")  AS CodBodjeTaf ON[12].THESABID = CodBodjeTaf.THESABID" +
Environment.NewLine + "WHERE((([12].SAID2) = " + Said.ToString() + "))";

            OleDbCommand com = new OleDbCommand(LineVouncherQuery, con);
            com.CommandType = CommandType.Text;
            DataTable ListItems = new DataTable();
            dbDataAdapter.SelectCommand = com;
            dbDataAdapter.Fill(ListItems);
            // Returns a new table on each call; the header DataSet is not touched.
            return ListItems;
        }


        public void UpdateVouncher(long? Said,string VouncherNumberSaidServer)
        {
            // Sets the server number and today's date on the header, then copies the number into
            // the loaded row, so the shown list matches without a reload.
            string Query = "UPDATE 1115 SET[1115].SaidServer = ?, [1115].SyncLastDate = Date()" +
Environment.NewLine + "WHERE((([1115].SAID2)=?))";
            // A separate connection is built from the same string, so the shared one stays closed.
            using (OleDbConnection cn = new OleDbConnection(con.ConnectionString))
            {
                cn.Open();
                OleDbCommand co = new OleDbCommand(Query, cn);
                // OLE DB binds ? markers by position, so these calls must stay in this order:
                // SaidServer first, then SAID2.
                co.Parameters.AddWithValue("?", VouncherNumberSaidServer.ToString());
                // A null Said is sent as DBNull, which matches no row, because = NULL is never
                // true.
                co.Parameters.AddWithValue("?", Said.HasValue ? (object)Said.Value : DBNull.Value);
                co.ExecuteNonQuery();
            }
            // TblVouncher must already be loaded: the indexer returns null for a missing table,
            // and reading Rows from it then throws.
            foreach (DataRow dr in  DataSet.Tables["TblVouncher"].Rows)
             {
                 // A null Said never equals the parsed value, so no row changes. The break stops
                 // at the first match.
                 if (long.Parse(dr["SAID2"].ToString()) == Said)
                  {
                    dr.BeginEdit();
                    dr["SaidServer"] = VouncherNumberSaidServer.ToString();
                    dr.EndEdit();
                    // AcceptChanges makes the new value the row's original, so the DataSet holds
                    // no pending change for it.
                    dr.AcceptChanges();
                    break;
                  }

             }

        }
        /// <summary>
        /// Returns at most one entry, with the same error text in every failing case. The cases
        /// are: T_up is missing, no T_up row has Updated = 4, or a [12] line has a noteErorrB. An
        /// empty list means the check passed.
        /// </summary>
        public IList<Dummyinfo> CheckDoreMaliForCodingBudget(int salemali, string DehRoostaname, string Dbpath)
        {
             List<Dummyinfo> codingErrors = new List<Dummyinfo>();


            con.ConnectionString = "Provider = Microsoft.jet.OLEDB.4.0;Data Source =" + Application.StartupPath + Dbpath +
                 ";Persist Security Info = True;Jet OLEDB:Database Password =\"<DB_PASSWORD>\"";
            
            UpdateDatabaseType UD = new UpdateDatabaseType();
            if (UD.DoesTableExist("T_up", con.ConnectionString))
            {
                // The WHERE already limits rows to Updated = 4, so ExecuteScalar returns either
                // that value or null when there is no such row.
                string Query = "SELECT [T_up].Updated " +
Environment.NewLine + "FROM [T_up] " +
Environment.NewLine + "WHERE(([T_up].Updated)=4)";
                OleDbCommand com = new OleDbCommand(Query, con);
                com.CommandType = CommandType.Text;

                con.Open();
                object DoUpdate = com.ExecuteScalar();
                con.Close();
                if (DoUpdate == null)
                        codingErrors.Add(new Dummyinfo()
                        {
                            errdescription = "کدینگ بودجه برای این دوره مالی بروز نمی باشد. لطفا نرم افزار حسابداری را اجرا وارد دوره مربوطه شده و سندهای نامعتبر را اصلاح نمایید."
                            , Yearmoney = salemali.ToString()
                            , Roostaname = DehRoostaname
                        });
                else
                {
                    if (DoUpdate.ToString() != "4")
                        codingErrors.Add(new Dummyinfo()
                        {          
                            errdescription = "کدینگ بودجه برای این دوره مالی بروز نمی باشد. لطفا نرم افزار حسابداری را اجرا وارد دوره مربوطه شده و سندهای نامعتبر را اصلاح نمایید."
                            , Yearmoney = salemali.ToString()
                            , Roostaname = DehRoostaname
                        });
                    else
                        if (!CheckForNotAllowedRow())
                            codingErrors.Add(new Dummyinfo()
                            {
                                errdescription = "کدینگ بودجه برای این دوره مالی بروز نمی باشد. لطفا نرم افزار حسابداری را اجرا وارد دوره مربوطه شده و سندهای نامعتبر را اصلاح نمایید."
                                ,
                                Yearmoney = salemali.ToString(),
                                Roostaname = DehRoostaname
                            });
                }
            }
            else
                    codingErrors.Add(new Dummyinfo()
                    {
                        errdescription = "کدینگ بودجه برای این دوره مالی بروز نمی باشد. لطفا نرم افزار حسابداری را اجرا وارد دوره مربوطه شده و سندهای نامعتبر را اصلاح نمایید."
                        ,
                        Yearmoney = salemali.ToString(),
                        Roostaname = DehRoostaname
                    });
           
            return codingErrors;
        }

        /// <summary>
        /// Returns true only when no [12] line joined to a [1115] header has a non-null noteErorrB.
        /// It opens the shared connection, so that connection's string must be set and the
        /// connection closed.
        /// </summary>
        public bool CheckForNotAllowedRow()
        {
            string Query = "SELECT Count([12].TRAID) AS CountOfTRAID " +
Environment.NewLine + "FROM[12] INNER JOIN [1115] ON [12].SAID2 = [1115].SAID2 " +
Environment.NewLine + "WHERE((([12].noteErorrB)Is Not Null))";
            OleDbCommand com = new OleDbCommand(Query, con);
            com.CommandType = CommandType.Text;

            con.Open();
            object IsCountOfTRAID = com.ExecuteScalar();
            con.Close();
            if (IsCountOfTRAID == null)
                return false;
            else
            {
                // The count is compared as text: "0" passes, and any other count, such as 3,
                // fails.
                if (IsCountOfTRAID.ToString() != "0")
                    return false;
            }
            return true;
        }
    }
}
