// Stand-in for TESTAMI.CallWebService, the linkage centre's client and its server. The card steps
// use the card file (CardFile.cs); send_5000_8 answers from the linkage data file named by
// LINKAGE_FILE, one answer a line: "<pid> <service code> <JSON>". The send_ steps return true on
// failure, as their callers read them; returnCode is 0 on success.
using System;
using System.IO;
using System.Linq;

namespace TESTAMI
{
    public static class CallWebService
    {
        public static string rc_t_key;
        public static int returnCode;
        public static string output_json;
        public static string officerrPID = "";

        private static bool opened;

        public static void list_reader_1()
        {
            var card = CardFile.Read();
            returnCode = card != null && CardFile.Readers(card).Length > 0 ? 0 : -3;
        }

        public static void open_reader_2(string readerName)
        {
            var card = CardFile.Read();
            opened = card != null && CardFile.Readers(card).Contains(readerName) && CardFile.HasCard(card);
            returnCode = opened ? 0 : -7;
        }

        private static bool Step()
        {
            returnCode = opened ? 0 : -4;
            return !opened;
        }

        public static bool send_9080_3()
        {
            return Step();
        }

        public static void send_pincode_4()
        {
            returnCode = opened && CardFile.Read().Get("pin2") == "ok" ? 0 : 1001;
        }

        public static bool send_9081_5()
        {
            return Step();
        }

        public static bool send_5090_6()
        {
            if (Step())
                return true;
            rc_t_key = Guid.NewGuid().ToString("N");
            return false;
        }

        public static bool send_5000_8(string pid, string serviceCode)
        {
            var path = Environment.GetEnvironmentVariable("LINKAGE_FILE");
            var answer = rc_t_key == null || path == null || !File.Exists(path) ? null
                : File.ReadAllLines(path).Select(l => l.Split(new[] { ' ' }, 3))
                    .FirstOrDefault(p => p.Length == 3 && p[0] == pid && p[1] == serviceCode);
            output_json = answer?[2];
            returnCode = answer == null ? 404 : 0;
            return answer == null;
        }
    }
}
