// Stand-in for the error-logging web service: takes LogError SOAP calls, keeps each error it is
// sent and answers with the id it gave it; GET /FENRIZAErrorService.svc/errors lists them.
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Xml.Linq;

namespace CourtWebServices
{
    class ErrorService
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace Tempuri = "http://tempuri.org/";
        readonly List<XElement> _errors = new List<XElement>();

        public Reply Handle(HttpListenerRequest request, string path, string body)
        {
            if (request.HttpMethod == "GET" && path.EndsWith("/errors"))
                lock (_errors) return new Reply(200, "text/xml", new XElement("Errors", _errors).ToString());
            var call = XDocument.Parse(body).Descendants(Soap + "Body").Elements().FirstOrDefault();
            if (call == null || call.Name.LocalName != "LogError")
                return Fault("Unknown operation");
            string id;
            lock (_errors)
            {
                id = "ERR-" + (_errors.Count + 1);
                var error = new XElement(call.Elements().First());
                error.Name = "FENRIZAError";
                error.SetAttributeValue("LoggedID", id);
                _errors.Add(error);
            }
            return new Reply(200, "text/xml; charset=utf-8", new XElement(Soap + "Envelope", new XElement(Soap + "Body",
                new XElement(Tempuri + "LogErrorResponse", new XElement(Tempuri + "LogErrorResult", id)))).ToString());
        }

        static Reply Fault(string message) => new Reply(500, "text/xml; charset=utf-8", new XElement(Soap + "Envelope", new XElement(Soap + "Body",
            new XElement(Soap + "Fault", new XElement("faultcode", "s:Client"), new XElement("faultstring", message)))).ToString());
    }
}
