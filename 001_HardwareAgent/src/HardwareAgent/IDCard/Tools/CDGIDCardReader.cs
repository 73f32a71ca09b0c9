/*
 * Reads an ID card through BORA_SDK.Library and turns its contents into an IDCard model with Thai
 * and English fields. Read lists the readers, picks one by MainWindow._smartCardIdIndex, opens it,
 * selects an applet, reads a raw block, parses it with PeopleData and maps the parsed fields onto
 * the model. Each failing stage returns an IDCard with Success false, ErrorCode int.MaxValue - 1
 * and a message naming the stage, so callers test Success instead of catching exceptions.
 */
using System.Collections.Generic;
using System.Linq;
using System.Timers;
using System;


namespace HardwareAgent.IDCard.Tools
{
    public class CDGIDCardReader
    {
        private RDNID mRDNIDWRAPPER;

        private string[] cardReaders;
        /// <summary>
        /// Parses an eight-digit yyyyMMdd string whose year is in the Buddhist Era, subtracting
        /// 543, so "25400115" gives 15 January 1997. Empty, wrong-length or all-zero input returns
        /// null; non-digits or an invalid month or day throw.
        /// </summary>
        private DateTime? TextToDateTime(string text)
        {
            if (string.IsNullOrWhiteSpace(text) || text.Length != 8 || "00000000".Equals(text))
            {
                return null;
            }
            else
            {
                int year = int.Parse(text.Substring(0, 4)) - 543;
                int month = int.Parse(text.Substring(4, 2));
                int day = int.Parse(text.Substring(6));
                return new DateTime(year, month, day);
            }
        }
        /// <summary>
        /// Returns a populated IDCard on success, or a failure IDCard at the first stage that
        /// throws or finds nothing.
        /// </summary>
        public HardwareAgent.IDCard.Models.IDCard Read()
        {
            BORA_SDK.Library lib = new BORA_SDK.Library();


            List<string> cardReaderList;
            try
            {
                // A throw from listing readers is reported the same way as an empty list, as "No
                // reader found".
                cardReaderList = lib.getListReader();
            }
            catch (Exception ex)
            {
                return new Models.IDCard()
                {

                    Success = false,
                    ErrorCode = int.MaxValue - 1,
                    ErrorMessage = "No reader found"

                };

            }
            if (cardReaderList.Count == 0)
            {
                return new Models.IDCard()
                {
                    Success = false,
                    ErrorCode = int.MaxValue - 1,
                    ErrorMessage = "No reader found"
                };
            }
            // The configured index must fall inside the reader list; ElementAt throws otherwise,
            // and that exception is not caught here.
            string reader = cardReaderList.ElementAt(MainWindow._smartCardIdIndex);
            Console.WriteLine("IDCard Read():" + reader);


            try
            {

                // Opening the reader and selecting the applet must both succeed before reading; a
                // failure in either is reported as "No card found".
                lib.openReader(reader);
                lib.selectApplet("A000000054480001");

            }
            catch (Exception ex)
            {
                return new Models.IDCard()
                {
                    Success = false,
                    ErrorCode = int.MaxValue - 1,
                    ErrorMessage = "No card found"
                };
            }

            String raw;
            try
            {
                // When the read fails, the reader opened above is closed before the failure result
                // is returned.
                raw = lib.readData(0, 5671);
            }
            catch (Exception ex)
            {
                lib.close();
                return new Models.IDCard()
                {
                    Success = false,
                    ErrorCode = int.MaxValue - 1,
                    ErrorMessage = "Card data cannot be read."
                };
            }

            HardwareAgent.IDCard.Inputs.PeopleData peopleData = new HardwareAgent.IDCard.Inputs.PeopleData();
            // SetData parses the raw string into the pid, name, address, sex, date and image
            // fields used below.
            peopleData.SetData(raw);


            // Address slots 0 to 7 map in order to house number, Moo, Trok, Soi, Road, Tumbon,
            // District and Province. A sex value of "1" gives Male; any other value, null
            // included, gives Female.
            HardwareAgent.IDCard.Models.IDCard card = new Models.IDCard()
            {
                Success = true,
                ErrorCode = 0,
                ErrorMessage = "Success",
                IDNumber = peopleData.pid,
                Title = new Models.LocaleProperty() { Thai = peopleData.title, English = peopleData.etitle },
                FirstName = new Models.LocaleProperty() { Thai = peopleData.fname, English = peopleData.efname },
                MiddleName = new Models.LocaleProperty() { Thai = peopleData.mname, English = peopleData.emname },
                LastName = new Models.LocaleProperty() { Thai = peopleData.lname, English = peopleData.elname },
                BirthDate = peopleData.dob,
                AddressNumber = peopleData.address[0],
                Moo = peopleData.address[1],
                Trok = peopleData.address[2],
                Soi = peopleData.address[3],
                Road = peopleData.address[4],
                Tumbon = peopleData.address[5],
                District = peopleData.address[6],
                Province = peopleData.address[7],
                Gender = peopleData.sex == "1" ? new Models.LocaleProperty() { Thai = "ชาย", English = "Male" } : new Models.LocaleProperty() { Thai = "หญิง", English = "Female" },
                IssuedBy = peopleData.yo,
                IssuedOn = peopleData.dIssue,
                ExpiredOn = peopleData.dExpiry

            };
            // A null image gives a null ImageBase64; otherwise the JPEG bytes become a data URI
            // with the prefix exactly as written.
            card.ImageBase64 = peopleData.Images == null ? null : "data:image/jpeg;charset=utf-8;base64, " + Convert.ToBase64String(peopleData.Images);


           
            // Errors from close are swallowed, so a card that was read successfully is still
            // returned.
            try
            {
                lib.close();
            }
            catch (Exception ex)
            {
            }

            return card;
        }

        /// <summary>
        /// Maps SDK status codes 0 through -11 to English messages.
        /// </summary>
        private Dictionary<int, String> errorDict = new Dictionary<int, string>
        { {0, "Success" },
          {-1 ,"Internal error" },
          {-2 ,"Invalid license" },
          {-3 ,"Reader not found" },
          {-4 ,"Connection error" },
          {-5 ,"Get photo error" },
          {-6 ,"Get data error" },
          {-7 ,"Invalid card" },
          {-8 ,"Unknown card version" },
          {-9 ,"Disconnection error" },
          {-10 ,"Init error" },
          {-11 ,"Supported reader not found" }
        };

    }
}
