/*
 * Client for the PribeRel payment API. Construction first exchanges the API key for a token on a
 * separate throwaway client. It then builds the shared _restClient with a JWT authenticator
 * carrying that token, so the token is fetched once and reused for every later call. Construction
 * throws if no token comes back. Each operation wraps ExecuteRestRequest in a try/catch and turns
 * any exception into an error response, so callers check the result rather than catching.
 */
using System;
using RestSharp;
using RestSharp.Authenticators;

namespace NorreDex
{
    class PribeRelApiClient : ApiBaseClient
    {
        // Read-only fields
        internal readonly string _endpoint;
        internal readonly string _apiKey;
        internal readonly int _timeout;

        internal PribeRelApiClient(PribeRelApiSettings apiSettings)
        {
            _endpoint = apiSettings.Endpoint;
            _apiKey = apiSettings.ApiKey;
            _timeout = apiSettings.Timeout;
            // Needs _endpoint, _apiKey and _timeout already set, because both the token request
            // and the client construction read them.
            _restClient = GetPribeRelApiRestClient();
        }

        /// <summary>
        /// Posts to 'token' with the key as a query parameter. Returns null on a null or
        /// unsuccessful response or a missing body, and reads only the result field, ignoring
        /// exception.
        /// </summary>
        private string GetApiToken()
        {
            // Set up
            RestClient pribeRelApirestClient = GetBasicRestClient(_endpoint, _timeout);
            RestRequest request = new RestRequest("token", Method.POST);
            request.AddHeader("Accept", "application/json");
            request.AddQueryParameter("apiKey", _apiKey);
            var response = pribeRelApirestClient.Execute<PribeRelApiToken>(request);
            // Unlike ExecuteRestRequest, this does not throw, and any completed 2xx reply counts
            // as success.
            if (response == null || !response.IsSuccessful)
            {
                return null;
            }
            return response.Data?.result;
        }

        private RestClient GetPribeRelApiRestClient()
        {
            string apiToken = GetApiToken();
            // A null or an empty token both stop construction here.
            if (string.IsNullOrEmpty(apiToken))
            {
                throw new InvalidOperationException("Unable to obtain an API token from the portal.");
            }
            RestClient pribeRelApirestClient = GetBasicRestClient(_endpoint, _timeout);
            // Attaches the token as a bearer Authorization header to every request sent through
            // this client.
            pribeRelApirestClient.Authenticator = new JwtAuthenticator(apiToken);
            return pribeRelApirestClient;
        }

        /// <summary>
        /// Sends the request's public properties as GET parameters. On any exception it returns an
        /// error response keyed by the request's ReferenceNumber, with the full exception text as
        /// the message.
        /// </summary>
        internal PribeRelStatusResponse GetPribeRelStatus(PribeRelStatusRequest statusRequest)
        {
            PribeRelStatusResponse result = null;
            string errorMessage = null;

            try
            {
                RestRequest request = new RestRequest("api/PaymentStatus", Method.GET);
                request.AddObject(statusRequest);
                result = ExecuteRestRequest<PribeRelStatusResponse>(request);
            }
            catch (Exception e)
            {
                errorMessage = e.ToString();
            }

            // Return or Error
            if (!string.IsNullOrWhiteSpace(errorMessage))
            {
                result = PribeRelStatusResponse.CreateErrorResponse(statusRequest.ReferenceNumber, errorMessage);
            }
            return result;
        }

        /// <summary>
        /// Same flow as CreatePendingPioneerPayment, but posts to api/CreateMultiplePayment; errors
        /// carry the request's RequestID.
        /// </summary>
        internal CreatePendingPaymentResponse CreatePendingPioneerMultiplePayment(CreatePendingPaymentRequest request)
        {
            CreatePendingPaymentResponse result = null;
            string errorMessage = null;

            try
            {
                RestRequest apiRequest = new RestRequest("api/CreateMultiplePayment", Method.POST);
                apiRequest.AddJsonBody(request);
                result = ExecuteRestRequest<CreatePendingPaymentResponse>(apiRequest);
            }
            catch (Exception e)
            {
                // e.ToString() includes the exception type, message and stack trace, so the whole
                // trace reaches the response Message. The non-200 text from ExecuteRestRequest
                // also ends up here.
                errorMessage = e.ToString();
            }

            // Return or Error
            if (!string.IsNullOrWhiteSpace(errorMessage))
            {
                result = CreatePendingPaymentResponse.CreateErrorResponse(request.RequestID, errorMessage);
            }

            return result;
        }

        /// <summary>
        /// Same flow, but posts to api/CreateEFilePayment.
        /// </summary>
        internal CreatePendingPaymentResponse CreatePendingPioneerEFilePayment(CreatePendingPaymentRequest request)
        {
            CreatePendingPaymentResponse result = null;
            string errorMessage = null;

            try
            {
                RestRequest apiRequest = new RestRequest("api/CreateEFilePayment", Method.POST);
                apiRequest.AddJsonBody(request);
                result = ExecuteRestRequest<CreatePendingPaymentResponse>(apiRequest);
            }
            catch (Exception e)
            {
                errorMessage = e.ToString();
            }

            // Return or Error
            if (!string.IsNullOrWhiteSpace(errorMessage))
            {
                result = CreatePendingPaymentResponse.CreateErrorResponse(request.RequestID, errorMessage);
            }
            return result;
        }

        /// <summary>
        /// Posts the whole request as JSON to api/CreatePayment. A non-200 status, an empty body or
        /// a transport exception becomes CreateErrorResponse with Success false; otherwise the
        /// deserialized reply is returned as it is.
        /// </summary>
        internal CreatePendingPaymentResponse CreatePendingPioneerPayment(CreatePendingPaymentRequest request)
        {
            CreatePendingPaymentResponse result = null;
            string errorMessage = null;

            try
            {
                RestRequest apiRequest = new RestRequest("api/CreatePayment", Method.POST);
                apiRequest.AddJsonBody(request);
                result = ExecuteRestRequest<CreatePendingPaymentResponse>(apiRequest);
            }
            catch (Exception e)
            {
                errorMessage = e.ToString();
            }

            // Return or Error
            if (!string.IsNullOrWhiteSpace(errorMessage))
            {
                result = CreatePendingPaymentResponse.CreateErrorResponse(request.RequestID, errorMessage);
            }
            return result;
        }

        /// <summary>
        /// Posts a status change; failures come back in the same error shape as GetPribeRelStatus.
        /// </summary>
        internal PribeRelStatusResponse UpdatePaymentStatus(PribeRelStatusRequest statusRequest)
        {
            PribeRelStatusResponse result = null;
            string errorMessage = null;

            try
            {
                RestRequest request = new RestRequest("api/UpdatePaymentStatus", Method.POST);
                // GetPribeRelStatus sends this same request type as query parameters, but this
                // call sends it as a JSON body.
                request.AddJsonBody(statusRequest);
                result = ExecuteRestRequest<PribeRelStatusResponse>(request);
            }
            catch (Exception e)
            {
                errorMessage = e.ToString();
            }

            // Return or Error
            if (!string.IsNullOrWhiteSpace(errorMessage))
            {
                result = PribeRelStatusResponse.CreateErrorResponse(statusRequest.ReferenceNumber, errorMessage);
            }
            return result;
        }
    }
}
