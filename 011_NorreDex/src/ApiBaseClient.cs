/*
 * Shared plumbing for the REST clients. Derived classes assign _restClient in their constructors
 * and then call ExecuteRestRequest, which turns any non-200 reply or empty body into an exception.
 */
using System;
using RestSharp;
using System.Net;

namespace NorreDex
{
    class ApiBaseClient
    {
        protected RestClient _restClient;
        protected RestClient GetBasicRestClient(string endpoint, int timeout)
        {
            RestClient pribeRelApirestClient = new RestClient(endpoint);
            // Timeout is taken in seconds and stored in milliseconds, so 30 becomes 30000.
            pribeRelApirestClient.Timeout = timeout * 1000;
            return pribeRelApirestClient;
        }

        protected T ExecuteRestRequest<T>(IRestRequest request) where T : new()
        {
            T output = default(T);
            IRestResponse<T> apiResponse = _restClient.Execute<T>(request);

            // Only exactly 200 passes, so other 2xx codes such as 201 or 204 also throw.
            if (apiResponse.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception($"{apiResponse.StatusDescription}{Environment.NewLine}" +
                    $"{apiResponse.ErrorMessage}{Environment.NewLine}{apiResponse.Content}");
            }

            T apiData = apiResponse.Data;
            if (apiData == null)
            {
                throw new Exception("No response");
            }

            output = apiData;
            return output;
        }
    }
}
