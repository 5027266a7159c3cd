/*
 * Checks how an HCS payment request is built from a CreatePendingPaymentRequest, and that a create
 * call to a gateway that gives no answer comes back as a failed result. Build goes straight to
 * HcsApiClient with fixed settings. Provider goes through PribeRelProvider with the same values
 * given as a sorted key list.
 */
using System.Collections.Generic;
using NorreDex;
using Xunit;

public class HcsRequestTests
{
    static PribeRelProvider Provider(string endpoint) => new PribeRelProvider(new SortedList<string, string>
    {
        ["~~Endpoint"] = endpoint, ["HCSGATEWAYURL"] = endpoint, ["TIMEOUT"] = "2",
        ["HCSUSERNAME"] = "web", ["HCSUSERNAME_EAST"] = "east-web", ["HCSPASSWORD"] = "pw",
        ["HCSENTITYID"] = "E1", ["HCSPAYMENTPARTNERID"] = "P1", ["HCSFILINGFEEPARTNERID"] = "F1",
        ["EMVUSERNAME"] = "emv", ["EMVPASSWORD"] = "emvpw"
    });

    static HcsPaymentRequest Build(CreatePendingPaymentRequest r)
    {
        var client = new HcsApiClient(new HcsApiSettings
        {
            HcsGatewayUrl = "http://127.0.0.1:9", HcsEntityId = "E1", HcsUsername = "web", HcsPassword = "pw",
            HcsPaymentPartnerId = "P1", HcsFilingFeePartnerId = "F1", EmvUsername = "emv", EmvPassword = "emvpw", Timeout = 2
        });
        return client.GetHcsPaymentRequest(r);
    }

    [Fact]
    public void WebCheckoutAddsTheFilingFeeLineAndImpliedDecimalTotals()
    {
        var h = Build(new CreatePendingPaymentRequest { RequestID = "R1", PaymentAmount = 12.5m, FilingFeeAmount = 3m, FilingFeeDescription = "Filing" });
        // Amounts are written as whole cents in strings: 12.5 + 3 = 15.50 gives "1550", and the
        // two lines, 12.50 and 3.00, give "1250" and "300".
        Assert.Equal("1550", h.TotalPaymentAmount);
        Assert.Equal("1250", h.LineItem1Amount);
        Assert.Equal("300", h.LineItem2Amount);
        Assert.Equal("F1", h.PartnerId2);
        Assert.Equal("E1", h.EntityID);
        Assert.Equal("web", h.Username);
    }

    [Fact]
    public void EmvCheckoutUsesTerminalCredentialsAndNoSecondLine()
    {
        var h = Build(new CreatePendingPaymentRequest { RequestID = "R2", PaymentAmount = 10m, FilingFeeAmount = 3m, UseEmv = true });
        // With UseEmv the filing fee is folded into the total (10 + 3 = 13.00, giving "1300") and
        // no second line is written. The EMV user name replaces the web one, and no entity ID is
        // set.
        Assert.Equal("1300", h.TotalPaymentAmount);
        Assert.Equal("emv", h.Username);
        Assert.Equal("P1", h.PartnerID);
        Assert.Null(h.EntityID);
        Assert.Null(h.LineItem2Amount);
    }

    [Fact]
    public void AnUnreachablePortalComesBackAsAnErrorResponse()
    {
        var result = Provider("http://127.0.0.1:9").CreatePendingPioneerPayment(new CreatePendingPaymentRequest { RequestID = "R3", PaymentAmount = 1m });
        Assert.False(result.Success);
        Assert.Equal("R3", result.RequestId);
        Assert.False(string.IsNullOrEmpty(result.Message));
    }
}
