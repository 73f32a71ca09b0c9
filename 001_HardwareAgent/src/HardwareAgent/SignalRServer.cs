using System;
using Microsoft.AspNet.SignalR;
using Microsoft.Owin.Hosting;
using Owin;

namespace HardwareAgent
{
    /// <summary>
    /// SignalR channel for the web pages, self-hosted beside the HTTP server.
    /// </summary>
    public class SignalRServer
    {
        public const string Url = "http://localhost:8788";
        private IDisposable _app;

        public void Start()
        {
            _app = WebApp.Start(Url, app => app.MapSignalR(new HubConfiguration { EnableJSONP = true }));
        }
    }
}
