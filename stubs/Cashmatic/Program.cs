// Stand-in for the Cashmatic cash machine that 003_RalnoRex's clsApiCashmatic drives over its
// HTTP API (the machine is not to be had here). A small HTTP server on 127.0.0.1; every answer is
// {"code":0,...} unless told otherwise, and every call but the login needs "Bearer TOKEN".
//   POST /api/user/Login              {username,password} -> data.token
//   POST /api/transaction/StartPayment {amount (cents)} -> code 0, or 1 while a payment runs
//   POST /api/transaction/CancelPayment  ends the running payment, giving back what was inserted
//   POST /api/device/ActiveTransaction   data: the last payment (id 0 before the first):
//                                        requested, inserted, dispensed, notDispensed, status
//   POST /api/device/AllLevels           data: per denomination its pieces in the recycler
//                                        (routing "recycle", up to maxLevel) and in the cashbox
//   POST /api/door/Open, /api/utility/Reboot
//   POST /insert?value=CENTS             the customer puts in a coin or note: once the payment
//                                        is covered the change is paid out of the recycler
// Usage: mono Cashmatic.exe PORT   (prints "listening" once it serves)
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Web.Script.Serialization;

static class Program
{
    const int MaxLevel = 50;
    static readonly int[] Values = { 1, 2, 5, 10, 20, 50, 100, 200, 500, 1000, 2000, 5000, 10000, 20000, 50000 };
    static readonly Dictionary<int, int> Recycler = Values.ToDictionary(v => v, v => 0), Cashbox = Values.ToDictionary(v => v, v => 0);
    static readonly HashSet<string> Tokens = new HashSet<string>();
    static Dictionary<string, object> Payment = new Dictionary<string, object> { { "id", 0 } };

    static void Main(string[] args)
    {
        JavaScriptSerializer json = new JavaScriptSerializer();
        HttpListener listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + args[0] + "/");
        listener.Start();
        Console.WriteLine("listening");
        while (true)
        {
            HttpListenerContext context = listener.GetContext();
            try { Answer(context, json); }
            catch (Exception e) { Console.WriteLine(e.Message); }   // e.g. a POST without a body, which the listener has answered 411
        }
    }

    static void Answer(HttpListenerContext context, JavaScriptSerializer json)
    {
        string text = new StreamReader(context.Request.InputStream, Encoding.UTF8).ReadToEnd();
        var request = text.Trim().StartsWith("{") ? json.Deserialize<Dictionary<string, object>>(text) : new Dictionary<string, object>();
        string path = context.Request.Url.AbsolutePath, auth = context.Request.Headers["Authorization"] ?? "";
        var answer = new Dictionary<string, object> { { "code", 0 }, { "message", "OK" } };
        if (path == "/api/user/Login")
        {
            if (string.IsNullOrEmpty(request["username"] as string) || string.IsNullOrEmpty(request["password"] as string)) answer["code"] = 401;
            else { string token = Guid.NewGuid().ToString("N"); Tokens.Add(token); answer["data"] = new Dictionary<string, object> { { "token", token }, { "refreshToken", token }, { "type", 0 } }; }
        }
        else if (path == "/insert") Insert(int.Parse(context.Request.QueryString["value"]));
        else if (!auth.StartsWith("Bearer ") || !Tokens.Contains(auth.Substring(7))) answer["code"] = 401;
        else if (path == "/api/transaction/StartPayment")
        {
            if ((string)Payment.GetValueOrDefault("status") == "running") answer["code"] = 1;
            else Payment = new Dictionary<string, object> { { "id", (int)Payment["id"] + 1 }, { "operation", "payment" }, { "requested", Convert.ToInt32(request["amount"]) },
                { "inserted", 0 }, { "dispensed", 0 }, { "notDispensed", 0 }, { "currency", "EUR" }, { "status", "running" } };
        }
        else if (path == "/api/transaction/CancelPayment")
        {
            if ((string)Payment.GetValueOrDefault("status") == "running") { Payment["status"] = "cancelled"; PayOut((int)Payment["inserted"]); }
        }
        else if (path == "/api/device/ActiveTransaction") answer["data"] = Payment;
        else if (path == "/api/device/AllLevels")
            answer["data"] = Values.Select(v => Level(v, Recycler[v], "recycle")).Concat(Values.Select(v => Level(v, Cashbox[v], "cashbox"))).ToArray();
        else if (path != "/api/door/Open" && path != "/api/utility/Reboot") { answer["code"] = 404; context.Response.StatusCode = 404; }
        byte[] body = Encoding.UTF8.GetBytes(json.Serialize(answer));
        context.Response.ContentType = "application/json";
        context.Response.ContentLength64 = body.Length;
        context.Response.OutputStream.Write(body, 0, body.Length);
        context.Response.Close();
    }

    static Dictionary<string, object> Level(int value, int level, string routing)
    {
        return new Dictionary<string, object> { { "value", value }, { "currency", "EUR" }, { "level", level }, { "floatLevel", 0 },
            { "maxLevel", routing == "recycle" ? MaxLevel : 0 }, { "type", value < 500 ? "coin" : "note" }, { "routing", routing } };
    }

    static void Insert(int value)
    {
        if (Recycler[value] < MaxLevel) Recycler[value]++; else Cashbox[value]++;
        if ((string)Payment.GetValueOrDefault("status") != "running") return;
        Payment["inserted"] = (int)Payment["inserted"] + value;
        int change = (int)Payment["inserted"] - (int)Payment["requested"];
        if (change < 0) return;
        Payment["status"] = "end";
        PayOut(change);
    }

    // Pays out the largest pieces first; what the recycler cannot give stays notDispensed.
    static void PayOut(int amount)
    {
        foreach (int v in Values.Reverse())
            while (amount >= v && Recycler[v] > 0) { Recycler[v]--; amount -= v; Payment["dispensed"] = (int)Payment["dispensed"] + v; }
        Payment["notDispensed"] = amount;
    }

    static object GetValueOrDefault(this Dictionary<string, object> d, string key)
    {
        object value;
        return d.TryGetValue(key, out value) ? value : null;
    }
}
