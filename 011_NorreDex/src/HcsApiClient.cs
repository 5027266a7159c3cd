/*
 * Builds and sends HCS payment requests. The constructor copies the settings into readonly fields
 * and creates the shared RestSharp client for the gateway URL. GetHcsPaymentRequest maps a
 * CreatePendingPaymentRequest into an HcsPaymentRequest, choosing EMV or entity credentials and
 * formatting amounts as implied-decimal strings. GenerateTID posts such a request and accepts the
 * reply only when it echoes the same RequestID. Unlike PribeRelApiClient, failures reach the
 * caller as exceptions rather than as error responses.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using RestSharp;

namespace NorreDex
{
    class HcsApiClient : ApiBaseClient
    {
        // Read-only fields
        private readonly string _hcsGatewayUrl;
        private readonly string _hcsSwipeUrl;
        private readonly string _hcsWebUrl;
        private readonly string _hcsEntityId;
        private readonly string _hcsUsername;
        private readonly string _hcsPassword;
        private readonly string _hcsPaymentPartnerId;
        private readonly string _hcsFilingFeePartnerId;
        private readonly string _confirmationPostUrl;
        private readonly int _timeout;
        private readonly string _emvUsername;
        private readonly string _emvPassword;

        internal HcsApiClient(HcsApiSettings apiSettings)
        {
            _hcsGatewayUrl = apiSettings.HcsGatewayUrl;
            _hcsSwipeUrl = apiSettings.HcsSwipeUrl;
            _hcsWebUrl = apiSettings.HcsWebUrl;
            _hcsUsername = apiSettings.HcsUsername;
            _hcsPassword = apiSettings.HcsPassword;
            _hcsEntityId = apiSettings.HcsEntityId;
            _hcsPaymentPartnerId = apiSettings.HcsPaymentPartnerId;
            _hcsFilingFeePartnerId = apiSettings.HcsFilingFeePartnerId;
            _confirmationPostUrl = apiSettings.ConfirmationPostUrl;
            _timeout = apiSettings.Timeout;
            _emvUsername = apiSettings.EmvUsername;
            _emvPassword = apiSettings.EmvPassword;
            // Must run after _timeout is set, because the client takes its timeout from that
            // field. Every later request goes to paths under the gateway URL.
            _restClient = GetBasicRestClient(_hcsGatewayUrl, _timeout);
        }

        /// <summary>
        /// Throws on a non-200 status, an empty body, or a blank or mismatched RequestID; otherwise
        /// it returns the reply as received.
        /// </summary>
        internal HcsPaymentResponse GenerateTID(HcsPaymentRequest hcsRequest)
        {
            HcsPaymentResponse output = null;
            RestRequest request = new RestRequest("Payment/v1/GenerateTID", Method.POST);
            request.AddJsonBody(hcsRequest);
            var apiResponse = ExecuteRestRequest<HcsPaymentResponse>(request);

            // Matching ignores case under the current culture, so 'abc' and 'ABC' both pass.
            if (!string.IsNullOrWhiteSpace(apiResponse?.RequestID) && string.Equals(apiResponse.RequestID, hcsRequest.RequestID, StringComparison.CurrentCultureIgnoreCase))
            { output = apiResponse; }
            else
            {
                throw new Exception("Invalid HCS payment response!");
            }
            return output;

        }

        /// <summary>
        /// Formats to two decimals and drops the point, giving whole cents. For example, 12.5
        /// becomes '12.50' and then '1250', and 1234.567 rounds to '1234.57' and then '123457'.
        /// Invariant culture guarantees a '.' separator and no digit grouping, which the Replace
        /// depends on.
        /// </summary>
        private string GetImpliedDecimalAmount(decimal amount)
        {
           return  amount.ToString("F2", CultureInfo.InvariantCulture).Replace(".", string.Empty);
        }

        internal HcsPaymentRequest GetHcsPaymentRequest(CreatePendingPaymentRequest pendingPaymentRequest)
        {            
            // The total is PaymentAmount plus FilingFeeAmount, with a null fee counting as 0, in
            // both branches below; 100 plus 25.50 gives '12550'. Cdf1 carries CashierPartyID as
            // text, or null when it is absent.
            HcsPaymentRequest hcsPaymentRequest = new HcsPaymentRequest
            {
                RequestID = pendingPaymentRequest.RequestID,     
                RedirectURL = pendingPaymentRequest.RedirectUrl,
                ConfirmationPostURL = _confirmationPostUrl,

                TotalPaymentAmount = GetImpliedDecimalAmount(pendingPaymentRequest.PaymentAmount + pendingPaymentRequest.FilingFeeAmount.GetValueOrDefault()),
                PartnerName = "PribeRel",
                LineItem1Desc = pendingPaymentRequest.PaymentDescription,
                LineItem1Detail = pendingPaymentRequest.PaymentDetail,
                LineItem1Amount = GetImpliedDecimalAmount(pendingPaymentRequest.PaymentAmount),

                CustomerFirstName = pendingPaymentRequest.PayerFirstName,
                CustomerLastName = pendingPaymentRequest.PayerLastName,
                AddressLine1 = pendingPaymentRequest.PayerAddress1,
                AddressLine2 = pendingPaymentRequest.PayerAddress2,
                City = pendingPaymentRequest.PayerCity,
                Zipcode = pendingPaymentRequest.PayerZip,
                EchobackCustomData = "1",
                Cdf1 = pendingPaymentRequest.CashierPartyID.HasValue ? pendingPaymentRequest.CashierPartyID.GetValueOrDefault().ToString() : null
            };
            // EMV requests use the EMV username, password and PartnerID, and get no EntityID and
            // no second line item.
            if (pendingPaymentRequest.UseEmv)
            {
                hcsPaymentRequest.Username = _emvUsername;
                hcsPaymentRequest.Password = _emvPassword;
                hcsPaymentRequest.PartnerID = _hcsPaymentPartnerId;
            }
            else
            {
                hcsPaymentRequest.EntityID = _hcsEntityId;
                hcsPaymentRequest.Username = _hcsUsername;
                hcsPaymentRequest.Password = _hcsPassword;
                hcsPaymentRequest.PartnerId1 = _hcsPaymentPartnerId;

                // A null fee compares false here, so .Value below is reached only when the fee has
                // a value. A fee of 0 or less adds no line item 2.
                if (pendingPaymentRequest.FilingFeeAmount > 0)
                {
                    hcsPaymentRequest.PartnerId2 = _hcsFilingFeePartnerId;
                    hcsPaymentRequest.LineItem2Desc = pendingPaymentRequest.FilingFeeDescription;
                    hcsPaymentRequest.LineItem2Detail = pendingPaymentRequest.FilingFeeDetail;
                    hcsPaymentRequest.LineItem2Amount = GetImpliedDecimalAmount(pendingPaymentRequest.FilingFeeAmount.Value);
                }
            }
            return hcsPaymentRequest; 
        }
    }
}
