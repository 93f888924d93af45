// RevenuQuebec: a small stand-in for Revenu Québec's web services, which are servers that cannot
// be had here. It listens on 127.0.0.1 and answers, in SOAP, the three calls the payroll (004)
// makes: the directory of service addresses (Annuaire.ObtenirUrlsServices), the contribution
// rights with their transmission code (DroitTransmission.ConsulterDroitsCotises) and the
// reception of a document (Reception.RecevoirDocument), from what each call sends. Callers sign
// in with HTTP basic authentication: any non-empty user name is accepted.
//
//   mono RevenuQuebec.exe [port]        (default 14480; the payroll's settings point there)
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml;

namespace Tordezo.Stubs.RevenuQuebec
{
    public static class Program
    {
        const string Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        const string Communs = "http://www.mrq.gouv.qc.ca/T1A/04111900/Communs";
        const string Annuaire = "http://www.mrq.gouv.qc.ca/T1A/04111900/Annuaire";
        const string Droits = "http://www.mrq.gouv.qc.ca/A4W/04111900/DroitTransmission";
        const string Retour = "http://www.mrq.gouv.qc.ca/A4W/04111900/Retour";
        const string Reception = "http://www.mrq.gouv.qc.ca/T1A/04111900/Reception";
        const string Externes = "http://www.mrq.gouv.qc.ca/T1A/04111900/ReceptionDocExternes";

        static int _port;
        static int _transactions;

        public static void Main(string[] args)
        {
            _port = args.Length > 0 ? int.Parse(args[0]) : 14480;
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + _port + "/");
            listener.AuthenticationSchemes = AuthenticationSchemes.Basic;
            listener.Start();
            Console.WriteLine("Revenu Québec stand-in on http://127.0.0.1:" + _port + "/");
            while (true)
            {
                HttpListenerContext context = listener.GetContext();
                ThreadPool.QueueUserWorkItem(_ => Answer(context));
            }
        }

        static void Answer(HttpListenerContext context)
        {
            try
            {
                var identity = context.User == null ? null : context.User.Identity as HttpListenerBasicIdentity;
                if (identity == null || identity.Name.Trim().Length == 0)
                {
                    context.Response.StatusCode = 401;
                    context.Response.Close();
                    return;
                }
                if (context.Request.HttpMethod != "POST")
                {
                    // The sign-in check reads the directory's address.
                    Write(context, "text/plain", "Annuaire");
                    return;
                }
                var request = new XmlDocument { XmlResolver = null };
                using (var reader = new StreamReader(context.Request.InputStream, Encoding.UTF8))
                    request.LoadXml(reader.ReadToEnd());
                var names = new XmlNamespaceManager(request.NameTable);
                names.AddNamespace("s", Soap);
                names.AddNamespace("c", Communs);
                var header = (XmlElement)request.SelectSingleNode("/s:Envelope/s:Header/c:ContexteSession", names);
                var call = (XmlElement)request.SelectSingleNode("/s:Envelope/s:Body/*", names);
                string body;
                switch (call.LocalName)
                {
                    case "ObtenirUrlsServices": body = Directory(call); break;
                    case "ConsulterDroitsCotises": body = Rights(call, header); break;
                    case "RecevoirDocument": body = Receive(call); break;
                    default: throw new InvalidOperationException("Unknown call " + call.LocalName);
                }
                Write(context, "text/xml; charset=utf-8",
                    "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"" + Soap + "\"><soap:Body>" + body + "</soap:Body></soap:Envelope>");
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex);
                context.Response.StatusCode = 500;
                context.Response.Close();
            }
        }

        static void Write(HttpListenerContext context, string type, string text)
        {
            byte[] bytes = Encoding.UTF8.GetBytes(text);
            context.Response.ContentType = type;
            context.Response.ContentLength64 = bytes.Length;
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
            context.Response.Close();
        }

        static string Attribute(XmlElement element, string name)
        {
            return element == null ? "" : element.GetAttribute(name);
        }

        static string Escape(string text)
        {
            return System.Security.SecurityElement.Escape(text ?? "");
        }

        /// <summary>The address of each service asked for, on this machine, available in both languages.</summary>
        static string Directory(XmlElement call)
        {
            var answer = new StringBuilder("<ObtenirUrlsServicesResponse xmlns=\"" + Annuaire + "\"><ObtenirUrlsServicesResult>");
            foreach (XmlElement wanted in call.GetElementsByTagName("ObtenirUrlService_IN", Annuaire))
            {
                string code = wanted.GetAttribute("CodeService");
                answer.Append("<ObtenirUrlService_OUT CodeService=\"" + Escape(code) + "\" UrlService=\"http://127.0.0.1:" + _port + "/Ws7aExterne/" + Escape(code) +
                              "/Service.asmx\" EstDisponibleEnFrancais=\"true\" EstDisponibleEnAnglais=\"true\" />");
            }
            return answer.Append("</ObtenirUrlsServicesResult></ObtenirUrlsServicesResponse>").ToString();
        }

        /// <summary>
        /// The transmission code of the employer's file for the year, valid until the end of the
        /// next year; a call without the employer's file number gets an error message instead.
        /// </summary>
        static string Rights(XmlElement call, XmlElement header)
        {
            string year = call.GetElementsByTagName("Annee", Droits).Count > 0 ? call.GetElementsByTagName("Annee", Droits)[0].InnerText : "";
            string file = Attribute(header, "NoUsager");
            var answer = new StringBuilder("<ConsulterDroitsCotisesResponse xmlns=\"" + Droits + "\"><ConsulterDroitsCotisesResult>");
            if (file.Length == 0 || year.Length == 0)
                answer.Append("<Messages xmlns=\"http://www.mrq.gouv.qc.ca/XPU/04111900/Messages\"><Message Id=\"1\" Type=\"E\" DescriptionFr=\"Numéro de dossier ou année manquant.\" DescriptionAn=\"Missing file number or year.\" /></Messages>");
            else
                answer.Append("<CodTrans xmlns=\"" + Retour + "\">" + Escape("T" + year + file) + "</CodTrans><TotDroitCotisRas xmlns=\"" + Retour + "\">0</TotDroitCotisRas>" +
                              "<ExpirCodTrans xmlns=\"" + Retour + "\">" + (int.Parse(year) + 1) + "-12-31T00:00:00</ExpirCodTrans>");
            return answer.Append("</ConsulterDroitsCotisesResult></ConsulterDroitsCotisesResponse>").ToString();
        }

        /// <summary>
        /// A reference for the document received, numbered in the order of reception; a call
        /// without a document gets an error message instead.
        /// </summary>
        static string Receive(XmlElement call)
        {
            XmlNodeList documents = call.GetElementsByTagName("Document", Externes);
            var answer = new StringBuilder("<RecevoirDocumentResponse xmlns=\"" + Reception + "\"><RecevoirDocumentResult xmlns=\"" + Externes + "\">");
            if (documents.Count == 0 || ((XmlElement)documents[0]).FirstChild == null)
                answer.Append("<Messages><Message Id=\"2\" Type=\"E\" DescriptionAn=\"No document was received.\" DescriptionFr=\"Aucun document reçu.\" /></Messages>");
            else
            {
                int transaction = Interlocked.Increment(ref _transactions);
                answer.Append("<Reference NoReference=\"RQ" + transaction.ToString("D8") + "\" DateHeureReference=\"" + DateTime.Now.ToString("s") + "\" IDTransaction=\"" + transaction + "\" />");
            }
            return answer.Append("</RecevoirDocumentResult></RecevoirDocumentResponse>").ToString();
        }
    }
}
