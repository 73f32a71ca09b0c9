using System;

namespace HardwareAgent.IDCard.Models
{
    /// <summary>
    /// One read of a Thai ID card as the web pages get it; Success false carries the error instead.
    /// </summary>
    public class IDCard
    {
        public bool Success { get; set; }
        public int ErrorCode { get; set; }
        public string ErrorMessage { get; set; }
        public string IDNumber { get; set; }
        public LocaleProperty Title { get; set; }
        public LocaleProperty FirstName { get; set; }
        public LocaleProperty MiddleName { get; set; }
        public LocaleProperty LastName { get; set; }
        public DateTime? BirthDate { get; set; }
        public string AddressNumber { get; set; }
        public string Moo { get; set; }
        public string Trok { get; set; }
        public string Soi { get; set; }
        public string Road { get; set; }
        public string Tumbon { get; set; }
        public string District { get; set; }
        public string Province { get; set; }
        public LocaleProperty Gender { get; set; }
        public string IssuedBy { get; set; }
        public DateTime? IssuedOn { get; set; }
        public DateTime? ExpiredOn { get; set; }
        public string ExtraData { get; set; }
        public string ImageBase64 { get; set; }
    }

    /// <summary>
    /// A value in Thai and in English.
    /// </summary>
    public class LocaleProperty
    {
        public string Thai { get; set; }
        public string English { get; set; }
    }
}
