// README's example of 011's card provider: the card host's part and no more. It makes
// PribeRelProvider from the host's settings list, pointed at the payment stand-in, and pays the
// amount given on the command line through IBMCreditCardProvider. The provider creates a pending
// payment, hands on its payer's page and reads the payment's status every 10 seconds until it is
// paid. The stand-in answers unpaid, so after the provider's first status read the example stops
// the wait, as the host's cancel does, and prints what the provider hands back.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Threading.Tasks;
using BMCreditCardInterface;
using NorreDex;

class Program
{
    static void Main(string[] args)
    {
        const string PaymentStandIn = "http://127.0.0.1:8730/payments";
        var provider = new PribeRelProvider(new SortedList<string, string>
        {
            ["~~Endpoint"] = PaymentStandIn, ["HCSGATEWAYURL"] = PaymentStandIn, ["PRIBERELAPIKEY"] = "key"
        });
        provider.GoToPaymentWebsite += url => Console.WriteLine("Payment page: " + url);
        IBMCreditCardProvider host = provider;
        var payment = Task.Run(() => host.PayCasesAndCalcFee(new PaySubmission
        {
            Pay = new Payment { PayAmount = double.Parse(args[0], CultureInfo.InvariantCulture) }
        }));
        if (!payment.Wait(15000)) host.CancelPaymentConfirmationWait();
        ReturnPaymentAndCalcFeeStatus status = payment.Result;
        Console.WriteLine($"Paid: {status.AuthorizationSuccess} ({status.ErrMsg})");
    }
}
