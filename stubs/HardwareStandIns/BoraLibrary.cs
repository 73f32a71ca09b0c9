// Stand-in for BORA_SDK.Library, a card-reader SDK (a device). Readers and the card come from the
// card file (CardFile.cs); readData gives the fixed-width record that PeopleData.SetData reads.
// Failures throw, as the callers expect.
using System;
using System.Collections.Generic;
using System.Linq;

namespace BORA_SDK
{
    public class Library
    {
        private Dictionary<string, string> card;

        public List<string> getListReader()
        {
            var values = CardFile.Read();
            if (values == null)
                throw new InvalidOperationException("No card file");
            return CardFile.Readers(values).ToList();
        }

        public void openReader(string reader)
        {
            var values = CardFile.Read();
            if (!CardFile.Readers(values).Contains(reader) || !CardFile.HasCard(values))
                throw new InvalidOperationException("No card in " + reader);
            card = values;
        }

        public void selectApplet(string aid)
        {
            if (card == null || aid != "A000000054480001")
                throw new InvalidOperationException("Applet " + aid + " not selected");
        }

        /// <summary>
        /// version(4) pid(13) Thai name(100) English name(100) birth(8) sex(1) bp1no(20) issuer(100)
        /// ... issue date at 359, expiry at 367, photo at 379 (5118), address at 5497 (160), image no. at 5657.
        /// </summary>
        public string readData(int offset, int length)
        {
            if (card == null)
                throw new InvalidOperationException("Reader not open");
            Func<string, int, string> field = (text, width) => text.PadRight(width).Substring(0, width);
            Func<string[], string> join = keys => string.Join("#", keys.Select(card.Get));
            var photo = card.Get("photo") == "" ? "" : new string(Convert.FromBase64String(card.Get("photo")).Select(b => (char)b).ToArray());
            var record = "0001" + field(card.Get("pid"), 13)
                + field(join(new[] { "title_th", "first_th", "middle_th", "last_th" }), 100)
                + field(join(new[] { "title_en", "first_en", "middle_en", "last_en" }), 100)
                + field(card.Get("birth"), 8) + field(card.Get("gender"), 1) + field("", 20)
                + field(card.Get("issue_place"), 100) + field(card.Get("pid"), 13)
                + field(card.Get("issue_date"), 8) + field(card.Get("expiry_date"), 8) + field("", 4)
                + field(photo, 5118)
                + field(join(new[] { "home_no", "moo", "trok", "soi", "road", "tumbon", "amphoe", "province" }), 160)
                + field(card.Get("image_no"), 14);
            return record.Substring(offset, length);
        }

        public void close()
        {
            card = null;
        }
    }
}
