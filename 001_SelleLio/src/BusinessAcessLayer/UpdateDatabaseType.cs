/*
 * Checks a Jet database through OLE DB for a table or a column, and can add a missing column with
 * ALTER TABLE. Each check opens and closes its own connection. UpdateDatabase applies this to
 * table [1115], so that its SaidServer and SyncLastDate columns exist before other code queries
 * them.
 */
using System;
using System.Linq;
using System.Data;
using System.Data.OleDb;

namespace SelleLio.BusinessAcessLayer
{
   public class UpdateDatabaseType
    {
         public bool  DoesTableExist(string tblName, string cnnStr)
          {
                  bool _IsTableExist = false;
                  OleDbConnection myADOConn = new OleDbConnection(cnnStr);
                 myADOConn.Open();
                 
                  // Obtain an ADO schema showing just 1 field named TABLE_NAME for the
                 // specifed table in the MS ADO Schema list "TABLES".

                 string[] RestrictionValues = new string[] { null, null, tblName, null };

                 DataTable myADOSchema;

                      // The restrictions for "Tables" are catalog, schema, table name and table
                      // type. Only the name is set, so the result lists only entries with that
                      // name.
                      myADOSchema = myADOConn.GetSchema("Tables", RestrictionValues);

                      // The type is left null, so a view or system table with that name also
                      // counts as existing.
                      if (myADOSchema.Rows.Count == 0)
                          {
                              _IsTableExist = false;
                          }
                      else
                          {
                              _IsTableExist = true;
                          }
                
                     // clean up
                   myADOSchema.Dispose();
                     myADOConn.Close();
                   myADOConn.Dispose();
        
                    return _IsTableExist;
          }




         public bool DoesFieldExist(string tblName, string fldName, String cnnStr, String DatatypeFieldToAdd, bool addState)
         {
             bool _IsFieldExist = false;

             OleDbConnection myADOConn = new OleDbConnection(cnnStr);
             myADOConn.Open();
             DataTable myTable = new DataTable();

             // Only the column set is needed. TOP 1 keeps the read small, and Fill still creates
             // the columns when the table has no rows.
             string strSQL = "Select TOP 1 * from " + tblName;
             OleDbDataAdapter idda = new OleDbDataAdapter(strSQL, myADOConn);
             idda.Fill(myTable);

             int i = myTable.Columns.IndexOf(fldName);
             if (i == -1)
             {
                 _IsFieldExist = false;
                 // The method still returns false after the column is added, so the result
                 // describes the database as it was before the call.
                 if (addState)
                 {
                     // The type text goes into the statement as given, such as "Text(50)" or
                     // "datetime" from UpdateDatabase.
                     OleDbCommand Myquery = new OleDbCommand("ALTER TABLE [" + tblName + "] ADD COLUMN [" + fldName + "] " + DatatypeFieldToAdd, myADOConn);
                     Myquery.ExecuteNonQuery();
                 }
             }
             else
             {
                 _IsFieldExist = true;
             }

             myTable.Dispose();

             myADOConn.Close();
             myADOConn.Dispose();

             return _IsFieldExist;
         }

         public void UpdateDatabase(string StrConStr)
         {
                // Both calls pass addState true, so afterwards both columns exist. A second run
                // finds them and changes nothing.
                DoesFieldExist("1115", "SaidServer", StrConStr, "Text(50)", true);
                DoesFieldExist("1115", "SyncLastDate", StrConStr, "datetime", true);
         }
    }
}
