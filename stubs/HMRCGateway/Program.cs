// Stand-in for the HMRC tax gateway (its GovTalk transaction engine), which can't be had here.
// Takes the GovTalk messages that VAT Filer posts for VAT returns (HMRC-VAT-DEC) and EC Sales Lists
// (HMCE-ECSL-ORG-V101): submit (request/submit), poll (poll) and delete (request/delete), on any
// path. A submit is checked (SenderID/Value against users.txt beside the exe, the Body's IRmark),
// kept in memory under a CorrelationID it issues and acknowledged; the poll answers the response
// or the error; delete forgets the submission. Writes no files.
// Usage: mono HMRCGateway.exe <port>   (listens on http://127.0.0.1:<port>/)
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Security;
using System.Security.Cryptography;
using System.Security.Cryptography.Xml;
using System.Text;
using System.Xml;

static class Gateway
{
    const string Env = "http://www.govtalk.gov.uk/CM/envelope", Vat = "HMRC-VAT-DEC", Ecsl = "HMCE-ECSL-ORG-V101";
    static Dictionary<string, string> users;
    // CorrelationID -> class, qualifier, GovTalkErrors and Body of the poll reply.
    static readonly Dictionary<string, string[]> kept = new Dictionary<string, string[]>();
    static int declarations;
    static string endPoint;

