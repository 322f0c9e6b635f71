// Stand-in for the maker's tracking page (the URL constant in 005_vbtocs/src/Tracker.vb), which cannot be had
// here. It listens on http://127.0.0.1:<port>/ (8731 unless --port says otherwise), prints every request it
// receives with its form fields, saves it as post-<n>.txt in the --out folder (the current folder unless
// given) and answers "SQL EXECUTED", the reply Tracker.PostToLorneRex counts as success.
// --count <n> ends it after n requests; without it, it runs until stopped.
// It also stands in for the maker's online key check (CheckKey.aspx, which the KeyCheckUrl setting points
// at): that one always refuses ("0,..."), so no key is ever accepted online.
//
//   mono stubs/tracker/bin/Debug/tracker.exe [--port 8731] [--out <folder>] [--count <n>]
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Web;

namespace TrackerStandIn
{
    internal static class Program
    {
        private const string Reply = "SQL EXECUTED";
        private const string KeyRefused = "0,,,";

        private static int Main(string[] args)
        {
            int port = 8731;
            string outFolder = Directory.GetCurrentDirectory();
            int count = 0;
            for (int i = 0; i < args.Length; i++)
            {
                string value = i + 1 < args.Length ? args[i + 1] : "";
                switch (args[i])
                {
                    case "--port": port = int.Parse(value); i++; break;
                    case "--out": outFolder = value; i++; break;
                    case "--count": count = int.Parse(value); i++; break;
                    default:
                        Console.Error.WriteLine("usage: tracker.exe [--port <port>] [--out <folder>] [--count <n>]");
                        return 2;
                }
            }
            Directory.CreateDirectory(outFolder);

            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("tracker stand-in listening on http://127.0.0.1:" + port + "/");
            Console.Out.Flush();

            for (int n = 1; count == 0 || n <= count; n++)
            {
                HttpListenerContext context = listener.GetContext();
                HttpListenerRequest request = context.Request;
                string body;
                using (var reader = new StreamReader(request.InputStream, request.ContentEncoding ?? Encoding.UTF8))
                    body = reader.ReadToEnd();

                var text = new StringBuilder();
                text.AppendLine(request.HttpMethod + " " + request.Url.PathAndQuery);
                text.AppendLine("Content-Type: " + request.ContentType);
                text.AppendLine();
                text.AppendLine(body);
                text.AppendLine();
                var fields = HttpUtility.ParseQueryString(body);
                foreach (string key in fields.AllKeys)
                    text.AppendLine(key + " = " + fields[key]);

                string fileName = Path.Combine(outFolder, "post-" + n + ".txt");
                File.WriteAllText(fileName, text.ToString());
                Console.WriteLine("--- request " + n + " (" + fileName + ")");
                Console.Write(text.ToString());
                Console.Out.Flush();

                bool keyCheck = request.Url.AbsolutePath.EndsWith("CheckKey.aspx", StringComparison.OrdinalIgnoreCase);
                byte[] reply = Encoding.ASCII.GetBytes(keyCheck ? KeyRefused : Reply);
                context.Response.ContentType = "text/plain";
                context.Response.ContentLength64 = reply.Length;
                context.Response.OutputStream.Write(reply, 0, reply.Length);
                context.Response.Close();
            }
            listener.Stop();
            return 0;
        }
    }
}
