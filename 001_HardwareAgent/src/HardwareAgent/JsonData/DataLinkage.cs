/*
 * Bundles one person's personal data with their address data in one object.
 */
namespace HardwareAgent.JsonData
{
    public class DataLinkage
    {
        public PersonalData personalData { get; set; }
        public AddressData addressData { get; set; }
    }
}
