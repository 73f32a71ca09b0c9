/*
 * Describes a person record and its address as plain properties. PersonalData carries title,
 * names, gender, birth and move-in values, nationality, status, age and both parents' ids, names
 * and nationalities, and nests one AddressData. AddressData gives each location level, from house
 * and village through alley, road, subdistrict, district and province, as a numeric code paired
 * with a text description.
 */
namespace HardwareAgent.JsonData
{
    public class PersonalData
    {
        /// <summary>
        /// The title comes as a numeric code, a description, a name and a sex code, kept separate
        /// from genderCode below.
        /// </summary>
        public long titleCode { get; set; }
        public string titleDesc { get; set; }
        public string titleName { get; set; }
        public long titleSex { get; set; }
        public string firstName { get; set; }
        public string middleName { get; set; }
        public string lastName { get; set; }
        public long genderCode { get; set; }
        /// <summary>
        /// Dates are held as long values; their encoding is not interpreted anywhere here.
        /// </summary>
        public long dateOfBirth { get; set; }
        public long nationalityCode { get; set; }
        public string nationalityDesc { get; set; }
        public string ownerStatusDesc { get; set; }
        public long statusOfPersonCode { get; set; }
        public string statusOfPersonDesc { get; set; }
        public long dateOfMoveIn { get; set; }
        public long age { get; set; }
        /// <summary>
        /// Each parent is identified by a numeric personal id alongside a name and a nationality
        /// code with its description.
        /// </summary>
        public long fatherPersonalID { get; set; }
        public string fatherName { get; set; }
        public long fatherNationalityCode { get; set; }
        public string fatherNationalityDesc { get; set; }
        public long motherPersonalID { get; set; }
        public string motherName { get; set; }
        public long motherNationalityCode { get; set; }
        public string motherNationalityDesc { get; set; }
        public string fullnameAndRank { get; set; }
        public  AddressData address{get;set;}
    }
    public class AddressData
    {
        public long houseID { get; set; }
        public string houseNo { get; set; }
        public long houseType { get; set; }
        public string houseTypeDesc { get; set; }
        public long villageNo { get; set; }
        public long alleyWayCode { get; set; }
        public string alleyWayDesc { get; set; }
        public long alleyCode { get; set; }
        public string alleyDesc { get; set; }
        public long roadCode { get; set; }
        public string roadDesc { get; set; }
        public long subdistrictCode { get; set; }
        public string subdistrictDesc { get; set; }
        public long districtCode { get; set; }
        public string districtDesc { get; set; }
        public long provinceCode { get; set; }
        public string provinceDesc { get; set; }
        /// <summary>
        /// rcodeCode is a string, unlike the other location codes, which are long.
        /// </summary>
        public string rcodeCode { get; set; }
        public string rcodeDesc { get; set; }
    }
}
