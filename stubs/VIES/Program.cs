// Stands in for the EU VIES VAT number check service (checkVatService, SOAP 1.1, namespace
// urn:ec.europa.eu:taxud:vies:services:checkVat:types): answers checkVat on 127.0.0.1:<port>
// from its own register file. Usage: VIES.exe <port> [register file]
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml;

static class Program
{
    const string Soap = "http://schemas.xmlsoap.org/soap/envelope/", Ns = "urn:ec.europa.eu:taxud:vies:services:checkVat:types";
    static readonly Dictionary<string, string[]> Register = new Dictionary<string, string[]>();

    static void Main(string[] args)
    {
        var file = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "register.txt");
        foreach (var line in File.ReadAllLines(file).Where(l => l.Trim() != "" && !l.StartsWith("#")))
        {
            var f = line.Split('|');
            Register[f[0] + f[1]] = f;
        }
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + int.Parse(args[0]) + "/");
        listener.Start();
        Console.WriteLine("VIES stand-in listening on " + listener.Prefixes.First());
        while (true)
        {
            var ctx = listener.GetContext();
            string body;
            try { body = Answer(ctx.Request); ctx.Response.StatusCode = 200; }
            catch (Exception e) { body = Fault(e is XmlException ? "soap:Client" : "soap:Server", e.Message); ctx.Response.StatusCode = 500; }
            var bytes = Encoding.UTF8.GetBytes(body);
            ctx.Response.ContentType = "text/xml; charset=utf-8";
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }
    }

    static string Answer(HttpListenerRequest req)
    {
        if (req.HttpMethod != "POST") throw new XmlException("Only SOAP POST requests are served");
        var doc = new XmlDocument();
        doc.Load(req.InputStream);
        var ns = new XmlNamespaceManager(doc.NameTable);
        ns.AddNamespace("s", Soap);
        ns.AddNamespace("v", Ns);
        var op = doc.SelectSingleNode("/s:Envelope/s:Body/v:*", ns);
        if (op == null || op.LocalName != "checkVat") throw new XmlException("No checkVat request in the SOAP body");
        Func<string, string> get = n => (op.SelectSingleNode("v:" + n, ns)?.InnerText ?? "").Trim();
        string cc = get("countryCode"), number = get("vatNumber");
        if (!Regex.IsMatch(cc, "^[A-Z]{2}$") || !Regex.IsMatch(number, @"^[0-9A-Za-z+*.]{2,12}$")) throw new Exception("INVALID_INPUT");
        string[] t;
        // Unlike the real service, valid here only means the upper-cased number has a line in the
        // register file.
        var valid = Register.TryGetValue(cc + number.ToUpperInvariant(), out t);
        var sb = new StringBuilder();
        using (var w = XmlWriter.Create(sb, new XmlWriterSettings { OmitXmlDeclaration = true }))
        {
            w.WriteStartElement("soap", "Envelope", Soap);
            w.WriteStartElement("Body", Soap);
            w.WriteStartElement("checkVatResponse", Ns);
            w.WriteElementString("countryCode", Ns, cc);
            w.WriteElementString("vatNumber", Ns, number);
            w.WriteElementString("requestDate", Ns, DateTime.Now.ToString("yyyy-MM-ddzzz"));
            w.WriteElementString("valid", Ns, valid ? "true" : "false");
            w.WriteElementString("name", Ns, valid ? t[2] : "---");
            w.WriteElementString("address", Ns, valid ? t[3] + "\n" + t[4] + " " + t[5] : "---");
        }
        return sb.ToString();
    }

    static string Fault(string code, string text) =>
        "<soap:Envelope xmlns:soap=\"" + Soap + "\"><soap:Body><soap:Fault><faultcode>" + code + "</faultcode><faultstring>" +
        System.Security.SecurityElement.Escape(text) + "</faultstring></soap:Fault></soap:Body></soap:Envelope>";
}
