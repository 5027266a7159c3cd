// Stand-in for the court's image web service (wsImage of the citation scan transmitter, SOAP 1.1):
// SaveImage keeps a document's current or original image as a file, GetCurrentImage and
// GetOriginalImage hand it back, GetReport hands back a file of the reports folder.
// Files live under the folder named by env var COURT_IMAGE_STORE (default: <temp>/CourtImageStore);
// with env var COURT_IMAGE_DB (a connection string of the court's database) set, SaveImage also files
// the image under its tblDocument row (share, path and the has-image flags), as the real service does,
// and GetCurrentImage and GetOriginalImage answer from that row as the court's programs read it.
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
                    bool current = call.Name.LocalName == "GetCurrentImage";
                    byte[] image = Environment.GetEnvironmentVariable("COURT_IMAGE_DB") is string court ? FromRow(court, int.Parse(Arg("id")), current) : null;
                    string file = image == null && Directory.Exists(_store) ? Directory.GetFiles(_store, FileName(Arg("id"), current) + ".*").FirstOrDefault() : null;
                    if (image == null && file == null) return Fault("No image for document " + Arg("id"));
                    result = Convert.ToBase64String(image ?? File.ReadAllBytes(file));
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

        // The row's image (DocumentImage, or OriginalDocumentImage for the original) where it holds one, else
        // the file at its share and path; null when there is neither.
        static byte[] FromRow(string connection, int id, bool current)
        {
            string columns = current ? "DocumentImage, DocumentShare, DocumentPath" : "OriginalDocumentImage, OriginalDocumentShare, OriginalDocumentPath";
            using (var cn = new SqlConnection(connection))
            using (var cmd = new SqlCommand("SELECT " + columns + " FROM tblDocument WHERE DocumentID = @ID", cn))
            {
                cmd.Parameters.AddWithValue("@ID", id);
                cn.Open();
                using (var row = cmd.ExecuteReader())
                {
                    if (!row.Read()) return null;
                    if (row[0] is byte[] bytes && bytes.Length > 0) return bytes;
                    string file = row.IsDBNull(2) || row.GetString(2) == "" ? null : Path.Combine(row.IsDBNull(1) ? "" : row.GetString(1), row.GetString(2));
                    return file != null && File.Exists(file) ? File.ReadAllBytes(file) : null;
                }
            }
        }

        static Reply Fault(string message) => new Reply(500, "text/xml; charset=utf-8", new XElement(Soap + "Envelope", new XElement(Soap + "Body",
            new XElement(Soap + "Fault", new XElement("faultcode", "soap:Client"), new XElement("faultstring", message)))).ToString());
    }
}
