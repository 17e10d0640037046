/*
 * A data-only consignee record sent to and read from the Consignees resource. Its nullable ID is
 * what Update and Delete put in the request path.
 */
using System;

namespace SelleLio.BusinessEntity
{
  public class ConsigneeEntity
    {
        public ConsigneeEntity()
        { 
        
        }
        public Nullable<int> ConsigneeID { get; set; }

        public string ConsigneeCode { get; set; }

        public string ConsigneeName { get; set; }

        public string ConsigneePhone { get; set; }

        public string ConsigneeFax { get; set; }

        public string ConsigneeDescrip { get; set; }
    }
}
