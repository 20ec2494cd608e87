// Stand-in for the four web services Universal Converter 3 talks to: error reporting (ASMX:
// SendErrorReport), feedback (SendFeedback), requests (PerformRequest) and currency
// conversion (Convert). It answers SOAP 1.1 on loopback with a plain HttpListener, keeps each report,
// feedback and request it receives as a file in the folder it is given and answers True, and
// converts amounts from its own table of rates. Not the real services.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml.Linq;

namespace UCServer
{
    public class Server
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";

        // Units of each currency to one US dollar (XAU, XPD: troy ounces).
        static readonly Dictionary<string, double> Rates = new Dictionary<string, double>
        {
            {"USD",1},{"CAD",1.36},{"CNY",7.2},{"EUR",0.92},{"HKD",7.8},{"JPY",150},{"KRW",1330},{"MXN",17},
            {"GBP",0.79},{"AFA",70000},{"ALL",95},{"ARS",350},{"AWG",1.79},{"AUD",1.52},{"BSD",1},{"BDT",110},
            {"BBD",2},{"BZD",2},{"BMD",1},{"BOB",6.91},{"BWP",13.6},{"BRL",4.95},{"BND",1.34},{"BGN",1.8},
            {"BIF",2850},{"KHR",4100},{"KYD",0.82},{"CLP",900},{"COP",3950},{"KMF",452},{"CRC",520},{"HRK",6.93},
            {"CUP",24},{"CYP",0.54},{"CZK",23},{"DKK",6.87},{"DJF",178},{"DOP",58},{"EGP",31},{"ECS",25000},
            {"EEK",14.4},{"FJD",2.25},{"GMD",67},{"GHC",120000},{"GIP",0.79},{"XAU",0.0005},{"GTQ",7.8},{"GNF",8600},
            {"GYD",209},{"HTG",132},{"HNL",24.7},{"HUF",360},{"ISK",138},{"INR",83},{"IDR",15600},{"IRR",42000},
            {"IQD",1310},{"ILS",3.7},{"JMD",155},{"JOD",0.71},{"KES",150},{"KWD",0.31},{"LVL",0.65},{"LBP",15000},
            {"LSL",18.7},{"LRD",190},{"LYD",4.8},{"LTL",3.18},{"MOP",8.05},{"MKD",56.7},{"MGF",22500},{"MWK",1690},
            {"MYR",4.7},{"MVR",15.4},{"MTL",0.39},{"MUR",45},{"MDL",17.7},{"MNT",3400},{"MAD",10},{"MZM",63900},
            {"NAD",18.7},{"NPR",133},{"ANG",1.79},{"NZD",1.64},{"NIO",36.6},{"NGN",900},{"NOK",10.5},{"OMR",0.385},
            {"PKR",280},{"XPD",0.001},
        };

        readonly HttpListener listener = new HttpListener();
        readonly string folder;
        int count;

        public Server(string prefix, string folder)
        {
            this.folder = folder;
            Directory.CreateDirectory(folder);
            listener.Prefixes.Add(prefix);
        }

        public void Start()
        {
            listener.Start();
            new Thread(() =>
            {
                while (listener.IsListening)
                {
                    HttpListenerContext context;
                    try { context = listener.GetContext(); } catch (Exception) { return; }
                    ThreadPool.QueueUserWorkItem(_ => Answer(context));
                }
            }) { IsBackground = true }.Start();
        }

        public void Stop() => listener.Close();

        void Answer(HttpListenerContext context)
        {
            string reply;
            int status = 200;
            try { reply = Envelope(Handle(XDocument.Load(context.Request.InputStream))); }
            catch (Exception ex)
            {
                status = 500;
                Console.WriteLine("Fault: {0}", ex.Message);
                reply = Envelope(new XElement(Soap + "Fault", new XElement("faultcode", "soap:Client"), new XElement("faultstring", ex.Message)));
            }
            byte[] bytes = Encoding.UTF8.GetBytes(reply);
            context.Response.StatusCode = status;
            context.Response.ContentType = "text/xml; charset=utf-8";
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
            context.Response.Close();
        }

        static string Envelope(XElement body) =>
            new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap), new XElement(Soap + "Body", body)).ToString();

        // The body's element names the operation; the answer is <op>Response/<op>Result in its namespace.
        XElement Handle(XDocument request)
        {
            XElement call = request.Root.Element(Soap + "Body").Elements().First();
            string op = call.Name.LocalName;
            XNamespace ns = call.Name.Namespace;
            object result;
            switch (op)
            {
                case "SendErrorReport":
                case "SendFeedback":
                case "PerformRequest":
                    // Each call is only written to disk and answered True; its contents are not
                    // checked or acted on.
                    string file = Path.Combine(folder, string.Format("{0}-{1:yyyyMMdd-HHmmss}-{2}.xml", op, DateTime.Now, Interlocked.Increment(ref count)));
                    File.WriteAllText(file, call.ToString());
                    Console.WriteLine("{0}: kept as {1}", op, file);
                    result = true;
                    break;
                case "Convert":
                    string from = Value(call, "from"), to = Value(call, "to");
                    double amount = double.Parse(Value(call, "amount"), CultureInfo.InvariantCulture);
                    if (!Rates.ContainsKey(from) || !Rates.ContainsKey(to))
                        throw new ArgumentException("Unknown currency: " + (Rates.ContainsKey(from) ? to : from));
                    // The answer comes only from the fixed table above, where both rates are per
                    // US dollar, so the amount goes through dollars: 100 EUR to GBP gives 100 /
                    // 0.92 * 0.79, about 85.87.
                    result = amount / Rates[from] * Rates[to];
                    Console.WriteLine("Convert {0} {1} to {2}: {3}", amount, from, to, result);
                    break;
                default:
                    throw new InvalidOperationException("Unknown operation: " + op);
            }
            return new XElement(ns + (op + "Response"), new XElement(ns + (op + "Result"), result));
        }

        static string Value(XElement call, string name) =>
            ((string)call.Elements().FirstOrDefault(e => e.Name.LocalName == name) ?? string.Empty).Trim();

        static void Main(string[] args)
        {
            string prefix = args.Length > 0 ? args[0] : "http://127.0.0.1:50731/";
            string folder = args.Length > 1 ? args[1] : "received";
            new Server(prefix, folder).Start();
            Console.WriteLine("UCServer answering on {0}, keeping what arrives in {1}", prefix, Path.GetFullPath(folder));
            Thread.Sleep(Timeout.Infinite);
        }
    }
}
