// Stand-in for the court's image web service (wsImage of the citation scan transmitter, SOAP 1.1):
// SaveImage keeps a document's current or original image as a file, GetCurrentImage and
// GetOriginalImage hand it back, GetReport hands back a file of the reports folder.
// Files live under the folder named by env var COURT_IMAGE_STORE (default: <temp>/CourtImageStore);
// with env var COURT_IMAGE_DB (a connection string of the court's database) set, SaveImage also files
// the image under its tblDocument row (share, path and the has-image flags), as the real service does.
using System;
using System.IO;
using System.Linq;
using System.Data.SqlClient;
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
                    if (Environment.GetEnvironmentVariable("COURT_IMAGE_DB") is string db) FileUnderRow(db, int.Parse(Arg("documentId")), bool.Parse(Arg("currentImage")), name + Arg("extension"));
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

        // The row tells the court's programs where the image lies; the row's own bytes are cleared.
        void FileUnderRow(string connection, int id, bool current, string file)
        {
            using (var cn = new SqlConnection(connection))
            using (var cmd = new SqlCommand(current ? "UPDATE tblDocument SET DocumentShare = @Share, DocumentPath = @Path, DocumentImage = NULL, HasImage = 1, HasCurrentImage = 1 WHERE DocumentID = @ID"
                : "UPDATE tblDocument SET OriginalDocumentShare = @Share, OriginalDocumentPath = @Path, OriginalDocumentImage = NULL, HasOriginalImage = 1 WHERE DocumentID = @ID", cn))
            {
                cmd.Parameters.AddWithValue("@Share", _store);
                cmd.Parameters.AddWithValue("@Path", file);
                cmd.Parameters.AddWithValue("@ID", id);
                cn.Open();
                cmd.ExecuteNonQuery();
            }
        }

        static Reply Fault(string message) => new Reply(500, "text/xml; charset=utf-8", new XElement(Soap + "Envelope", new XElement(Soap + "Body",
            new XElement(Soap + "Fault", new XElement("faultcode", "soap:Client"), new XElement("faultstring", message)))).ToString());
    }
}
