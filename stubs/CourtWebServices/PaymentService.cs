// Stand-in for the card payment portal (token, pending payments, status) and the HCS gateway
// (GenerateTID) that 011_NorreDex calls. A billing stand-in: every payment stays "pending",
// that is unpaid, unless a test's own call POST /payments/test/paid?ReferenceNumber=... marks it made.
using System;
using System.Collections.Generic;
using System.Net;
using System.Web.Script.Serialization;

namespace CourtWebServices
{
    class PaymentService
    {
        readonly JavaScriptSerializer _json = new JavaScriptSerializer();
        readonly HashSet<string> _tokens = new HashSet<string>();
        readonly Dictionary<string, Dictionary<string, object>> _payments = new Dictionary<string, Dictionary<string, object>>();
        readonly string _baseUrl;
        int _counter;

        public PaymentService(string baseUrl) { _baseUrl = baseUrl; }

        public Reply Handle(HttpListenerRequest request, string path, string body)
        {
            lock (_payments)
            {
                var data = string.IsNullOrWhiteSpace(body) ? new Dictionary<string, object>() : _json.Deserialize<Dictionary<string, object>>(body);
                switch (path.ToLowerInvariant())
                {
                    case "/token":
                        if (string.IsNullOrEmpty(request.QueryString["apiKey"])) return Json(401, new { result = (string)null, exception = "apiKey missing" });
                        string token = Guid.NewGuid().ToString("N");
                        _tokens.Add(token);
                        return Json(200, new { result = token });
                    case "/payment/v1/generatetid":
                        return Json(200, new { RequestID = Get(data, "RequestID"), TransactionID = "T" + (++_counter), RequestStatus = "Pending", StatusMessage = "Created", ProductUrl = _baseUrl + "/pay/T" + _counter });
                    case "/test/paid":
                        var made = Find(request.QueryString["ReferenceNumber"]);
                        if (made == null) return Json(404, new { Success = false, Message = "Unknown payment" });
                        made["PaymentStatus"] = "postable";
                        made["ConfirmationNumber"] = "C" + made["ReferenceNumber"];
                        return Json(200, made);
                }
                string auth = request.Headers["Authorization"] ?? "";
                if (!auth.StartsWith("Bearer ") || !_tokens.Contains(auth.Substring(7))) return Json(401, new { Success = false, Message = "Unauthorized" });
                switch (path.ToLowerInvariant())
                {
                    case "/api/createpayment":
                    case "/api/createmultiplepayment":
                    case "/api/createefilepayment":
                        string reference = "PR" + (++_counter);
                        _payments[reference] = new Dictionary<string, object>
                        {
                            ["ReferenceNumber"] = reference, ["PaymentStatus"] = "pending", ["ConfirmationNumber"] = null,
                            ["ConvenienceFee"] = 0m, ["PaymentAmount"] = Convert.ToDecimal(Get(data, "PaymentAmount") ?? 0), ["Success"] = true
                        };
                        return Json(200, new { RequestId = Get(data, "RequestID"), PaymentId = _counter.ToString(), ReferenceNumber = reference, Success = true, SwipeUrl = _baseUrl + "/pay/" + reference, WebUrl = _baseUrl + "/pay/" + reference });
                    case "/api/paymentstatus":
                    case "/api/updatepaymentstatus":
                        var payment = Find(request.QueryString["ReferenceNumber"] ?? Get(data, "ReferenceNumber") as string);
                        if (payment == null) return Json(200, new { Success = false, Message = "Unknown payment" });
                        if (path.ToLowerInvariant() == "/api/updatepaymentstatus" && (string)payment["PaymentStatus"] == "postable") payment["PaymentStatus"] = "posted";
                        return Json(200, payment);
                }
                return Json(404, new { Success = false, Message = "Not found" });
            }
        }

        Dictionary<string, object> Find(string reference) => reference != null && _payments.TryGetValue(reference, out var p) ? p : null;

        static object Get(Dictionary<string, object> data, string name)
        {
            foreach (var pair in data) if (string.Equals(pair.Key, name, StringComparison.OrdinalIgnoreCase)) return pair.Value;
            return null;
        }

        Reply Json(int status, object value) => new Reply(status, "application/json", _json.Serialize(value));
    }
}
