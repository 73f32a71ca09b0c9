/*
 * Holds a data array of departments, each with an id, code, abbreviation, English and Thai names
 * and a province id; a department prints as its Thai name.
 */
using System;

namespace HardwareAgent.JsonData
{
    public class DepartmentResult
    {
        public Department[] data { get; set; }
    }

    public class Department
    {
        public int deptId { get; set; }
        public String deptCode { get; set; }
        public String deptnameAbb { get; set; }
        public String deptNameEn { get; set; }
        public String deptNameTh { get; set; }
        public int provinceId { get; set; }
        /// <summary>
        /// Returns deptNameTh as is, so an unset Thai name yields null.
        /// </summary>
        public override String ToString()
        {
            return this.deptNameTh;
        }
    }
}