    static void Main(string[] args)
    {
        users = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "users.txt"))
            .Where(l => l.Contains(':')).ToDictionary(l => l.Substring(0, l.IndexOf(':')), l => l.Substring(l.IndexOf(':') + 1));
        var http = new HttpListener();
        http.Prefixes.Add("http://127.0.0.1:" + int.Parse(args[0]) + "/");
        http.Start();
        Console.WriteLine("HMRC gateway stand-in listening on " + http.Prefixes.First());
        while (true)
        {
            var ctx = http.GetContext();
            endPoint = ctx.Request.Url.GetLeftPart(UriPartial.Path);
            string reply;
            try { reply = Handle(new StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd()); }
            catch (Exception e) { reply = Reply("", "", "", Error("Gateway", "1001", "fatal", "The message could not be read: " + e.Message, "")); }
            var bytes = Encoding.UTF8.GetBytes(reply);
            ctx.Response.ContentType = "text/xml; charset=utf-8";
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }
    }

    static string Handle(string text)
    {
        var doc = new XmlDocument { PreserveWhitespace = true };
        doc.LoadXml(text);
        var ns = new XmlNamespaceManager(doc.NameTable);
        ns.AddNamespace("g", Env);
        Func<string, string> head = p => doc.SelectSingleNode("/g:GovTalkMessage/g:Header/" + p, ns)?.InnerText.Trim() ?? "";
        string cls = head("g:MessageDetails/g:Class"), q = head("g:MessageDetails/g:Qualifier"), f = head("g:MessageDetails/g:Function"), id = head("g:MessageDetails/g:CorrelationID");
        string[] s;
        if (q == "request" && f == "submit" && (cls == Vat || cls == Ecsl))
        {
            id = Guid.NewGuid().ToString("N").ToUpperInvariant();
            kept[id] = new[] { cls }.Concat(Check(doc, ns, cls, head("g:SenderDetails/g:IDAuthentication/g:SenderID"), head("g:SenderDetails/g:IDAuthentication/g:Authentication/g:Value"))).ToArray();
            return Reply(cls, id, "submit", new[] { "acknowledgement", "", "" });
        }
        if (q != "poll" && !(q == "request" && f == "delete"))
            return Reply(cls, id, f, Error("Gateway", "1001", "fatal", "Unknown message: Class " + cls + ", Qualifier " + q + ", Function " + f + ".", "Header/MessageDetails"));
        if (!kept.TryGetValue(id, out s) || s[0] != cls)
            return Reply(cls, id, f, Error("Gateway", "2000", "fatal", "No " + cls + " submission is kept under CorrelationID " + id + ".", "CorrelationID"));
        // A poll returns the final response or error at once, whereas HMRC's gateway keeps
        // answering with an acknowledgement until the submission has been processed.
        if (q == "poll") return Reply(cls, id, "submit", s.Skip(1).ToArray());
        kept.Remove(id);
        return Reply(cls, id, "delete", new[] { "response", "", "" });
    }

    // The outcome of a submission: { qualifier, GovTalkErrors, Body } of its poll reply.
    static string[] Check(XmlDocument doc, XmlNamespaceManager ns, string cls, string sender, string password)
    {
        string known;
        if (!users.TryGetValue(sender, out known) || known != password)
            return Error("Gateway", "1046", "fatal", "Authentication Failure. The supplied user credentials failed validation for the requested service.", "SenderDetails");
        // Only the credentials and the IRmark are checked here, and nothing else in the Body is
        // validated, whereas HMRC's gateway checks a message against its schema and business
        // rules.
        var body = (XmlElement)doc.SelectSingleNode("/g:GovTalkMessage/g:Body", ns);
        var mark = body.SelectSingleNode(".//*[local-name()='IRmark']");
        if (mark != null || cls == Vat)
        {
            string sent = mark?.InnerText.Trim() ?? "";
            mark?.ParentNode.RemoveChild(mark);
            string got = IRmark(body);
            if (sent != got)
                return Error("Department", "2001", "business", "The IRmark sent (" + sent + ") does not match the IRmark of the Body (" + got + ").", "IRmark");
        }
        Func<string, string> val = n => body.SelectSingleNode(".//*[local-name()='" + n + "']")?.InnerText.Trim() ?? "";
        Func<string, decimal> num = n => decimal.Parse(val(n), CultureInfo.InvariantCulture);
        string now = DateTime.UtcNow.ToString("s"), inner;
        if (cls == Vat)
        {
            decimal due = num("TotalVAT") - num("VATReclaimedOnInputs");
            inner = "<VATDeclarationResponse xmlns=\"http://www.govtalk.gov.uk/taxation/vat/VATDeclarationResponse/2\"><PeriodID>" + Escape(val("PeriodID"))
                + "</PeriodID><PaymentNotification><Narrative>" + Escape("VAT return for period " + val("PeriodID") + " received on " + now + ". "
                + (due > 0 ? "Net VAT of " + val("NetVAT") + " GBP is payable." : due < 0 ? "Net VAT of " + val("NetVAT") + " GBP is repayable." : "No VAT is payable."))
                + "</Narrative><NetVAT>" + Escape(val("NetVAT")) + "</NetVAT></PaymentNotification></VATDeclarationResponse>";
        }
        else
        {
            var lines = body.SelectNodes(".//*[local-name()='EuropeanSale']").Cast<XmlElement>().ToList();
            decimal total = lines.Sum(l => decimal.Parse(l.SelectSingleNode("*[local-name()='TotalValueOfSupplies']").InnerText, CultureInfo.InvariantCulture));
            inner = "<EuropeanSalesDeclarationResponse xmlns=\"http://www.govtalk.gov.uk/taxation/vat/europeansalesdeclarationresponse/1\"><ResponseDetail><VATRegNo>"
                + Escape(doc.SelectSingleNode("//g:GovTalkDetails/g:Keys/g:Key[@Type='VATRegNo']", ns)?.InnerText ?? "") + "</VATRegNo><TaxMonth>" + Escape(val("TaxMonth"))
                + "</TaxMonth><TaxYear>" + Escape(val("TaxMonthPeriodYear")) + "</TaxYear></ResponseDetail><AcceptanceDetail><DeclarationReference>" + ++declarations
                + "</DeclarationReference><DateReceived>" + now + "</DateReceived><TotalLines>" + lines.Count + "</TotalLines><TotalValue>"
                + total.ToString(CultureInfo.InvariantCulture) + "</TotalValue></AcceptanceDetail></EuropeanSalesDeclarationResponse>";
        }
        return new[] { "response", "", "<suc:SuccessResponse xmlns:suc=\"http://www.inlandrevenue.gov.uk/SuccessResponse\"><suc:ResponseData>" + inner
            + "</suc:ResponseData><suc:AcceptedTime>" + now + "</suc:AcceptedTime></suc:SuccessResponse>" };
    }

    // The Body (IRmark removed) as a document of its own, canonical XML with LF line ends, SHA-1, Base64.
    static string IRmark(XmlElement body)
    {
        var part = new XmlDocument { PreserveWhitespace = true };
        part.LoadXml(body.OuterXml);
        var c14n = new XmlDsigC14NTransform();
        c14n.LoadInput(part);
        string text = new StreamReader((Stream)c14n.GetOutput(typeof(Stream)), Encoding.UTF8).ReadToEnd()
            .Replace("&#xD;", "").Replace("\r\n", "\n").Replace("\r", "\n");
        using (var sha = SHA1.Create()) return Convert.ToBase64String(sha.ComputeHash(Encoding.UTF8.GetBytes(text)));
    }

    // An error as the program reads it: in GovTalkErrors and again in the Body's ErrorResponse.
    static string[] Error(string raisedBy, string number, string type, string text, string location)
    {
        string e = "<Error><RaisedBy>" + raisedBy + "</RaisedBy><Number>" + number + "</Number><Type>" + type + "</Type><Text>" + Escape(text) + "</Text><Location>" + location + "</Location></Error>";
        return new[] { "error", "<GovTalkErrors>" + e + "</GovTalkErrors>", "<ErrorResponse xmlns=\"http://www.govtalk.gov.uk/CM/errorresponse\" SchemaVersion=\"2.0\">" + e + "</ErrorResponse>" };
    }

    static string Reply(string cls, string id, string function, string[] r) =>
        "<GovTalkMessage xmlns=\"" + Env + "\"><EnvelopeVersion>2.0</EnvelopeVersion><Header><MessageDetails><Class>" + Escape(cls) + "</Class><Qualifier>" + r[0]
        + "</Qualifier><Function>" + Escape(function) + "</Function><CorrelationID>" + Escape(id) + "</CorrelationID><ResponseEndPoint PollInterval=\"10\">" + Escape(endPoint)
        + "</ResponseEndPoint><GatewayTimestamp>" + DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ss.fff") + "</GatewayTimestamp></MessageDetails><SenderDetails /></Header>"
        + "<GovTalkDetails><Keys />" + r[1] + "</GovTalkDetails><Body>" + r[2] + "</Body></GovTalkMessage>";

    static string Escape(string s) => SecurityElement.Escape(s);
}
