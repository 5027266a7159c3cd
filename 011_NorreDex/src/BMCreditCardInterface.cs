/*
 * Declares a card-provider interface and the plain data objects passed through it: case details
 * and a payment go in, and status objects come back. The three status classes share an Err flag
 * with ErrMsg, and the combined result inherits the payment fields and adds the calculated Amount.
 */
using System.Collections.Generic;

// The host's card-provider contract that PribeRelProvider implements: the cashier hands a
// submission of cases and a payment to the provider and reads back its status.
namespace BMCreditCardInterface
{
    public interface IBMCreditCardProvider
    {
        ReturnCalcFeeStatus CalcFee(List<CaseDetail> caseDetails);
        ReturnPaymentStatus PayCases(List<CaseDetail> caseDetails, Payment pay);
        /// <summary>
        /// Takes the same inputs as PayCases, bundled in one PaySubmission, and returns the fee
        /// Amount beside the payment status.
        /// </summary>
        ReturnPaymentAndCalcFeeStatus PayCasesAndCalcFee(PaySubmission paySubmit);
        void CancelPaymentConfirmationWait();
    }

    public class CaseDetail
    {
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string PaymentLocation { get; set; }
    }

    public class Payment
    {
        public string ReceiptNumber { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string AddressStreet { get; set; }
        public string AddressCity { get; set; }
        public string AddressState { get; set; }
        public string AddressZip { get; set; }
        public string Email { get; set; }
        public double PayAmount { get; set; }
    }

    public class PaySubmission
    {
        public List<CaseDetail> CaseDetails { get; set; }
        public Payment Pay { get; set; }
    }

    public class ReturnCalcFeeStatus
    {
        public bool Err { get; set; }
        public string ErrMsg { get; set; }
        public double Amount { get; set; }
    }

    public class ReturnPaymentStatus
    {
        public bool Err { get; set; }
        public string ErrMsg { get; set; }
        /// <summary>
        /// Separate from Err, so the authorization outcome is reported apart from the call's own
        /// error flag.
        /// </summary>
        public bool AuthorizationSuccess { get; set; }
        public string AuthorizationInvoice { get; set; }
        public string AuthorizationMessage { get; set; }
    }

    public class ReturnPaymentAndCalcFeeStatus : ReturnPaymentStatus
    {
        public double Amount { get; set; }
    }
}
