// Stand-in for the court's image web service (wsImage of the citation scan transmitter, SOAP 1.1):
// SaveImage keeps a document's current or original image as a file, GetCurrentImage and
// GetOriginalImage hand it back, GetReport hands back a file of the reports folder.
// Files live under the folder named by env var COURT_IMAGE_STORE (default: <temp>/CourtImageStore).
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Xml.Linq;

namespace CourtWebServices
{
    class ImageService
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace Ns = "http://benchmark.cyvotra.com";
        readonly string _store = Environment.GetEnvironmentVariable("COURT_IMAGE_STORE") ?? Path.Combine(Path.GetTempPath(), "CourtImageStore");

        public Reply Handle(HttpListenerRequest request, string body)
        {
            var call = XDocument.Parse(body).Descendants(Soap + "Body").Elements().FirstOrDefault();
            string Arg(string name) => (string)call.Element(Ns + name);
            object result;
            switch (call?.Name.LocalName)
            {
                case "SaveImage":
                    string name = FileName(Arg("documentId"), bool.Parse(Arg("currentImage")));
                    Directory.CreateDirectory(_store);
                    foreach (var old in Directory.GetFiles(_store, name + ".*")) File.Delete(old);
                    File.WriteAllBytes(Path.Combine(_store, name + Arg("extension")), Convert.FromBase64String(Arg("doc") ?? ""));
                    result = true;
                    break;
                case "GetCurrentImage":
                case "GetOriginalImage":
                    string file = Directory.Exists(_store) ? Directory.GetFiles(_store, FileName(Arg("id"), call.Name.LocalName == "GetCurrentImage") + ".*").FirstOrDefault() : null;
                    if (file == null) return Fault("No image for document " + Arg("id"));
                    result = Convert.ToBase64String(File.ReadAllBytes(file));
                    break;
                case "GetReport":
                    string report = Path.Combine(_store, "reports", Path.GetFileName(Arg("reportPath")));
                    if (!File.Exists(report)) return Fault("No report " + Arg("reportPath"));
                    result = Convert.ToBase64String(File.ReadAllBytes(report));
                    break;
                default:
                    return Fault("Unknown operation");
            }
            string op = call.Name.LocalName;
            return new Reply(200, "text/xml; charset=utf-8", new XElement(Soap + "Envelope", new XElement(Soap + "Body",
                new XElement(Ns + (op + "Response"), new XElement(Ns + (op + "Result"), result)))).ToString());
        }

        // A document's current image is kept as "<id>.current<extension>", its original as "<id>.original<extension>".
        static string FileName(string id, bool current) => int.Parse(id) + (current ? ".current" : ".original");

        static Reply Fault(string message) => new Reply(500, "text/xml; charset=utf-8", new XElement(Soap + "Envelope", new XElement(Soap + "Body",
            new XElement(Soap + "Fault", new XElement("faultcode", "soap:Client"), new XElement("faultstring", message)))).ToString());
    }
}
