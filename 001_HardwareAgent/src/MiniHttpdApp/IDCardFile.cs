/*
 * Reads the card again on each request and answers it as indented IDCard JSON with every non-ASCII
 * character escaped, readable only by the origin named in the settings.
 */
using HardwareAgent.IDCard.Tools;
using HardwareAgent.Util;
using MiniHttpd;
using Newtonsoft.Json;
using System.IO;

namespace MiniHttpdApp
{
    /// <summary>
    /// Answers the card in the reader chosen in the window, as IDCard JSON.
    /// </summary>
    public class IDCardFile : IFile
    {
        private string name;
        private IDirectory parent;
        private StreamWriter writer;

        public IDCardFile(string name, IDirectory parent)
        {
            this.name = name;
            this.parent = parent;
        }

        public void OnFileRequested(HttpRequest request, IDirectory directory)
        {
            // The card is read before any body is set up, so an exception from Read leaves no
            // body; the HttpWebServer shown answers that with a 500 and the exception message.
            var card = new CDGIDCardReader().Read();
            request.Response.ResponseContent = new MemoryStream();
            // Read from the settings on every request, so a changed AllowedOrigin applies from the
            // next answer.
            request.Response.SetHeader("Access-Control-Allow-Origin", HardwareAgent.Properties.Settings.Default.AllowedOrigin);
            writer = new StreamWriter(request.Response.ResponseContent);
            writer.WriteLine(JsonUtil.EncodeNonAsciiCharacters(JsonConvert.SerializeObject(card, Formatting.Indented)));
            writer.Flush();
        }

        public string ContentType
        {
            get { return "application/json"; }
        }

        public string Name
        {
            get { return name; }
        }

        public IDirectory Parent
        {
            get { return parent; }
        }

        public void Dispose()
        {
            if (writer != null) { writer.Close(); }
        }
    }
}
