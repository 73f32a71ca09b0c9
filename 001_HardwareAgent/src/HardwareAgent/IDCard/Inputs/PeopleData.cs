/*
 * Turns one fixed-width text record into person fields. SetData cuts the string at fixed character
 * offsets and splits the name and address blocks on '#'. Some slices are re-decoded through code
 * page 874 with Cp874ToUtf8, and 8-character date slices go through TextToDateTime. The properties
 * are plain get/set wrappers over private fields, so SetData holds all the parsing logic and
 * assigns every property on each call.
 */
using System;

namespace HardwareAgent.IDCard.Inputs
{
    public class PeopleData
    {
        private String _version;
        public String version
        {
            get { return _version; }
            set { _version = value; }
        }

        private String _pid;
        public String pid
        {
            get { return _pid; }
            set { _pid = value; }
        }

        private String _title;
        public String title
        {
            get { return _title; }
            set { _title = value; }
        }

        private String _fname;
        public String fname
        {
            get { return _fname; }
            set { _fname = value; }
        }

        private String _mname;
        public String mname
        {
            get { return _mname; }
            set { _mname = value; }
        }

        private String _lname;
        public String lname
        {
            get { return _lname; }
            set { _lname = value; }
        }

        private String _etitle;
        public String etitle
        {
            get { return _etitle; }
            set { _etitle = value; }
        }

        private String _efname;
        public String efname
        {
            get { return _efname; }
            set { _efname = value; }
        }

        private String _emname;
        public String emname
        {
            get { return _emname; }
            set { _emname = value; }
        }

        private String _elname;
        public String elname
        {
            get { return _elname; }
            set { _elname = value; }
        }

        private String _sex;
        public String sex
        {
            get { return _sex; }
            set { _sex = value; }
        }

        private String _bp1no;
        public String bp1no
        {
            get { return _bp1no; }
            set { _bp1no = value; }
        }

        private String _r_addr;
        public String r_addr
        {
            get { return _r_addr; }
            set { _r_addr = value; }
        }

        private String _emp_pid;
        public String emp_pid
        {
            get { return _emp_pid; }
            set { _emp_pid = value; }
        }

        private DateTime? _dob;
        public DateTime? dob
        {
            get { return _dob; }
            set { _dob = value; }
        }

        private DateTime? _edob;
        public DateTime? edob
        {
            get { return _edob; }
            set { _edob = value; }
        }

        private String[] _address;
        public String[] address
        {
            get { return _address; }
            set { _address = value; }
        }

        private DateTime? _dIssue;
        public DateTime? dIssue
        {
            get { return _dIssue; }
            set { _dIssue = value; }
        }

        private DateTime? _dExpiry;
        public DateTime? dExpiry
        {
            get { return _dExpiry; }
            set { _dExpiry = value; }
        }

        private DateTime? _edIssue;
        public DateTime? edIssue
        {
            get { return _edIssue; }
            set { _edIssue = value; }
        }

        private DateTime? _edExpiry;
        public DateTime? edExpiry
        {
            get { return _edExpiry; }
            set { _edExpiry = value; }
        }

        private byte[] _Images;
        public byte[] Images
        {
            get { return _Images; }
            set { _Images = value; }
        }

        private String _nImage;
        public String nImage
        {
            get { return _nImage; }
            set { _nImage = value; }
        }

        private String _yo;
        public String yo
        {
            get { return _yo; }
            set { _yo = value; }
        }

        /// <summary>
        /// Returns null for blank text, text that is not 8 characters long, or all zeros. Otherwise
        /// it reads the text as YYYYMMDD and subtracts 543 from the year, so "25400115" gives 15
        /// January 1997. Non-digit text makes int.Parse throw, and an impossible month or day makes
        /// the DateTime constructor throw.
        /// </summary>
        private DateTime? TextToDateTime(String text)
        {
            if (String.IsNullOrWhiteSpace(text) || text.Length != 8 || "00000000".Equals(text))
            {
                return null;
            }

            int year = int.Parse(text.Substring(0, 4)) - 543;
            int month = int.Parse(text.Substring(4, 2));
            int day = int.Parse(text.Substring(6));

            return new DateTime(year, month, day);
        }

        /// <summary>
        /// Encodes the string with the process default encoding, then decodes those bytes as code
        /// page 874, so the result depends on which encoding is the default.
        /// </summary>
        private String Cp874ToUtf8(String text)
        {
            return System.Text.Encoding.GetEncoding(874)
                .GetString(System.Text.Encoding.Default.GetBytes(text));
        }

        /// <summary>
        /// The input must be at least 5671 characters long, because the last slice ends at 5657 +
        /// 14. A shorter string makes Substring throw ArgumentOutOfRangeException.
        /// </summary>
        public void SetData(String datas)
        {
            // version and pid are copied exactly as sliced, without trimming.
            version = datas.Substring(0, 4);
            pid = datas.Substring(4, 13);
            // The 100-character block at 17 must split into at least four '#' parts (title, first,
            // middle, last), or index [3] throws. Each of these four lines re-slices, re-splits
            // and re-decodes the same block.
            title = Cp874ToUtf8(datas.Substring(17, 100).Trim().Split('#')[0]);
            fname = Cp874ToUtf8(datas.Substring(17, 100).Trim().Split('#')[1]);
            mname = Cp874ToUtf8(datas.Substring(17, 100).Trim().Split('#')[2]);
            lname = Cp874ToUtf8(datas.Substring(17, 100).Trim().Split('#')[3]);
            // The block at 117 gets the same four-part split but is not passed through
            // Cp874ToUtf8.
            etitle = (datas.Substring(117, 100).Trim().Split('#')[0]);
            efname = (datas.Substring(117, 100).Trim().Split('#')[1]);
            emname = (datas.Substring(117, 100).Trim().Split('#')[2]);
            elname = (datas.Substring(117, 100).Trim().Split('#')[3]);

            String strDob = datas.Substring(217, 8).Trim();
            // dob and edob receive the same parsed value, as do dIssue/edIssue and
            // dExpiry/edExpiry below.
            dob = TextToDateTime(strDob);
            edob = TextToDateTime(strDob);
            sex = datas.Substring(225, 1).Trim();
            bp1no = datas.Substring(226, 20).Trim();
            yo = Cp874ToUtf8(datas.Substring(246, 100).Trim());
            r_addr = datas.Substring(346, 100).Trim();
            // emp_pid is the first 13 characters of the same region that r_addr reads from offset
            // 346.
            emp_pid = datas.Substring(346, 13).Trim();
            String strDIssue = datas.Substring(359, 8).Trim();
            dIssue = TextToDateTime(strDIssue);
            edIssue = TextToDateTime(strDIssue);

            String strDExpiry = datas.Substring(367, 8).Trim();
            dExpiry = TextToDateTime(strDExpiry);
            edExpiry = TextToDateTime(strDExpiry);

            // The 5118 characters at 379 become bytes through the default encoding, so the array
            // length depends on that encoding.
            byte[] bc = System.Text.Encoding.Default.GetBytes(datas.Substring(379, 5118));

            Images = bc;

            String dd = Cp874ToUtf8(datas.Substring(5497, 160));
            // address gets one element per '#'-separated part of the 160-character block. Parts
            // are not trimmed, so any trailing padding stays in the last element.
            address = dd.Split('#');
            nImage = datas.Substring(5657, 14).Trim();
        }
    }
}
