// Stand-in for MiniHttpd, the small HTTP server library: a working replacement on
// System.Net.HttpListener with only the members the agent calls. The server answers each GET
// /name?query with the IFile of that name in Root: its ContentType, headers and ResponseContent.
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.IO;
using System.Net;
using System.Threading;

namespace MiniHttpd
{
    public interface IDirectory
    {
    }

    public interface IFile : IDisposable
    {
        void OnFileRequested(HttpRequest request, IDirectory directory);
        string ContentType { get; }
        string Name { get; }
        IDirectory Parent { get; }
    }

    public class VirtualDirectory : IDirectory
    {
        internal readonly Dictionary<string, IFile> Files = new Dictionary<string, IFile>(StringComparer.OrdinalIgnoreCase);

        public void AddFile(IFile file)
        {
            Files[file.Name] = file;
        }
    }

    public class HttpResponse
    {
        internal readonly Dictionary<string, string> Headers = new Dictionary<string, string>();

        public Stream ResponseContent { get; set; }

        public void SetHeader(string name, string value)
        {
            Headers[name] = value;
        }
    }

    public class HttpRequest
    {
        public NameValueCollection Query { get; internal set; }
        public HttpResponse Response { get; } = new HttpResponse();
    }

    public class HttpWebServer
    {
        private HttpListener listener;

        public IDirectory Root { get; set; }
        public int Port { get; set; }

        public void Start()
        {
            listener = new HttpListener();
            listener.Prefixes.Add("http://localhost:" + Port + "/");
            listener.Start();
            var current = listener;
            new Thread(() => Serve(current)) { IsBackground = true }.Start();
        }

        public void Stop()
        {
            listener?.Close();
            listener = null;
        }

        private void Serve(HttpListener current)
        {
            while (current.IsListening)
            {
                HttpListenerContext context;
                try
                {
                    context = current.GetContext();
                }
                catch (Exception)
                {
                    return;
                }
                var response = context.Response;
                IFile file = null;
                (Root as VirtualDirectory)?.Files.TryGetValue(context.Request.Url.AbsolutePath.Trim('/'), out file);
                if (file == null)
                {
                    response.StatusCode = 404;
                    response.Close();
                    continue;
                }
                var request = new HttpRequest { Query = context.Request.QueryString };
                byte[] body;
                try
                {
                    file.OnFileRequested(request, Root);
                    body = ((MemoryStream)request.Response.ResponseContent).ToArray();
                }
                catch (Exception ex)
                {
                    response.StatusCode = 500;
                    body = System.Text.Encoding.UTF8.GetBytes(ex.Message);
                }
                response.ContentType = file.ContentType;
                foreach (var header in request.Response.Headers)
                    response.AddHeader(header.Key, header.Value);
                response.OutputStream.Write(body, 0, body.Length);
                response.Close();
            }
        }
    }
}
