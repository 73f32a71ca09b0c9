using System;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Net.Http;
using HardwareAgent.JsonData;
using MiniHttpd;
using MiniHttpdApp;
using Xunit;

namespace HardwareAgent.Tests
{
    /// <summary>
    /// LogWebService against the registry and log API stand-in, and /pop-info-webservice against the
    /// DOPA stand-in, with the addresses of the exe configs that tests/run.sh wrote.
    /// </summary>
    public class WebServicePathTests
    {
        /// <summary>
        /// Static, so one listener on port 18788 serves every test of the class.
        /// </summary>
        private static readonly HttpWebServer agent = new HttpWebServer { Port = 18788 };

        static WebServicePathTests()
        {
            // Mono's settings provider does not read an exe's config under the xunit host: apply it.
            Apply(typeof(LogWebService), Properties.Settings.Default, "HardwareAgent.Properties.Settings");
            // Each assembly's settings are read from its own config and section name.
            Apply(typeof(WebServiceSource.CallWebService), WebServiceSource.My.MySettings.Default, "WebServiceSource.My.MySettings");
            var api = Path.Combine(Path.GetTempPath(), "agent-registry.json");
            File.WriteAllText(api, "{\"provinces\":[{\"provinceId\":10,\"provinceName\":\"Bangkok\"},{\"provinceId\":50,\"provinceName\":\"Chiang Mai\"}]," +
                "\"departments\":{\"10\":[{\"deptId\":7,\"deptNameEn\":\"District Office\",\"provinceId\":10}]}}");
            RegistryApi.Start(api, 8733);
            var dopa = Path.Combine(Path.GetTempPath(), "agent-dopa.xml");
            // The card entry matches the cid, pid and key that UseCard writes, and the person
            // record is keyed by the same pid.
            File.WriteAllText(dopa, "<dopa><card cid='0123456789ABCDEF' pid='1101700203451' key='card-key-1' />" +
                "<GetPOPInfoByPID key='1101700203451'><IsError>false</IsError><PID>1101700203451</PID><FirstName>สมชาย</FirstName></GetPOPInfoByPID></dopa>");
            DopaStandIn.DopaServer.Start(dopa, 8732);
            var root = new VirtualDirectory();
            // The same class under two names: the tests use pop-info-webservice for the sign-in
            // with the card and pop-info2 for the answer that follows it.
            root.AddFile(new PopInfoFile("pop-info2", root));
            root.AddFile(new PopInfoFile("pop-info-webservice", root));
            agent.Root = root;
            agent.Start();
        }

        /// <summary>
        /// Opens "&lt;assembly path&gt;.config" and copies each setting of the section into the
        /// settings object by name as the text of its value, so &lt;setting
        /// name="LogApiUrl"&gt;&lt;value&gt;x&lt;/value&gt;&lt;/setting&gt; sets
        /// settings["LogApiUrl"] to "x".
        /// </summary>
        private static void Apply(Type exe, ApplicationSettingsBase settings, string section)
        {
            var map = new ExeConfigurationFileMap { ExeConfigFilename = exe.Assembly.Location + ".config" };
            var config = ConfigurationManager.OpenMappedExeConfiguration(map, ConfigurationUserLevel.None);
            foreach (SettingElement setting in ((ClientSettingsSection)config.GetSection("applicationSettings/" + section)).Settings)
                settings[setting.Name] = setting.Value.ValueXml.InnerText;
        }

        /// <summary>
        /// Returns the body whatever the status code, blocking until the answer arrives.
        /// </summary>
        private static string Get(string path)
        {
            using (var client = new HttpClient())
                return client.GetAsync("http://localhost:18788/" + path).Result.Content.ReadAsStringAsync().Result;
        }

