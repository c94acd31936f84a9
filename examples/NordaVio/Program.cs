// Example of 007_NordaVio against the payments API stand-in (stubs/PaymentsApi):
//   ZALMERO_API_URL=http://127.0.0.1:PORT mono NordaVio.Example.exe [ACTIVATION_CODE]
// activates this device with the code (the stand-in prints one per shop at start; without it,
// the credentials already in authenticateWithToken.json are used), creates a payment, lists the
// pending ones, accepts it and reads the shop's profile.
using Newtonsoft.Json.Linq;
using NordaVio;
using System;

namespace NordaVioExample
{
    class Program
    {
        static int Main(string[] args)
        {
            bool ok = true;
            if (args.Length > 0)
                ok &= Show("Activation", new Api().Authenticate(args[0], ""));
            var created = Payments.Create("PAYMENT", 150, "EUR", "", "", comment: "Example", idempotency: Guid.NewGuid().ToString());
            ok &= Show("Create", created);
            if (!created.Status)
                return 1;
            string id = (string)JObject.Parse(created.Response)["id"];
            ok &= Show("Pending", Payments.All("PENDING"));
            ok &= Show("Accept " + id, Payments.Update(id, "ACCEPT"));
            ok &= Show("Profile", Profile.Me());
            return ok ? 0 : 1;
        }

        static bool Show(string title, WallyMessageResponse result)
        {
            Console.WriteLine(title + ": " + (result.Status ? "OK" : "FAILED " + result.Error));
            Console.WriteLine("  " + result.Response);
            return result.Status;
        }
    }
}
