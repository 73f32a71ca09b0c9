/*
 * Holds one person's record as a flat set of read/write properties, each backed by its own private
 * field, with no validation, conversion or computed values. Callers fill it by setting properties,
 * directly or through a serializer, and read the same values back unchanged. The IsError and
 * ErrorMessage pair lets the same object carry a failure report alongside or instead of the person
 * data.
 */
namespace HardwareAgent.JsonData
{
    /// <summary>
    /// The class has no access modifier, so it is internal to its assembly; a name-based serializer
    /// such as Newtonsoft.Json still binds its public properties by name, so renaming a property
    /// changes which JSON key it reads or writes.
    /// </summary>
    class PersonalInfo
    {
        /// <summary>
        /// Stored as a 64-bit long rather than a string, so leading zeros in an identifier are lost
        /// and a value beyond the long range cannot be held.
        /// </summary>
        private long pid;
        public long PID
        {
            get { return pid; }
            set { pid = value; }
        }

        private string title;
        public string Title
        {
            get { return title; }
            set { title = value; }
        }

        private string titlePrint;
        public string TitlePrint
        {
            get { return titlePrint; }
            set { titlePrint = value; }
        }

        private string fullName;
        public string FullName
        {
            get { return fullName; }
            set { fullName = value; }
        }

        private string nationalityDescription;
        public string NationalityDescription
        {
            get { return nationalityDescription; }
            set { nationalityDescription = value; }
        }

        private string firstName;
        public string FirstName
        {
            get { return firstName; }
            set { firstName = value; }
        }

        private string middleName;
        public string MiddleName
        {
            get { return middleName; }
            set { middleName = value; }
        }

        private string lastName;
        public string LastName
        {
            get { return lastName; }
            set { lastName = value; }
        }

        private string sex;
        public string Sex
        {
            get { return sex; }
            set { sex = value; }
        }

        /// <summary>
        /// Kept as a long with no unit or epoch fixed here; the setter stores whatever number it is
        /// given, so any conversion to a calendar date happens outside this class.
        /// </summary>
        private long dateOfBirth;
        public long DateOfBirth
        {
            get { return dateOfBirth; }
            set { dateOfBirth = value; }
        }

        private string nationality;
        public string Nationality
        {
            get { return nationality; }
            set { nationality = value; }
        }

        private string ownStatus;
        public string OwnStatus
        {
            get { return ownStatus; }
            set { ownStatus = value; }
            }

        private string popStatus;
        public string PopStatus
        {
            get { return popStatus; }
            set { popStatus = value; }
        }

        private string popStatusDescription;
        public string PopStatusDescription
        {
            get { return popStatusDescription; }
            set { popStatusDescription = value; }
        }

        private long dateMoveIn;
        public long DateMoveIn
        {
            get { return dateMoveIn; }
            set { dateMoveIn = value; }
        }

        /// <summary>
        /// Age is stored, not derived: setting DateOfBirth does not update it, so the two can
        /// disagree unless the caller sets both.
        /// </summary>
        private long age;
        public long Age
        {
            get { return age; }
            set { age = value; }
        }

        /// <summary>
        /// FatherPid and MotherPid are longs, so an unset parent reads as 0, the default, rather
        /// than null, and an unset id cannot be told apart from a zero one.
        /// </summary>
        private long fatherPid;
        public long FatherPid
        {
            get { return fatherPid; }
            set { fatherPid = value; }
        }

        private long motherPid;
        public long MotherPid
        {
            get { return motherPid; }
            set { motherPid = value; }
        }

        private string fatherName;
        public string FatherName
        {
            get { return fatherName; }
            set { fatherName = value; }
        }

        private string motherName;
        public string MotherName
        {
            get { return motherName; }
            set { motherName = value; }
        }

        private string fatherNatationality;
        public string FatherNatationality
        {
            get { return fatherNatationality; }
            set { fatherNatationality = value; }
        }

        private string motherNationality;
        public string MotherNationality
        {
            get { return motherNationality; }
            set { motherNationality = value; }
        }

        /// <summary>
        /// Unlike DateOfBirth and DateMoveIn, this date is a string, so it keeps whatever text it
        /// is given and defaults to null rather than 0.
        /// </summary>
        private string terminateDate;
        public string TerminateDate
        {
            get { return terminateDate; }
            set { terminateDate = value; }
        }

        private long houseID;
        public long HouseID
        {
            get { return houseID; }
            set { houseID = value; }
        }

        private string addrDescription;
        public string AddrDescription
        {
            get { return addrDescription; }
            set { addrDescription = value; }
        }

        private long flagWorkers;
        public long FlagWorkers
        {
            get { return flagWorkers; }
            set { flagWorkers = value; }
        }

        private string engName;
        public string EngName
        {
            get { return engName; }
            set { engName = value; }
        }

        /// <summary>
        /// Defaults to false, so a newly created object reports no error until IsError is set;
        /// ErrorMessage stays null in that case.
        /// </summary>
        private bool isError;
        public bool IsError
        {
            get { return isError; }
            set { isError = value; }
        }

        private string errorMessage;
        public string ErrorMessage
        {
            get { return errorMessage; }
            set { errorMessage = value; }
        }
    }
}
