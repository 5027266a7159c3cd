// Stand-in for the state weapons carry licence service that 015's WeaponsLicenseProvider calls
// (SOAP 1.2 over HTTP with basic authentication): GetNewGeorgiaLicenseNumber issues licence
// numbers from its own counter, and SubmitGeorgiaWCL keeps each print or reprint of a number it
// issued and answers with a confirmation number. It refuses calls without credentials, or
// for a licence number it never issued, with a ServiceError.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Xml.Linq;

namespace CourtWebServices
{
    class WeaponsLicenseService
    {
        static readonly XNamespace Soap = "http://www.w3.org/2003/05/soap-envelope";
        static readonly XNamespace Svc = "http://tempuri.org/";
        readonly Dictionary<string, List<XElement>> _licenses = new Dictionary<string, List<XElement>>();
        int _counter;

        public Reply Handle(HttpListenerRequest request, string operation, string body)
        {
            lock (_licenses)
            {
                string auth = request.Headers["Authorization"] ?? "";
                var call = XDocument.Parse(body).Root.Element(Soap + "Body")?.Elements().FirstOrDefault();
                if (call == null || call.Name.LocalName != operation)
                    return Answer(operation, Error("100", "Unknown operation", "Send a SOAP 1.2 request to its operation's address"));
                if (!auth.StartsWith("Basic ") || string.IsNullOrEmpty(auth.Substring(6).Trim()))
                    return Answer(operation, Error("401", "Not authorised", "Set the web service user name and password"));
                string county = (string)call.Element(Svc + "CountyNumber") ?? (string)call.Element(Svc + "WeaponCarryLicense")?.Element(Svc + "CountyNumber");
                if (string.IsNullOrWhiteSpace(county))
                    return Answer(operation, Error("17", "County number missing", "Set the county code"));
                if (operation == "GetNewGeorgiaLicenseNumber")
                {
                    string number = county.PadLeft(3, '0') + DateTime.Today.ToString("yy") + (++_counter).ToString("D7");
                    _licenses[number] = new List<XElement>();
                    return Answer(operation, new XElement(Svc + "RequestCompleted", "Y"), new XElement(Svc + "NewLicenseNumber", number));
                }
                string licence = (string)call.Element(Svc + "WeaponCarryLicense")?.Element(Svc + "LicenseNumber") ?? "";
                if (!_licenses.TryGetValue(licence, out var prints))
                    return Answer(operation, Error("21", "Unknown license number " + licence, "Get a license number first"));
                prints.Add(call);
                return Answer(operation, new XElement(Svc + "RequestCompleted", "Y"), new XElement(Svc + "ConfirmationNumber", licence + "-" + prints.Count));
            }
        }

        static XElement Error(string number, string description, string recommendation) =>
            new XElement(Svc + "ServiceErrors", new XElement(Svc + "ServiceError", new XElement(Svc + "ErrorNumber", number),
                new XElement(Svc + "ErrorDescription", description), new XElement(Svc + "ErrorRecommendation", recommendation)));

        static Reply Answer(string operation, params XElement[] content) => new Reply(200, "application/soap+xml; charset=utf-8",
            new XElement(Soap + "Envelope", new XElement(Soap + "Body", new XElement(Svc + (operation + "Response"), content))).ToString());
    }
}
