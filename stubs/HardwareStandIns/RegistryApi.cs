// Stand-in for the registry API (provinces.do, depts/province/{id}.do) and the log API
// (log/linkage) that LogWebService calls: an HTTP server on 127.0.0.1 answering from a JSON data
// file, read at each request, {"provinces": [...], "departments": {"<provinceId>": [...]}}. Without "provinces" the
// provinces call answers 500. Each log call is recorded in Logged with its query values.
using System.Collections.Generic;
using System.Collections.Specialized;
using System.IO;
using System.Net;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

public static class RegistryApi
{
    public static readonly List<NameValueCollection> Logged = new List<NameValueCollection>();

    public static HttpListener Start(string dataFile, int port)
    {
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
        listener.Start();
        new Thread(() =>
        {
            while (listener.IsListening)
            {
                var context = listener.GetContext();
                var data = JObject.Parse(File.ReadAllText(dataFile));
                var path = context.Request.Url.AbsolutePath;
                JToken answer = null;
                if (path.EndsWith("/provinces.do"))
                    answer = data["provinces"];
                else if (path.Contains("/depts/province/"))
                    answer = data["departments"]?[Path.GetFileNameWithoutExtension(path)] ?? new JArray();
                else if (path.EndsWith("/log/linkage"))
                {
                    lock (Logged) Logged.Add(context.Request.QueryString);
                    answer = new JArray();
                }
                var body = System.Text.Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(new { data = answer }));
                context.Response.StatusCode = answer == null ? 500 : 200;
                context.Response.ContentType = "application/json";
                context.Response.OutputStream.Write(body, 0, body.Length);
                context.Response.Close();
            }
        }) { IsBackground = true }.Start();
        return listener;
    }
}
