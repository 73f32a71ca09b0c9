/*
 * Reads a national ID card through the RDNID wrapper and returns the result as a Models.IDCard,
 * reporting failure through Success, ErrorCode and ErrorMessage rather than exceptions. The
 * constructor opens the native library from the entry assembly's folder and then takes a one-time
 * snapshot of the reader list. Read selects the first reader in that snapshot, checks for a card,
 * and fetches the number, the '#'-separated text record, the extra data and the photo. It maps
 * record fields by NID_FIELD position, and disconnects and deselects before each return once a
 * reader has been selected.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using HardwareAgent.IDCard.Models;

namespace HardwareAgent.IDCard.Tools
{
    public class IDCardReader
    {
        /// <summary>
        /// One wrapper instance is shared by every Read call, so reader selection and card
        /// connection persist on it until disconnectCard and deselectReader run.
        /// </summary>
        private RDNID mRDNIDWRAPPER;
        /// <summary>
        /// Each member's ordinal is used as an index into the split record, so reordering or
        /// inserting members shifts every field mapping in Read.
        /// </summary>
        private enum NID_FIELD
        {
            NID_Number, TITLE_T, NAME_T, MIDNAME_T, SURNAME_T, TITLE_E, NAME_E, MIDNAME_E, SURNAME_E, HOME_NO, MOO,
            TROK, SOI, ROAD, TUMBON, AMPHOE, PROVINCE, GENDER, BIRTH_DATE, ISSUE_PLACE, ISSUE_DATE, EXPIRY_DATE, END
        }

        /// <summary>
        /// Read uses this constructor-time snapshot, so calling ListCardReaders later does not
        /// change which reader Read selects.
        /// </summary>
        private string[] cardReaders;

        /// <summary>
        /// Translates nonzero status codes from isCardInsert into the ErrorMessage text that Read
        /// returns.
        /// </summary>
        private Dictionary<int, string> errorDict = new Dictionary<int, string>() {
             { 0, "Success" }
            ,{ -1, "Internal error" }
            ,{ -2, "Invalid license" }
            ,{ -3, "Reader not found" }
            ,{ -4, "Connection error" }
            ,{ -5, "Get photo error" }
            ,{ -6, "Get data error" }
            ,{ -7, "Invalid card" }
            ,{ -8, "Unknown card version" }
            ,{ -9, "Disconnection error" }
            ,{ -10, "Init error" }
            ,{ -11, "Supported reader not found" }
        };

        public IDCardReader()
        {
            mRDNIDWRAPPER = new RDNID();

            // The library must be opened before the reader list is requested on the next line.
            Initialize();

            cardReaders = ListCardReaders();
        }

        private void Initialize()
        {
            string path = Path.GetDirectoryName(Assembly.GetEntryAssembly().Location) + @"\RDNIDLib.DLX";

            RDNID.OpenNIDLib(path);
        }

        public string[] ListCardReaders()
        {
            return RDNID.getReaderListRD();
        }

        private DateTime? TextToDateTime(string text)
        {
            // Accepts only 8-character values; blank input, any other length, or all zeros yields
            // null instead of a date.
            if (string.IsNullOrWhiteSpace(text) || (text.Length != 8) || ("00000000".Equals(text)))
            {
                return null;
            }

            // The stored year is shifted back by 543; for example, "25400115" gives year 1997,
            // month 1 and day 15.
            int year = int.Parse(text.Substring(0, 4)) - 543;

            int month = int.Parse(text.Substring(4, 2));

            int day = int.Parse(text.Substring(6));

            return new DateTime(year, month, day);
        }

        public Models.IDCard Read()
        {
            // int.MaxValue - 1 marks "no reader", which keeps it apart from the library's codes
            // and from the int.MaxValue text-reading error.
            if (cardReaders == null || cardReaders.Length == 0)
            {
                return new Models.IDCard()
                {
                    Success = false,
                    ErrorCode = int.MaxValue - 1,
                    ErrorMessage = "No reader found"
                };
            }

            var firstCardReader = cardReaders.First();

            var reader = mRDNIDWRAPPER.selectReader(firstCardReader);

            var readerIsCardInsert = mRDNIDWRAPPER.isCardInsert();

            // Any nonzero status is treated as failure, and the connection is released before the
            // error result is returned.
            if (readerIsCardInsert != 0)
            {
                mRDNIDWRAPPER.disconnectCard();
                mRDNIDWRAPPER.deselectReader();

                return new Models.IDCard()
                {
                    Success = false,
                    ErrorCode = readerIsCardInsert,
                    ErrorMessage = errorDict[readerIsCardInsert]
                };
            }

            var NIDNumber = mRDNIDWRAPPER.getNIDNumber();

            var NIDData = mRDNIDWRAPPER.getNIDData();

            var NIDExtraData = mRDNIDWRAPPER.getNIDExtraData();

            // An empty text record is reported as int.MaxValue, even though the number and extra
            // data were already fetched.
            if (NIDData == "")
            {
                mRDNIDWRAPPER.disconnectCard();
                mRDNIDWRAPPER.deselectReader();

                return new Models.IDCard()
                {
                    Success = false,
                    ErrorCode = int.MaxValue,
                    ErrorMessage = "Text reading error"
                };
            }

            var splitCardCode = NIDData.Split('#');

            // Each field is trimmed so that padding in the record does not reach the model.
            var sanitized = splitCardCode.Select(f => (f ?? "").Trim()).ToArray();

            var card = new Models.IDCard()
            {
                Success = true,
                ErrorCode = 0,
                ErrorMessage = "Success",
                IDNumber = NIDNumber,
                Title = new LocaleProperty()
                {
                    Thai = sanitized[(int)NID_FIELD.TITLE_T],
                    English = sanitized[(int)NID_FIELD.TITLE_E]
                },
                FirstName = new LocaleProperty()
                {
                    Thai = sanitized[(int)NID_FIELD.NAME_T],
                    English = sanitized[(int)NID_FIELD.NAME_E]
                },
                MiddleName = new LocaleProperty()
                {
                    Thai = sanitized[(int)NID_FIELD.MIDNAME_T],
                    English = sanitized[(int)NID_FIELD.MIDNAME_E]
                },
                LastName = new LocaleProperty()
                {
                    Thai = sanitized[(int)NID_FIELD.SURNAME_T],
                    English = sanitized[(int)NID_FIELD.SURNAME_E]
                },

                BirthDate = TextToDateTime(sanitized[(int)NID_FIELD.BIRTH_DATE]),
                AddressNumber = sanitized[(int)NID_FIELD.HOME_NO],
                Moo = sanitized[(int)NID_FIELD.MOO],
                Trok = sanitized[(int)NID_FIELD.TROK],
                Soi = sanitized[(int)NID_FIELD.SOI],
                Road = sanitized[(int)NID_FIELD.ROAD],
                Tumbon = sanitized[(int)NID_FIELD.TUMBON],
                District = sanitized[(int)NID_FIELD.AMPHOE],
                Province = sanitized[(int)NID_FIELD.PROVINCE],
                Gender = sanitized[(int)NID_FIELD.GENDER] == "1" ? new LocaleProperty() { Thai = "ชาย", English = "Male" } : new LocaleProperty() { Thai = "หญิง", English = "Female" },
                IssuedBy = sanitized[(int)NID_FIELD.ISSUE_PLACE],
                IssuedOn = TextToDateTime(sanitized[(int)NID_FIELD.ISSUE_DATE]),
                ExpiredOn = TextToDateTime(sanitized[(int)NID_FIELD.EXPIRY_DATE]),
                ExtraData = NIDExtraData
            };

            // The photo is read while the card is still connected, and a null photo leaves
            // ImageBase64 null.
            var NIDPhoto = mRDNIDWRAPPER.getNIDPicture();

            card.ImageBase64 = NIDPhoto == null ? null : "data:image/jpeg;charset=utf-8;base64, " + System.Convert.ToBase64String(NIDPhoto);

            // Releases the card and then the reader, in the same order as the error paths.
            mRDNIDWRAPPER.disconnectCard();
            mRDNIDWRAPPER.deselectReader();

            return card;
        }
    }
}
