// Stand-in for the VolunteerHub web service that VolunteerHubAdapter reads. A small HTTP server
// bound to 127.0.0.1 that answers the paths VolunteerHubHelper calls from a JSON data file:
// Basic authentication checked against the file's account, gzip bodies when asked for, lists in
// pages of 50 numbered from 0, events from a version on, users updated from a date on, and one
// user by id with its typed form answers ("$type") as the file holds them.
// Usage: VolunteerHubStub.exe <port> [data file]; the data file defaults to VolunteerHubData.json
// beside the program. It serves until the process is ended.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace VolunteerHubStub
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            if (args.Length < 1)
            {
                Console.Error.WriteLine("Usage: VolunteerHubStub.exe <port> [data file]");
                return 2;
            }

            string dataFile = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VolunteerHubData.json");
            using (new VolunteerHubServer(int.Parse(args[0]), dataFile))
            {
                Console.WriteLine("VolunteerHub stand-in serving " + dataFile + " on http://127.0.0.1:" + args[0] + "/");
                Thread.Sleep(Timeout.Infinite);
            }
            return 0;
        }
    }

    /// <summary>
    /// The server; it stops when disposed.
    /// </summary>
    public class VolunteerHubServer : IDisposable
    {
        public const int PageSize = 50;

        private readonly JObject _data;
        private readonly HttpListener _listener = new HttpListener();

        public VolunteerHubServer(int port, string dataFile)
        {
            _data = JObject.Parse(File.ReadAllText(dataFile));
            _listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            _listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        private void Serve()
        {
            while (true)
            {
                HttpListenerContext context;
                try { context = _listener.GetContext(); }
                catch (Exception) { return; }

                try { Answer(context); }
                catch (Exception ex) { Send(context, 500, JsonConvert.SerializeObject(new { Message = ex.Message }), false); }
            }
        }

        private void Answer(HttpListenerContext context)
        {
            HttpListenerRequest request = context.Request;
            var query = request.QueryString;
            bool gzip = (request.Headers["Accept-Encoding"] ?? "").Contains("gzip");

            if (!Authorized(request.Headers["Authorization"]))
            {
                context.Response.AddHeader("WWW-Authenticate", "Basic realm=\"VolunteerHub\"");
                Send(context, 401, null, false);
                return;
            }

            JToken body;
            switch (request.Url.AbsolutePath.TrimEnd('/').ToLowerInvariant())
            {
                case "/api/v1/organization":
                    body = _data["organization"];
                    break;
                case "/api/v1/events":
                    ulong earliestVersion = ulong.Parse(query["earliestVersion"] ?? "0", CultureInfo.InvariantCulture);
                    body = Page(_data["events"].Where(e => (ulong)e["Version"] >= earliestVersion).OrderBy(e => (ulong)e["Version"]), query["page"]);
                    break;
                case "/api/v1/usergroups":
                    body = Page(_data["userGroups"], query["page"]);
                    break;
                case "/api/v1/users":
                    if (query["id"] != null)
                    {
                        Guid id = Guid.Parse(query["id"]);
                        body = _data["users"].FirstOrDefault(u => (Guid)u["UserUid"] == id);
                        if (body == null)
                        {
                            Send(context, 404, null, false);
                            return;
                        }
                    }
                    else
                    {
                        DateTime earliestUpdate = query["earliestLastUpdate"] == null ? DateTime.MinValue
                            : DateTime.Parse(query["earliestLastUpdate"], CultureInfo.InvariantCulture);
                        body = Page(_data["users"].Where(u => (DateTime)u["LastUpdate"] >= earliestUpdate), query["page"]);
                    }
                    break;
                default:
                    Send(context, 404, null, false);
                    return;
            }

            Send(context, 200, body.ToString(Formatting.None), gzip);
        }

        private bool Authorized(string header)
        {
            if (header == null || !header.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase))
                return false;

            string pair;
            try { pair = Encoding.UTF8.GetString(Convert.FromBase64String(header.Substring(6).Trim())); }
            catch (FormatException) { return false; }

            JToken account = _data["account"];
            return pair == (string)account["User"] + ":" + (string)account["Password"];
        }

        private static JArray Page(IEnumerable<JToken> items, string page)
        {
            int index = page == null ? 0 : int.Parse(page, CultureInfo.InvariantCulture);
            return new JArray(items.Skip(index * PageSize).Take(PageSize));
        }

        private static void Send(HttpListenerContext context, int status, string json, bool gzip)
        {
            HttpListenerResponse response = context.Response;
            byte[] bytes = Encoding.UTF8.GetBytes(json ?? string.Empty);
            if (gzip)
            {
                using (var buffer = new MemoryStream())
                {
                    using (var zip = new GZipStream(buffer, CompressionMode.Compress))
                        zip.Write(bytes, 0, bytes.Length);
                    bytes = buffer.ToArray();
                }
                response.AddHeader("Content-Encoding", "gzip");
            }

            response.StatusCode = status;
            response.ContentType = "application/json; charset=utf-8";
            response.ContentLength64 = bytes.Length;
            response.OutputStream.Write(bytes, 0, bytes.Length);
            response.Close();
        }

        public void Dispose()
        {
            _listener.Close();
        }
    }
}
