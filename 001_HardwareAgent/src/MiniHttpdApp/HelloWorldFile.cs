using MiniHttpd;
using Newtonsoft.Json;
using System.IO;

namespace MiniHttpdApp
{
    /// <summary>
    /// Answers the agent's version, so a page can tell that the agent runs.
    /// </summary>
    public class HelloWorldFile : IFile
    {
        private string name;
        private IDirectory parent;
        private StreamWriter writer;

        public HelloWorldFile(string name, IDirectory parent)
        {
            this.name = name;
            this.parent = parent;
        }

        public void OnFileRequested(HttpRequest request, IDirectory directory)
        {
            request.Response.ResponseContent = new MemoryStream();
            request.Response.SetHeader("Access-Control-Allow-Origin", "*");
            // Kept in a field so Dispose can close it; closing a StreamWriter also closes the
            // MemoryStream under it.
            writer = new StreamWriter(request.Response.ResponseContent);
            writer.WriteLine(JsonConvert.SerializeObject(new { version = typeof(HelloWorldFile).Assembly.GetName().Version.ToString() }));
            // Without Flush the text can stay in the writer's buffer, and the server would send an
            // empty body.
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
