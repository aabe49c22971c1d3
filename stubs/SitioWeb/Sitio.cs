// Stand-in for the site that served the apps: Login.svc (Authenticate, SignOut) and Users/UsersRoles.svc (Users),
// answered over HTTP on 127.0.0.1 as POST address/Operation with a JSON array of arguments. A plain sign-in that
// checks names and passwords against a users file.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.Json;

namespace SitioWeb
{
    public sealed class Sitio : IDisposable
    {
        private readonly HttpListener listener = new HttpListener();
        private readonly string usersFile;

        /// <summary>Port 0 takes a free one. The settings SITIOWEB_PUERTO and SITIOWEB_USUARIOS give the defaults.</summary>
        public Sitio(int? port = null, string usersFile = null)
        {
            int p = port ?? int.Parse(Environment.GetEnvironmentVariable("SITIOWEB_PUERTO") ?? "0");
            if (p == 0) p = FreePort();
            this.usersFile = usersFile ?? Environment.GetEnvironmentVariable("SITIOWEB_USUARIOS")
                ?? Path.Combine(AppContext.BaseDirectory, "usuarios.txt");
            Address = new Uri("http://127.0.0.1:" + p + "/");
            listener.Prefixes.Add(Address.AbsoluteUri);
            listener.Start();
            listener.BeginGetContext(Serve, null);
        }

        public Uri Address { get; }

        public void Dispose() { listener.Close(); }

        private static int FreePort()
        {
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            return port;
        }

        private Dictionary<string, string> Users() =>
            File.ReadAllLines(usersFile).Where(l => l.Contains(':') && !l.StartsWith("#"))
                .Select(l => l.Split(':', 2)).ToDictionary(u => u[0].Trim(), u => u[1].Trim());

        private void Serve(IAsyncResult ar)
        {
            HttpListenerContext context;
            try { context = listener.EndGetContext(ar); }
            catch (Exception) { return; }
            listener.BeginGetContext(Serve, null);
            var response = context.Response;
            try
            {
                string[] args;
                using (var reader = new StreamReader(context.Request.InputStream)) args = JsonSerializer.Deserialize<string[]>(reader.ReadToEnd());
                object result;
                switch (context.Request.Url.AbsolutePath)
                {
                    case "/Login.svc/Authenticate":
                        result = Users().TryGetValue(args[0] ?? "", out var password) && password == args[1];
                        break;
                    case "/Login.svc/SignOut":
                        result = null;
                        break;
                    case "/Users/UsersRoles.svc/Users":
                        result = Users().Keys.ToArray();
                        break;
                    default:
                        response.StatusCode = 404;
                        result = "No service at " + context.Request.Url.AbsolutePath;
                        break;
                }
                Write(response, result);
            }
            catch (Exception ex)
            {
                response.StatusCode = 500;
                Write(response, ex.Message);
            }
        }

        private static void Write(HttpListenerResponse response, object value)
        {
            var body = Encoding.UTF8.GetBytes(JsonSerializer.Serialize(value));
            response.ContentType = "application/json";
            response.OutputStream.Write(body, 0, body.Length);
            response.Close();
        }
    }
}
