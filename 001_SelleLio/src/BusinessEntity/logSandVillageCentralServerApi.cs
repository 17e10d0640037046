/*
 * A data-only record: an id, a timestamp, two string fields and three integer counts, with no
 * logic of its own.
 */
using System;

namespace SelleLio.BusinessEntity
{
    public class logSandVillageCentralServerApi
    {
        public string id { get; set; }
        public DateTime DateTimesand { get; set; }
        public string registrationNumber { get; set; }
        public string salmali { get; set; }
        public int errorCoun { get; set; }
        public int SuccessvillageCoun { get; set; }
        public int allVillagesand { get; set; }
    }
}
