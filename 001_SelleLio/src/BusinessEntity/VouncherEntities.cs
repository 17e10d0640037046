/*
 * Data shapes for vouchers sent in bulk. VouncherRoot holds a list of VouncherEntity, and each
 * voucher carries lists of transaction lines, Girandeh entries and attachments. Each of those
 * items also holds a VouncherID. The lists are public fields set to empty lists, so a new voucher
 * can take items at once. Newtonsoft.Json, used elsewhere in the program, serializes public fields
 * as well as properties.
 */
using System;
using System.Collections.Generic;

namespace SelleLio.BusinessEntity
{
    public class Attachment
    {
        public string Description { set; get; }
        public long VouncherID { set; get; }
        public DateTime DateSynce { set; get; }
    }
    public class Girandeh
    {
        public string Description { set; get; }
        public long VouncherID { set; get; }
        public decimal Mab { set; get; }
        public string checkNumb { set; get; }
        public string OhdeJari { set; get; }
        public DateTime DateSynce { set; get; }
    }
    public class Transaction
    {
        public long VouncherID { set; get; }
        public int RadifNum { set; get; }
        /// <summary>
        /// MaxLength is metadata only. It does not shorten the string on assignment, and only
        /// matters where a validator or data layer reads it.
        /// </summary>
        [System.ComponentModel.DataAnnotations.MaxLength(50)]
        public string Tarikh { set; get; }
        public string Description { set; get; }
        public string Namehesab { set; get; }
        public int GroupNum { set; get; }
        public int KolNum { set; get; }
        /// <summary>
        /// Unlike GroupNum and KolNum, these two are nullable, so a line may leave them unset.
        /// </summary>
        public Nullable<int> HesabNum { set; get; }
        public Nullable<int> THesabNum { set; get; }
        public decimal MabBed { set; get; }
        public decimal MabBes { set; get; }
        public int VouncherNum { set; get; }
        public string DescriptionShSa { set; get; }
        public string HesabName { set; get; }
        public int CompanyId { set; get; }
        public DateTime DateSynce { set; get; }
        public Nullable<int> Salemali { set; get; }
    }
    public class VouncherEntity
    {
        public long VouncherId { get; set; }
        public Nullable<int> VouncherNum { get; set; }
        public string VouncherDescription { get; set; }
        [System.ComponentModel.DataAnnotations.MaxLength(50)]
        public string Tarikh { get; set; }
        public Nullable<int> RefrenceId { get; set; }
        public Nullable<int> TypeOp { set; get; }
        public Nullable<int> TypeVouncher { set; get; }
        public string TypeSabt { get; set; }
        public Nullable<bool> Girande { set; get; }
        public string CompanyId { get; set; }
         [System.ComponentModel.DataAnnotations.MaxLength(50)]
        public DateTime DateSynce { set; get; }
        public Nullable<int> Salemali { set; get; }
        /// <summary>
        /// Initialised here, so a voucher built or deserialized without these members still has
        /// empty lists instead of null.
        /// </summary>
        public List<Transaction> VouncherDetail = new List<Transaction>();
        public List<Girandeh> girandehDetail = new List<Girandeh>();
        public List<Attachment> AttachDetail = new List<Attachment>();
    }
    public class VouncherRoot
    {
        /// <summary>
        /// Newtonsoft keeps this initial list when the JSON has no vounchers member.
        /// </summary>
        public List<VouncherEntity> vounchers = new List<VouncherEntity>();
    }
}
