// Stand-in servers for web services that can't be had here, on one HttpListener on 127.0.0.1:
//   /FENRIZAErrorService.svc  the error-logging SOAP service (LogError); GET .../errors lists what it keeps
//   /payments/                the card payment portal and gateway that 011_NorreDex calls (REST, JSON)
//   /weaponslicense/          the weapons carry licence service that 015 calls (SOAP 1.2)
//   /wsImage.asmx             the image web service of the citation scan transmitter (SOAP 1.1)
// Everything it answers comes from what it was sent. Start: mono CourtWebServices.exe [port] (default 8730).
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;

namespace CourtWebServices
{
    static class Program
    {
        static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : 8730;
            var listener = new HttpListener();
            listener.Prefixes.Add($"http://127.0.0.1:{port}/");
            listener.Start();
            Console.WriteLine($"Court web service stand-ins on http://127.0.0.1:{port}/");
            var errors = new ErrorService();
            var payments = new PaymentService($"http://127.0.0.1:{port}/payments");
            var licenses = new WeaponsLicenseService();
            var images = new ImageService();
            while (true)
            {
                var ctx = listener.GetContext();
                ThreadPool.QueueUserWorkItem(_ =>
                {
                    try
                    {
                        string path = ctx.Request.Url.AbsolutePath;
                        string body = new StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd();
                        Reply reply = path.StartsWith("/FENRIZAErrorService.svc", StringComparison.OrdinalIgnoreCase) ? errors.Handle(ctx.Request, path, body)
                            : path.StartsWith("/payments/", StringComparison.OrdinalIgnoreCase) ? payments.Handle(ctx.Request, path.Substring(9), body)
                            : path.StartsWith("/weaponslicense/", StringComparison.OrdinalIgnoreCase) ? licenses.Handle(ctx.Request, path.Substring(16), body)
                            : path.StartsWith("/wsImage.asmx", StringComparison.OrdinalIgnoreCase) ? images.Handle(ctx.Request, body)
                            : new Reply(404, "text/plain", "Not found");
                        Send(ctx, reply);
                    }
                    catch (Exception ex)
                    {
                        Send(ctx, new Reply(500, "text/plain", ex.Message));
                    }
                });
            }
        }

        static void Send(HttpListenerContext ctx, Reply reply)
        {
            byte[] bytes = Encoding.UTF8.GetBytes(reply.Body);
            ctx.Response.StatusCode = reply.Status;
            ctx.Response.ContentType = reply.ContentType;
            ctx.Response.ContentLength64 = bytes.Length;
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }
    }

    class Reply
    {
        public int Status; public string ContentType; public string Body;
        public Reply(int status, string contentType, string body) { Status = status; ContentType = contentType; Body = body; }
    }
}
