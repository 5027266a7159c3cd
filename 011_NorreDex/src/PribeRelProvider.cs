/*
 * Connects the card-provider interface to two payment API clients, reading its configuration once
 * from a settings list and building a fresh client for each call. The two pending-payment wrappers
 * turn client exceptions into error responses, while CreateHcsPayment lets them propagate.
 * PayCasesAndCalcFee creates a pending payment and starts a background task that polls its status
 * every ten seconds. It then raises GoToPaymentWebsite with the payer URL and blocks until the
 * poll returns. The caller and the poll share the _confirmationWaitCancel flag and a
 * CancellationTokenSource, and CancelPaymentConfirmationWait ends a wait through that flag.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.Remoting.Channels;
using System.Runtime.Serialization.Json;
using System.Threading;
using System.Threading.Tasks;
using BMCreditCardInterface;

namespace NorreDex {
    public class PribeRelProvider : IBMCreditCardProvider, IDisposable  {

        #region Settings constants
        /// <summary>
        /// These names are looked up in the settings list. GetSettingForPaymentLocation also uses
        /// them as the base of location-specific keys in the form NAME_LOCATION, in upper case.
        /// </summary>
        private const string _PRIBERELAPIKEY = "PRIBERELAPIKEY";
        private const string _HCSGATEWAYURL = "HCSGATEWAYURL";
        private const string _HCSSWIPEURL = "HCSSWIPEURL";
        private const string _HCSWEBURL = "HCSWEBURL";
        private const string _HCSENTITYID = "HCSENTITYID";
        private const string _HCSUSERNAME = "HCSUSERNAME";
        private const string _HCSPASSWORD = "HCSPASSWORD";
        private const string _HCSPAYMENTPARTNERID = "HCSPAYMENTPARTNERID";
        private const string _HCSFILINGFEEPARTNERID = "HCSFILINGFEEPARTNERID";
        private const string _CONFIRMATIONPOSTURL = "CONFIRMATIONPOSTURL";
        /// <summary>
        /// The value is parsed as an int, and a missing, non-numeric or non-positive value becomes
        /// 30.
        /// </summary>
        private const string _TIMEOUT = "TIMEOUT";
        private const string _EMVUSERNAME = "EMVUSERNAME";
        private const string _EMVPASSWORD = "EMVPASSWORD";

        #endregion

        #region Private Instance Fields

        private readonly int _timeout;
        /// <summary>
        /// The caller's list is held by reference, so location lookups made after construction see
        /// any later changes to it.
        /// </summary>
        private readonly SortedList<string, string> _settings;
        private readonly string _hcsGatewayUrl;
        private readonly string _hcsSwipeUrl;
        private readonly string _hcsWebUrl;
        private readonly string _hcsEntityId;
        private readonly string _hcsUsername;
        private readonly string _hcsPassword;
        private readonly string _hcsPaymentPartnerId;
        private readonly string _hcsFilingFeePartnerId;
        private readonly string _confirmationPostUrl;
        private readonly string _emvUsername;
        private readonly string _emvPassword;
        #endregion


        private readonly string _endpoint = string.Empty;
        private readonly string _ppApiKey = string.Empty;

        private bool disposedValue;
        /// <summary>
        /// The caller thread and the poll task both use this flag. CancelPaymentConfirmationWait or
        /// a failing GoToPaymentWebsite handler sets it to true, and each PayCasesAndCalcFee resets
        /// it to false before polling starts.
        /// </summary>
        private bool _confirmationWaitCancel = false;

        #region Construction and Destruction
        public PribeRelProvider(SortedList<string, string> settings) {  
            _settings = settings;
            // The indexer throws KeyNotFoundException when "~~Endpoint" is absent, so that key is
            // required. Every other key is read with TryGetValue and is left null when missing.
            _endpoint = settings["~~Endpoint"];
            settings.TryGetValue(_PRIBERELAPIKEY, out string pribeRelApiKey);
            settings.TryGetValue(_HCSGATEWAYURL, out string hcsGatewayUrl);
            settings.TryGetValue(_HCSSWIPEURL, out string hcsSwipeUrl);
            settings.TryGetValue(_HCSWEBURL, out string hcsWebUrl);
            settings.TryGetValue(_HCSENTITYID, out string hcsEntityId);
            settings.TryGetValue(_HCSUSERNAME, out string hcsUsername);
            settings.TryGetValue(_HCSPASSWORD, out string hcsPassword);
            settings.TryGetValue(_HCSPAYMENTPARTNERID, out string hcsPaymentPartnerId);
            settings.TryGetValue(_HCSFILINGFEEPARTNERID, out string hcsFilingFeePartnerId);
            settings.TryGetValue(_CONFIRMATIONPOSTURL, out string confirmationPostUrl);
            settings.TryGetValue(_TIMEOUT, out string timeoutString);
            // TryParse writes 0 on failure, including for a null string. For example, "abc" gives
            // 0 and then 30, "-5" gives 30, and "45" stays 45.
            int.TryParse(timeoutString, out _timeout);
            if (_timeout <= 0) _timeout = 30;
            settings.TryGetValue(_EMVUSERNAME, out string emvUsername);
            settings.TryGetValue(_EMVPASSWORD, out string emvPassword);
            _ppApiKey = pribeRelApiKey;
            _hcsGatewayUrl = hcsGatewayUrl;
            _hcsSwipeUrl = hcsSwipeUrl;
            _hcsWebUrl = hcsWebUrl;
            _hcsUsername = hcsUsername;
            _hcsPassword = hcsPassword;
            _hcsEntityId = hcsEntityId;
            _hcsPaymentPartnerId = hcsPaymentPartnerId;
            _hcsFilingFeePartnerId = hcsFilingFeePartnerId;
            _confirmationPostUrl = confirmationPostUrl;
            _emvUsername = emvUsername;
            _emvPassword = emvPassword;
        }


        #region IDisposable Support
        // To detect redundant calls
        protected virtual void Dispose(bool disposing) {
            // Only the flag is set and nothing is released, so repeated calls do nothing further.
            if (!disposedValue) {
                disposedValue = true;
            }
        }

        public void Dispose() {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
        #endregion
        #endregion

        #region private helper methods to create API client classes
        /// <summary>
        /// Each call builds a new client from the endpoint, API key and timeout read by the
        /// constructor.
        /// </summary>
        private PribeRelApiClient GetPribeRelApiClient() {
            return new PribeRelApiClient(new PribeRelApiSettings {
                Endpoint = _endpoint,
                ApiKey = _ppApiKey,
                Timeout = _timeout
            });
        }

        /// <summary>
        /// A location-specific key is tried first, then the base key. For example, ("HCSUSERNAME",
        /// "east") reads "HCSUSERNAME_EAST" and falls back to "HCSUSERNAME" if that value is
        /// missing or blank. A blank settingName gives null, and a blank base value is returned
        /// unchanged.
        /// </summary>
        private string GetSettingForPaymentLocation(string settingName, string paymentLocation) {
            string val = null;
            if (!string.IsNullOrWhiteSpace(settingName)) {
                if (!string.IsNullOrWhiteSpace(paymentLocation)) {
                    _settings.TryGetValue($"{settingName.ToUpper()}_{paymentLocation.ToUpper()}", out string locationValue);
                    val = locationValue;
                }
                if (string.IsNullOrWhiteSpace(val)) {
                    _settings.TryGetValue(settingName.ToUpper(), out string defValue);
                    val = defValue;
                }
            }
            return val;
        }

        private HcsApiClient GetHcsApiClient(string paymentLocation) {
            string hcsEntityId = GetSettingForPaymentLocation(_HCSENTITYID, paymentLocation);
            string hcsUsername = GetSettingForPaymentLocation(_HCSUSERNAME, paymentLocation);
            string hcsPassword = GetSettingForPaymentLocation(_HCSPASSWORD, paymentLocation);
            string hcsPaymentPartnerId = GetSettingForPaymentLocation(_HCSPAYMENTPARTNERID, paymentLocation);
            // check location specific EMV settings
            string emvUsername = GetSettingForPaymentLocation(_EMVUSERNAME, paymentLocation);
            string emvPassword = GetSettingForPaymentLocation(_EMVPASSWORD, paymentLocation);
            // check location specific Filing Fee settings
            string hcsFilingFeePartnerId = GetSettingForPaymentLocation(_HCSFILINGFEEPARTNERID, paymentLocation);
            
            // The fields read by the constructor are used only when the lookup returns null, and a
            // whitespace value passes through as is. The gateway, swipe, web and confirmation URLs
            // are never location-specific.
            return new HcsApiClient(new HcsApiSettings {
                HcsEntityId = hcsEntityId ?? _hcsEntityId,
                HcsFilingFeePartnerId = hcsFilingFeePartnerId ?? _hcsFilingFeePartnerId,
                HcsGatewayUrl = _hcsGatewayUrl,
                HcsPassword = hcsPassword ?? _hcsPassword,
                HcsPaymentPartnerId = hcsPaymentPartnerId ?? _hcsPaymentPartnerId,
                HcsSwipeUrl = _hcsSwipeUrl,
                HcsUsername = hcsUsername ?? _hcsUsername,
                HcsWebUrl = _hcsWebUrl,
                ConfirmationPostUrl = _confirmationPostUrl,
                Timeout = _timeout,
                EmvUsername = emvUsername ?? _emvUsername,
                EmvPassword = emvPassword ?? _emvPassword
            });
        }
        #endregion

        #region API Client Method Calls wrapped in required provider interface

        /// <summary>
        /// Any exception from the client is replaced by an error response carrying
        /// request.RequestID and the full exception text.
        /// </summary>
        public CreatePendingPaymentResponse CreatePendingPioneerPayment(CreatePendingPaymentRequest request) {
            CreatePendingPaymentResponse result = null;
            string innerException = null;
            try {
                result = GetPribeRelApiClient().CreatePendingPioneerPayment(request);
            }
            catch (Exception ex) {
                innerException = ex.ToString();
            }
            // Without an exception, the client's own result is returned unchanged, even if it is
            // null.
            if (!string.IsNullOrWhiteSpace(innerException))
                result = CreatePendingPaymentResponse.CreateErrorResponse(request.RequestID, innerException);
            return result;
        }

        /// <summary>
        /// This uses the same error-wrapping pattern as the single-payment call, against the
        /// multiple-payment client method.
        /// </summary>
        public CreatePendingPaymentResponse CreatePendingPioneerMultiplePayment(CreatePendingPaymentRequest request) {
            CreatePendingPaymentResponse result = null;
            string innerException = null;
            try {
                result = GetPribeRelApiClient().CreatePendingPioneerMultiplePayment(request);
            }
            catch (Exception ex) {
                innerException = ex.ToString();
            }
            if (!string.IsNullOrWhiteSpace(innerException))
                result = CreatePendingPaymentResponse.CreateErrorResponse(request.RequestID, innerException);
            return result;
        }

        /// <summary>
        /// Unlike the two wrappers above, exceptions from the client propagate to the caller. The
        /// client is chosen by the request's PaymentLocation, and that client both builds the
        /// request and generates the result.
        /// </summary>
        public HcsPaymentResponse CreateHcsPayment(CreatePendingPaymentRequest pendingPaymentRequest ) {
            if (pendingPaymentRequest == null)
                throw new ArgumentNullException("pendingPaymentRequest");
            var hcsClient = GetHcsApiClient(pendingPaymentRequest.PaymentLocation);
            var hcsRequest = hcsClient.GetHcsPaymentRequest(pendingPaymentRequest);
            return hcsClient.GenerateTID(hcsRequest);
        }

        #endregion

        #region IBMCCProvider methods



        /// <summary>
        /// Fee calculation is only available through PayCasesAndCalcFee.
        /// </summary>
        public ReturnCalcFeeStatus CalcFee(List<CaseDetail> caseDetails) {
            throw new NotSupportedException();
        }

        public ReturnPaymentStatus PayCases(List<CaseDetail> caseDetails, Payment pay) {
            throw new NotSupportedException();
        }

        /// <summary>
        /// The poll checks the flag before and after each ten-second sleep, so it can take up to
        /// about ten seconds for the wait to end.
        /// </summary>
        public void CancelPaymentConfirmationWait() {
            _confirmationWaitCancel = true; 
        }

        public ReturnPaymentAndCalcFeeStatus PayCasesAndCalcFee(PaySubmission paySubmit) {
            ReturnPaymentAndCalcFeeStatus response = new ReturnPaymentAndCalcFeeStatus();
            string innerException = null;
            try {
                // A receipt number that is not numeric leaves TransactionID at 0.
                int.TryParse(paySubmit.Pay.ReceiptNumber, out int transactionID);
                CaseDetail firstCase = paySubmit.CaseDetails?.FirstOrDefault();
                // string.Join treats null items as empty. A first case of Smith/John gives "Smith,
                // John", and no cases give ", ".
                var name = string.Join(", ", new string[] { firstCase?.LastName, firstCase?.FirstName });
                // For example, receipt "1234" gives "1234 - Smith, John".
                var invoice = $"{paySubmit.Pay.ReceiptNumber} - {name}";

                // Only the first case's location is used to select location-specific settings.
                string paymentLocation = paySubmit.CaseDetails?.FirstOrDefault()?.PaymentLocation;

                var paymentRequest = new CreatePendingPaymentRequest {
                    PayerFirstName = paySubmit.Pay.FirstName,
                    PayerLastName = paySubmit.Pay.LastName,
                    PayerAddress1 = paySubmit.Pay.AddressStreet,
                    PayerCity = paySubmit.Pay.AddressCity,
                    PayerState = paySubmit.Pay.AddressState,
                    PayerZip = paySubmit.Pay.AddressZip,
                    EmailAddress = paySubmit.Pay.Email,
                    PaymentAmount = (decimal)paySubmit.Pay.PayAmount,
                    PaymentDescription = "Benchmark Transaction",
                    PaymentDetail = invoice,
                    TransactionID = transactionID,
                    PaymentDate = DateTime.Now,
                    UseEmv = true,
                    PaymentLocation = paymentLocation
                };

                var ppApiClient = GetPribeRelApiClient();
                var pendingPaymentResponse = ppApiClient.CreatePendingPioneerPayment(paymentRequest);

                // Success must be exactly true. A null response or a false result records the
                // response message, or the fixed text when there is none, as the error.
                if (pendingPaymentResponse?.Success == true) {
                    var endUserPaymentUrl = pendingPaymentResponse.SwipeUrl;

                    using (CancellationTokenSource cancelSource = new CancellationTokenSource()) {
                        var cancelToken = cancelSource.Token;
                        // The reset happens before the task starts, so a cancel left over from an
                        // earlier wait cannot end this one at once.
                        _confirmationWaitCancel = false;
                        // The poll starts before the payer page opens, so the confirmation wait is
                        // already running while the handler shows the URL. If the handler throws,
                        // the wait is cancelled and the task ends before the outer catch reports it.
                        Task<ReturnPaymentAndCalcFeeStatus> paymentConfirmationTask = Task<ReturnPaymentAndCalcFeeStatus>.Factory.StartNew(() =>
                          PayCasesAndCalcFeeWork(ppApiClient, pendingPaymentResponse, cancelSource, cancelToken), cancelToken);
                        try {
                            // The handler receives the swipe URL from the pending response. With
                            // no subscriber, nothing is invoked and the poll still runs.
                            GoToPaymentWebsite?.Invoke(endUserPaymentUrl);
                        }
                        catch {
                            _confirmationWaitCancel = true;
                            cancelSource.Cancel();
                            // Any AggregateException from the task is swallowed, so the following
                            // throw rethrows the handler's own exception.
                            try { paymentConfirmationTask.Wait(); } catch (AggregateException) { }
                            throw;
                        }
                        try {
                            // This blocks the calling thread until the poll returns. A poll that
                            // ends by cancelling its token from inside still returns a result with
                            // Err set, and that result is read here.
                            paymentConfirmationTask.Wait();
                            response = paymentConfirmationTask.Result;
                        }
                        catch (AggregateException ex) {
                            innerException = ex.ToString();
                        }
                    }
                }
                else
                    innerException = pendingPaymentResponse?.Message ?? "Unable to create pending Pioneer Payment record.";
            }
            catch (Exception ex) {
                innerException = ex.ToString();
            }
            // Err and ErrMsg are set only when this method collected error text. Otherwise the
            // poll's response, including its own error fields, is returned.
            if (!string.IsNullOrWhiteSpace(innerException)) {
                response.Err = true;
                response.ErrMsg = innerException;
            }
            return response;
        }

        /// <summary>
        /// The loop repeats until the token is cancelled or a confirmed status arrives. The shared
        /// flag is turned into a token cancel so the end-of-method message applies.
        /// </summary>
        private ReturnPaymentAndCalcFeeStatus PayCasesAndCalcFeeWork(PribeRelApiClient ppApiClient, CreatePendingPaymentResponse pendingPaymentResponse,
                                                CancellationTokenSource cancelTokenSource, CancellationToken cancelToken) {
            ReturnPaymentAndCalcFeeStatus response = new ReturnPaymentAndCalcFeeStatus();
            string innerException = null;
            bool confirmed = false;
            while (!(cancelToken.IsCancellationRequested || confirmed)) {
                if (_confirmationWaitCancel) {
                    cancelTokenSource.Cancel();
                    break;
                }
                try {
                    // The poll interval is fixed at ten seconds and does not use the configured
                    // timeout.
                    Thread.Sleep(10000);
                    if (this._confirmationWaitCancel) {
                        cancelTokenSource.Cancel();
                        break;
                    }
                    var pendingPaymentStatusRequest = new PribeRelStatusRequest {
                        ReferenceNumber = pendingPaymentResponse.ReferenceNumber,
                    }; 
                    var pendingPaymentStatusResponse = ppApiClient.GetPribeRelStatus(pendingPaymentStatusRequest);
                    // A status is treated as confirmed when the call succeeded, a confirmation
                    // number is present, and the status is not "pending" in any letter case. For
                    // example, "Declined" with a confirmation number ends the loop with
                    // AuthorizationSuccess false and the message "Declined".
                    if (pendingPaymentStatusResponse?.Success == true &&
                        !string.IsNullOrWhiteSpace(pendingPaymentStatusResponse.ConfirmationNumber) &&
                        !string.Equals(pendingPaymentStatusResponse.PaymentStatus, "pending",
                            StringComparison.CurrentCultureIgnoreCase))
                        confirmed = true;

                    // when confirmed,
                    if (confirmed) {
                        response.AuthorizationSuccess = false;
                        response.AuthorizationInvoice = pendingPaymentStatusResponse.PaymentStatus;
                        response.AuthorizationMessage = pendingPaymentStatusResponse.PaymentStatus;
                        // Only "postable", compared without regard to case, counts as approved.
                        // Amount is then set from ConvenienceFee, the status update is sent with
                        // the same reference number, and PaymentConfirmed is raised on the poll
                        // task's thread.
                        if (string.Equals(pendingPaymentStatusResponse.PaymentStatus, "postable",
                            StringComparison.CurrentCultureIgnoreCase)) {
                            response.Amount = (double)pendingPaymentStatusResponse.ConvenienceFee;
                            response.AuthorizationSuccess = true;
                            response.AuthorizationInvoice = "APPROVED";
                            response.AuthorizationMessage = "APPROVED";
                            ppApiClient.UpdatePaymentStatus(pendingPaymentStatusRequest);
                            PaymentConfirmed?.Invoke();
                        }
                    }
                }
                catch (Exception ex) {
                    // An exception from the status call, the update or a PaymentConfirmed handler
                    // cancels the token and ends the loop. Its text then takes precedence over the
                    // abort message.
                    cancelTokenSource.Cancel();
                    innerException = ex.ToString();
                }
            }

            // A cancel with no exception text, whether from the flag or from a failing
            // GoToPaymentWebsite handler, reports the user-abort message.
            if (cancelToken.IsCancellationRequested && string.IsNullOrWhiteSpace(innerException))
                innerException = "User aborted wait for payment confirmation.";

            if (!string.IsNullOrWhiteSpace(innerException)) {
                response.Err = true;
                response.ErrMsg = innerException;
            }
            return response;
        }

        public delegate void GoToPaymentWebsiteEventHandler(string url);
        /// <summary>
        /// This event is raised on the calling thread after the poll task has been started, with
        /// the payer URL from the pending-payment response.
        /// </summary>
        public event GoToPaymentWebsiteEventHandler GoToPaymentWebsite;

        public delegate void PaymentConfirmedEventHandler();

        /// <summary>
        /// This event is raised from the background poll task, after the status update for a
        /// "postable" payment.
        /// </summary>
        public event PaymentConfirmedEventHandler PaymentConfirmed;

        #endregion

    }

}
