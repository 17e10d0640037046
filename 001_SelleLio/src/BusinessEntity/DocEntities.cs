/*
 * Data shapes for a voucher document to create or edit, each holding header fields and a list of
 * debit and credit lines. Both constructors create the DocDetails list, so lines can be added
 * without a null check. DocForEdit differs only by the nullable ParentDocId.
 */
using System;
using System.Collections.Generic;

namespace SelleLio.BusinessEntity
{
    public class DocForInsert
     {
        public DocForInsert()
        {
            this.DocDetails = new List<DocDetails>();
        }
        public string VillageCode { set; get; }
        public string FinancialYear { set; get; }
        public DateTime DocDate { set; get; }
        public string Description { set; get; }
        public List<DocDetails> DocDetails { set; get; }
    }
    public class DocForEdit
    {
        public DocForEdit()
        {
            this.DocDetails = new List<DocDetails>();
        }
        public string VillageCode { set; get; }
        public int? ParentDocId { set; get; }
        public string FinancialYear { set; get; }
        public DateTime DocDate { set; get; }
        public string Description { set; get; }
        public List<DocDetails> DocDetails { set; get; }
    }

    public class DocDetails
     {
        public DocDetails()
        {
        }
        public int HeadLineCode { set; get; }
        /// <summary>
        /// Debtor and Creditor are separate decimal amounts per line, so base-10 values stay exact.
        /// </summary>
        public decimal Debtor { set; get; } 
        public decimal Creditor { set; get; }
         public string Description { set; get; } 
     }
}
