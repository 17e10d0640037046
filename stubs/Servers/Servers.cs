// Stand-ins for the servers that SelleLio talks to, in one HttpListener program on this machine:
// - the vendor's customer service, api/GetcoustmersunItemBySerial/{serial}: it tells which villages a
//   lock serial may send, a licence check, so its stand-in refuses every serial with an empty list;
// - the ministry's server: api/auth/PostToken gives a token to its one account, and
//   api/Financial/PostAddDoc keeps each document sent with that token and answers its new number;
// - the Consignees web API, api/Consignees[/{id}]: list, get, add, update and delete, in memory.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace StubServers
{
    public class Servers
    {
        readonly HttpListener listener = new HttpListener();
        readonly List<JObject> consignees = new List<JObject>();
        int lastConsigneeId;
        string token;

        public Servers(string prefix, string username, string password)
        {
            listener.Prefixes.Add(prefix);
            Username = username;
            Password = password;
        }

        public string Username { get; set; }
        public string Password { get; set; }
        public List<JObject> Documents { get; } = new List<JObject>();

        static void Main(string[] args)
        {
            Servers servers = new Servers(ConfigurationManager.AppSettings["Prefix"], ConfigurationManager.AppSettings["MinistryUsername"], ConfigurationManager.AppSettings["MinistryPassword"]);
            int status = 0;
            foreach (JToken consignee in args.Length > 0 ? JArray.Parse(File.ReadAllText(args[0])) : new JArray())
                servers.Consignees("POST", null, consignee.ToString(), ref status);
            servers.Start();
            Console.WriteLine("Stand-in servers at " + ConfigurationManager.AppSettings["Prefix"]);
            Thread.Sleep(Timeout.Infinite);
        }

        public void Start()
        {
            listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        public void Stop()
        {
            listener.Stop();
        }

        void Serve()
        {
            while (true)
            {
                HttpListenerContext context;
                try
                {
                    context = listener.GetContext();
                }
                catch (Exception e) when (e is HttpListenerException || e is ObjectDisposedException)
                {
                    return;
                }
                string body = new StreamReader(context.Request.InputStream, Encoding.UTF8).ReadToEnd();
                string[] path = context.Request.Url.AbsolutePath.Trim('/').Split('/');
                int status = 200;
                object answer;
                lock (this)
                    answer = Answer(context.Request.HttpMethod, path, body, context.Request.Headers["Authorization"], ref status);
                byte[] bytes = Encoding.UTF8.GetBytes(answer == null ? "" : JsonConvert.SerializeObject(answer));
                context.Response.StatusCode = status;
                context.Response.ContentType = "application/json; charset=utf-8";
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            }
        }

        object Answer(string method, string[] path, string body, string authorization, ref int status)
        {
            switch (path.Length > 1 ? path[0] + "/" + path[1] : "")
            {
                case "api/GetcoustmersunItemBySerial":
                    return new JArray();
                case "api/auth":
                    JObject account = JObject.Parse(body);
                    if ((string)account["Username"] != Username || (string)account["Password"] != Password)
                        return new { Data = (string)null, StatusCode = 401, Message = "Unknown username or password.", IsSuccess = false };
                    token = Guid.NewGuid().ToString("N");
                    return new { Data = token, StatusCode = 200, IsSuccess = true };
                case "api/Financial":
                    if (token == null || authorization != "Bearer " + token)
                        return new { StatusCode = 403, Message = "Forbidden", IsSuccess = false };
                    Documents.Add(JObject.Parse(body));
                    return new { Data = (1000 + Documents.Count).ToString(), StatusCode = 200, IsSuccess = true };
                case "api/Consignees":
                    return Consignees(method, path.Length > 2 ? int.Parse(path[2]) : (int?)null, body, ref status);
            }
            status = 404;
            return null;
        }

        object Consignees(string method, int? id, string body, ref int status)
        {
            if (method == "GET" && id == null)
                return consignees;
            JObject found = consignees.Find(c => (int?)c["ConsigneeID"] == id);
            if (method != "POST" && found == null)
            {
                status = 404;
                return null;
            }
            if (method == "GET")
                return found;
            if (method == "DELETE")
            {
                consignees.Remove(found);
                return found;
            }
            JObject consignee = JObject.Parse(body);
            if (consignees.Exists(c => c != found && (string)c["ConsigneeCode"] == (string)consignee["ConsigneeCode"]))
            {
                status = 409;
                return null;
            }
            consignee["ConsigneeID"] = method == "POST" ? ++lastConsigneeId : id;
            if (method == "POST")
            {
                consignees.Add(consignee);
                status = 201;
            }
            else
                consignees[consignees.IndexOf(found)] = consignee;
            return consignee;
        }
    }
}
