// Stand-in for the e-mail web service (primary and backup) that the report e-mails go through,
// which can't be had here. It answers the three SOAP 1.1 operations the Business layer's
// EmailWebService client calls (Send, SendAttachment, SendAttachment2, namespace
// http://tempuri.org/, document/literal wrapped) at http://127.0.0.1:<port>/EmailWebService.asmx.
// Instead of mailing, it writes each message to a new folder under --dir: message.txt (From, To,
// Subject, then the HTML body) and each attachment under its own name; then it replies "OK", or
// the error text when the message could not be written.
// Start: dotnet run --project stubs/EmailService -- --port 18081 --dir <folder>
using System.Net;
using System.Text;
using System.Xml.Linq;

int port = 18081;
string dir = "mail";
for (int i = 0; i + 1 < args.Length; i += 2)
{
    if (args[i] == "--port") port = int.Parse(args[i + 1]);
    else if (args[i] == "--dir") dir = args[i + 1];
}
Directory.CreateDirectory(dir);

XNamespace soap = "http://schemas.xmlsoap.org/soap/envelope/";
XNamespace tns = "http://tempuri.org/";
int count = 0;

var listener = new HttpListener();
listener.Prefixes.Add($"http://127.0.0.1:{port}/");
listener.Start();
Console.WriteLine($"EmailService listening on http://127.0.0.1:{port}/EmailWebService.asmx, writing to {Path.GetFullPath(dir)}");

while (true)
{
    HttpListenerContext context = listener.GetContext();
    int status = 200;
    XElement reply;
    try
    {
        XElement call = XDocument.Load(context.Request.InputStream).Root.Element(soap + "Body").Elements().First();
        string op = call.Name.LocalName;
        if (call.Name.Namespace != tns || (op != "Send" && op != "SendAttachment" && op != "SendAttachment2"))
            throw new InvalidOperationException("Unknown operation " + call.Name);
        string result = Save(call, op);
        reply = new XElement(tns + (op + "Response"), new XElement(tns + (op + "Result"), result));
    }
    catch (Exception ex)
    {
        status = 500;
        reply = new XElement(soap + "Fault", new XElement("faultcode", "soap:Client"), new XElement("faultstring", ex.Message));
    }
    byte[] bytes = Encoding.UTF8.GetBytes(new XDocument(new XElement(soap + "Envelope",
        new XAttribute(XNamespace.Xmlns + "soap", soap), new XElement(soap + "Body", reply))).ToString(SaveOptions.DisableFormatting));
    context.Response.StatusCode = status;
    context.Response.ContentType = "text/xml; charset=utf-8";
    context.Response.OutputStream.Write(bytes, 0, bytes.Length);
    context.Response.Close();
}

// Writes one message and its attachments to a folder of its own; returns "OK" or the error.
string Save(XElement call, string op)
{
    string Arg(string name) => (string)call.Element(tns + name) ?? "";
    try
    {
        string folder = Path.Combine(dir, $"{DateTime.Now:yyyyMMdd-HHmmss-fff}-{++count:D4}");
        Directory.CreateDirectory(folder);
        File.WriteAllText(Path.Combine(folder, "message.txt"),
            $"From: {Arg("from")}\nTo: {Arg("to")}\nSubject: {Arg("subject")}\nHtml: {Arg("isHtml")}\n\n{Arg("body")}");
        string[] suffixes = op == "SendAttachment" ? [""] : op == "SendAttachment2" ? ["", "1"] : [];
        foreach (string n in suffixes)
            File.WriteAllBytes(Path.Combine(folder, Path.GetFileName(Arg("fileName" + n))), Convert.FromBase64String(Arg("file" + n)));
        Console.WriteLine($"{op} to {Arg("to")}: {Arg("subject")} -> {folder}");
        return "OK";
    }
    catch (Exception ex)
    {
        return ex.Message;
    }
}
