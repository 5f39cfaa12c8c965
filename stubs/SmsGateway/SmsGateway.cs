// Stand-in for the SMS gateway's SOAP service, which can't be reached from these machines. It
// answers the SOAP 1.1 SendMessage call that the EsendexSMS action's client sends, on 127.0.0.1 at
// the port given first on its command line: a call whose MessengerHeader lacks a username, password
// or account gets a SOAP fault; any other call is accepted, appended to the record file given second
// (one line a message: account, recipient, body, type, tab-separated, line breaks in the body as \n)
// and answered with a new message id. Usage: mono SmsGatewayStub.exe <port> <record-file>
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Linq;

static class SmsGateway
{
    static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
    static readonly XNamespace Api = "com.esendex.ems.soapinterface";

    static void Main(string[] args)
    {
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + args[0] + "/");
        listener.Start();
        Console.WriteLine("SMS gateway stand-in listening on 127.0.0.1:" + args[0]);
        while (true)
        {
            var context = listener.GetContext();
            string answer;
            int status = 200;
            try
            {
                answer = Answer(context.Request, args[1]);
            }
            catch (Exception ex)
            {
                status = 500;
                answer = Envelope(new XElement(Soap + "Fault",
                    new XElement("faultcode", "soap:Client"),
                    new XElement("faultstring", ex.Message)));
            }
            byte[] bytes = Encoding.UTF8.GetBytes(answer);
            context.Response.StatusCode = status;
            context.Response.ContentType = "text/xml; charset=utf-8";
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
            context.Response.Close();
        }
    }

    static string Answer(HttpListenerRequest request, string recordFile)
    {
        if ((request.Headers["SOAPAction"] ?? "").Trim('"') != "com.esendex.ems.soapinterface/SendMessage")
            throw new Exception("Only SendMessage is served here.");
        XDocument envelope;
        using (var reader = new StreamReader(request.InputStream, Encoding.UTF8))
            envelope = XDocument.Load(reader);
        var header = envelope.Descendants(Api + "MessengerHeader").FirstOrDefault();
        string[] login = new[] { "Username", "Password", "Account" }.Select(n => (string)header?.Element(Api + n) ?? "").ToArray();
        if (login.Any(string.IsNullOrEmpty))
            throw new Exception("Invalid login: username, password and account are required.");
        var call = envelope.Descendants(Api + "SendMessage").Single();
        string[] fields = { "recipient", "body", "type" };
        string record = string.Join("\t", new[] { login[2] }.Concat(fields.Select(n => ((string)call.Element(Api + n) ?? "").Replace("\n", "\\n"))));
        string id = Guid.NewGuid().ToString();
        lock (typeof(SmsGateway))
            File.AppendAllText(recordFile, record + Environment.NewLine);
        return Envelope(new XElement(Api + "SendMessageResponse", new XElement(Api + "SendMessageResult", id)));
    }

    static string Envelope(XElement body) =>
        new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap), new XElement(Soap + "Body", body)).ToString(SaveOptions.DisableFormatting);
}
