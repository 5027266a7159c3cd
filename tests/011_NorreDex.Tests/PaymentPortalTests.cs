/*
 * Drives PribeRelProvider against a local payment portal. It creates a pending payment and reads
 * its status, pays cases while a GoToPaymentWebsite handler plays the payer, runs a handler that
 * fails, and makes an HCS gateway call. Provider() points both the endpoint and the HCS gateway
 * URL at the same portal address.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Net;
using System.Threading;
using BMCreditCardInterface;
using NorreDex;
using Xunit;

// Runs against the payment stand-in of stubs/CourtWebServices on 127.0.0.1:8730 (.ci/run starts it).
public class PaymentPortalTests
{
    const string Portal = "http://127.0.0.1:8730/payments";

    static PribeRelProvider Provider() => new PribeRelProvider(new SortedList<string, string>
    {
        ["~~Endpoint"] = Portal, ["PRIBERELAPIKEY"] = "key", ["HCSGATEWAYURL"] = Portal, ["TIMEOUT"] = "5"
    });

    [Fact]
    public void APendingPaymentIsCreatedAndReadsAsUnpaid()
    {
        var created = Provider().CreatePendingPioneerPayment(new CreatePendingPaymentRequest { RequestID = "R10", PaymentAmount = 25m });
        Assert.True(created.Success, created.Message);
        Assert.Equal("R10", created.RequestId);

        var client = new PribeRelApiClient(new PribeRelApiSettings { Endpoint = Portal, ApiKey = "key", Timeout = 5 });
        // The status is read through a separate PribeRelApiClient, using the reference number that
        // creation returned, so the payment must be stored under that number.
        var status = client.GetPribeRelStatus(new PribeRelStatusRequest { ReferenceNumber = created.ReferenceNumber });
        Assert.True(status.Success);
        Assert.Equal("pending", status.PaymentStatus);
        Assert.Equal(25m, status.PaymentAmount);
    }

    [Fact]
    public void PayingCasesWaitsForThePayerAndReportsTheApproval()
    {
        var provider = Provider();
        // The handler acts as the payer. It takes the last path segment of the URL it is given as
        // the reference number (a URL ending in /ABC posts ReferenceNumber=ABC) and marks that
        // payment paid, so the provider's wait ends with an approval.
        provider.GoToPaymentWebsite += url =>
            new WebClient().UploadString(Portal + "/test/paid?ReferenceNumber=" + url.Substring(url.LastIndexOf('/') + 1), "");
        var result = provider.PayCasesAndCalcFee(new PaySubmission
        {
            CaseDetails = new List<CaseDetail> { new CaseDetail { LastName = "Doe", FirstName = "Jo" } },
            Pay = new Payment { ReceiptNumber = "77", PayAmount = 40 }
        });
        Assert.False(result.Err, result.ErrMsg);
        Assert.True(result.AuthorizationSuccess);
        Assert.Equal("APPROVED", result.AuthorizationMessage);
    }

    [Fact]
    public void APaymentPageThatFailsEndsTheWaitAndNoConfirmationFollows()
    {
        var provider = Provider();
        bool confirmed = false;
        provider.PaymentConfirmed += () => confirmed = true;
        provider.GoToPaymentWebsite += url =>
        {
            new WebClient().UploadString(Portal + "/test/paid?ReferenceNumber=" + url.Substring(url.LastIndexOf('/') + 1), "");
            // The payment is marked paid before the throw, so any status poll still running after
            // the failure would find it paid and raise PaymentConfirmed.
            throw new InvalidOperationException("The payment page could not be shown.");
        };
        var watch = Stopwatch.StartNew();
        var result = provider.PayCasesAndCalcFee(new PaySubmission
        {
            CaseDetails = new List<CaseDetail> { new CaseDetail { LastName = "Doe", FirstName = "Jo" } },
            Pay = new Payment { ReceiptNumber = "78", PayAmount = 40 }
        });
        Assert.True(result.Err);
        Assert.Contains("The payment page could not be shown.", result.ErrMsg);
        // Past the first status poll, which comes 10 seconds after the wait starts.
        Thread.Sleep((int)Math.Max(0, 12000 - watch.ElapsedMilliseconds));
        // The sleep above tops the time up to 12 seconds from the start of the call. If the call
        // took 3 seconds it sleeps 9, and Math.Max keeps the sleep at 0 once 12 seconds have
        // passed.
        Assert.False(confirmed);
    }

    [Fact]
    public void TheGatewayHandsBackATransactionForTheSameRequest()
    {
        var response = Provider().CreateHcsPayment(new CreatePendingPaymentRequest { RequestID = "R11", PaymentAmount = 5m });
        Assert.Equal("R11", response.RequestID);
        Assert.False(string.IsNullOrEmpty(response.TransactionID));
    }
}
