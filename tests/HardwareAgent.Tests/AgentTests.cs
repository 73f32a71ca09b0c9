using System;
using System.Collections;
using System.IO;
using System.Linq;
using System.Net.Http;
using System.Resources;
using System.Xml.Linq;
using HardwareAgent.IDCard.Inputs;
using HardwareAgent.IDCard.Tools;
using HardwareAgent.Util;
using MiniHttpd;
using MiniHttpdApp;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace HardwareAgent.Tests
{
    /// <summary>
    /// The agent below its window, under Mono: the card file is the one the card stand-ins share.
    /// </summary>
    public class AgentTests
    {
        /// <summary>
        /// Writes the default card, applying each change first: "key=value" replaces that key's
        /// line, and a bare "key" removes it, so UseCard("pid") leaves a card without a pid.
        /// </summary>
        public static void UseCard(params string[] changes)
        {
            var card = new[] {
                "readers=ACS ACR39U 0;Gemalto PC Twin Reader 1", "card_type=1", "pid=1101700203451", "cid=0123456789ABCDEF",
                "title_th=Nai", "first_th=Somchai", "last_th=Jaidee", "title_en=Mr.", "first_en=Somchai", "last_en=Jaidee",
                "home_no=99", "moo=1", "tumbon=Bang Rak", "amphoe=Bang Rak", "province=Bangkok", "gender=1", "birth=25300131",
                "issue_place=Bang Rak", "issue_date=25600101", "expiry_date=00000000", "photo=/9j/4AAQ", "adm_version=0103",
                "adm_state=1", "authorize=1", "laser=4A5431313233343536373839", "pin2=ok", "pin2_tries=3", "match=1", "key=card-key-1" }.ToList();
            foreach (var change in changes)
            {
                // Split('=')[0] gives the key with or without a value; matching on key plus "="
                // keeps "pid" from touching a key that only begins with those letters.
                card.RemoveAll(l => l.StartsWith(change.Split('=')[0] + "="));
                if (change.Contains("=")) card.Insert(0, change);
            }
            // One fixed path, overwritten on every call, so only the latest UseCard counts.
            var path = Path.Combine(Path.GetTempPath(), "agent-card.txt");
            File.WriteAllLines(path, card);
            Environment.SetEnvironmentVariable("SMARTCARD_FILE", path);
        }

        [Fact]
        public void Version_IsServedOverHttp()
        {
            var root = new VirtualDirectory();
            root.AddFile(new HelloWorldFile("version", root));
            // A port apart from the one the other test class uses, so both servers can listen in
            // one run.
            var server = new HttpWebServer { Root = root, Port = 18787 };
            server.Start();
            try
            {
                using (var client = new HttpClient())
                {
                    var response = client.GetAsync("http://localhost:18787/version").Result;
                    Assert.Equal("*", response.Headers.GetValues("Access-Control-Allow-Origin").Single());
                    Assert.Contains("\"version\":\"1.0.0.0\"", response.Content.ReadAsStringAsync().Result);
                    // A name that is not in Root gets a 404 from the server without any IFile
                    // being called.
                    Assert.Equal(404, (int)client.GetAsync("http://localhost:18787/nothing").Result.StatusCode);
                }
            }
            finally
            {
                // Stopping in finally frees the port even when an assertion fails.
                server.Stop();
            }
        }

        [Fact]
        public void App_StartupUri_NamesAPageTheBuildHolds()
        {
            // App.xaml is loaded from the source tree, five folders above the test assembly's
            // folder.
            var app = XDocument.Load(Path.Combine(Path.GetDirectoryName(typeof(AgentTests).Assembly.Location), "../../../../../001_HardwareAgent/src/HardwareAgent/App.xaml"));
            // A WPF build stores compiled pages in g.resources under lowercased names ending in
            // .baml, so a StartupUri of "MainWindow.xaml" would be looked up as "mainwindow.baml".
            var page = app.Root.Attribute("StartupUri").Value.ToLowerInvariant().Replace(".xaml", ".baml");
            using (var pages = new ResourceReader(typeof(JsonUtil).Assembly.GetManifestResourceStream("HardwareAgent.g.resources")))
                Assert.Contains(page, pages.Cast<DictionaryEntry>().Select(e => (string)e.Key));
        }

        [Fact]
        public void IDCardReader_ReadsTheCardOfTheFirstReader()
        {
            UseCard();
            var card = new IDCardReader().Read();
            Assert.True(card.Success);
            Assert.Equal("1101700203451", card.IDNumber);
            Assert.Equal("Somchai", card.FirstName.English);
            Assert.Equal("Male", card.Gender.English);
            // The card's birth date 25300131 is in the Buddhist era: 2530 − 543 gives 1987, 31
            // January.
            Assert.Equal(new DateTime(1987, 1, 31), card.BirthDate);
            // An expiry of 00000000 gives no date rather than an error.
            Assert.Null(card.ExpiredOn);
            Assert.Equal("Bangkok", card.Province);
            Assert.StartsWith("data:image/jpeg;charset=utf-8;base64, /9j/4AAQ", card.ImageBase64);
        }

        [Fact]
        public void IDCardReader_NoCardOrNoReader_AnswersTheError()
        {
            UseCard("pid");
            var card = new IDCardReader().Read();
            Assert.False(card.Success);
            Assert.Equal("Invalid card", card.ErrorMessage);
            Environment.SetEnvironmentVariable("SMARTCARD_FILE", "/nonexistent");
            Assert.Equal("No reader found", new IDCardReader().Read().ErrorMessage);
        }

        [Fact]
        public void PeopleData_ReadsTheRecordOfTheCard()
        {
            UseCard();
            var lib = new BORA_SDK.Library();
            // Index 1 picks "Gemalto PC Twin Reader 1", the second name of the readers line.
            lib.openReader(lib.getListReader()[1]);
            lib.selectApplet("A000000054480001");
            var people = new PeopleData();
            // 5671 is the whole record: the image number starts at 5657 and is 14 wide.
            people.SetData(lib.readData(0, 5671));
            Assert.Equal("1101700203451", people.pid);
            Assert.Equal("Jaidee", people.elname);
            Assert.Equal(new DateTime(2017, 1, 1), people.dIssue);
            // The eighth '#'-separated address part is the province; it is padded to the field
            // width, hence Trim.
            Assert.Equal("Bangkok", people.address[7].Trim());
        }

        [Fact]
        public void JsonUtil_EscapesEveryCharacterAbove127()
        {
            // Only "ก" (U+0E01) is escaped; the quotes, braces and "x" stay as they are.
            Assert.Equal("{\"a\":\"\\u0e01x\"}", JsonUtil.EncodeNonAsciiCharacters("{\"a\":\"กx\"}"));
        }

        [Fact]
        public void SignalRServer_AnswersNegotiate()
        {
            new SignalRServer().Start();
            using (var client = new HttpClient())
            {
                var body = client.GetStringAsync(SignalRServer.Url + "/signalr/negotiate?clientProtocol=1.5").Result;
                // A negotiate answer holding a ConnectionToken shows the hub endpoint is mapped at
                // /signalr.
                Assert.Contains("ConnectionToken", body);
            }
        }
    }
}