        [Fact]
        public void ProvincesThenDepartments_ComeFromTheRegistry()
        {
            var provinces = LogWebService.RequestProvinces().Result;
            // The provinces come back in the order of the data file.
            Assert.Equal(new[] { 10, 50 }, provinces.Select(p => p.provinceId));
            var departments = LogWebService.RequestDepartments(provinces[0].provinceId).Result;
            Assert.Equal("District Office", departments.Single().deptNameEn);
            Assert.Empty(LogWebService.RequestDepartments(50).Result);
        }

        [Fact]
        public void RequestProvinces_NonSuccessStatus_GivesAnEmptyArray()
        {
            var api = Path.Combine(Path.GetTempPath(), "agent-registry.json");
            var data = File.ReadAllText(api);
            File.WriteAllText(api, "{}");
            try
            {
                Assert.Empty(LogWebService.RequestProvinces().Result);
            }
            finally
            {
                File.WriteAllText(api, data);
            }
        }

        [Fact]
        public void InsertLogLinkage_RecordsItsFourValues()
        {
            LogWebService.insertloglinkage("1101700203451", "3100600000001", "user 7").Wait();
            var logged = RegistryApi.Logged.Last();
            Assert.Equal("user 7", logged["userId"]);
            Assert.Equal("1101700203451", logged["farmerPid"]);
            Assert.Equal("3100600000001", logged["officerPid"]);
            Assert.NotEmpty(logged["ipAddress"]);
            // A log API that cannot be reached fails the returned task, not the agent.
            var api = Properties.Settings.Default.LogApiUrl;
            // Port 1 on the local host is expected to refuse the connection; finally puts the
            // configured address back.
            Properties.Settings.Default["LogApiUrl"] = "http://127.0.0.1:1/";
            try
            {
                Assert.ThrowsAny<Exception>(() => LogWebService.insertloglinkage("1101700203451", "", "user 7").Wait());
            }
            finally
            {
                Properties.Settings.Default["LogApiUrl"] = api;
            }
        }

        [Fact]
        public void PopInfoWebService_SignsInWithTheCardThenAnswersFromTheSession()
        {
            AgentTests.UseCard();
            // Reset so that the value 1 after the first request shows that the sign-in ran.
            WebServiceSource.RND_Webservice.m_int_key_id = 0;
            var first = Get("pop-info-webservice?id_number=1101700203451");
            // The Thai first name from the DOPA file comes back with each of its five characters
            // escaped.
            Assert.Contains("\"FirstName\": \"\\u0e2a\\u0e21\\u0e0a\\u0e32\\u0e22\"", first);
            Assert.Equal(1, WebServiceSource.RND_Webservice.m_int_key_id);
            // With the card file gone, the pop-info2 answer below can come only from the session
            // opened by the first request.
            Environment.SetEnvironmentVariable("SMARTCARD_FILE", "/nonexistent");
            Assert.Contains("\"PID\": 1101700203451", Get("pop-info2?id_number=1101700203451"));
        }

        [Fact]
        public void PopInfoWebService_FailingStep_AnswersTheError()
        {
            AgentTests.UseCard();
            WebServiceSource.RND_Webservice.m_int_key_id = 0;
            var unknown = Get("pop-info-webservice?id_number=1101700200000");
            // A pid that the DOPA file does not hold gives the error in the answer, not an HTTP
            // failure.
            Assert.Contains("\"ErrorMessage\": \"No data for 1101700200000\"", unknown);
            Environment.SetEnvironmentVariable("SMARTCARD_FILE", "/nonexistent");
            // With no card file, the reader step fails first and answers its own message.
            Assert.Contains("\"message\": \"No readers found.\"", Get("pop-info-webservice?id_number=1101700200000"));
            // Only the page origin of the settings may read the answer.
            Properties.Settings.Default["AllowedOrigin"] = "http://pages.test";
            using (var client = new HttpClient())
                Assert.Equal("http://pages.test", client.GetAsync("http://localhost:18788/pop-info2?id_number=1").Result
                    .Headers.GetValues("Access-Control-Allow-Origin").Single());
        }
    }
}
