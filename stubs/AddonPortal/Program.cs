// AddonPortal: a small stand-in for the add-on publishing portal's web services, a server that
// cannot be had here. It listens on 127.0.0.1 and answers, in SOAP, the two calls the language
// add-ons (001) make: the publishing of an add-on (PublishService.PublishPlugIn), whose add-on
// file it keeps in its folder, and a developer's module prefix (DynaDevServ.
// RetrieveExtensionModulePrefix), numbered per developer in the order the modules are asked for.
// The portal's web pages are not served.
//
//   mono AddonPortal.exe [port] [folder]   (defaults 14490 and ./Published; the framework's
//                                          root URL setting RootDotCOM names http://127.0.0.1:port)
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml;

namespace Tordezo.Stubs.AddonPortal
{
    public static class Program
    {
        const string Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        const string Services = "http://tempuri.org/";

        static string _folder;
        static int _published;
        /// <summary>The module names of each developer code, in the order their prefixes were given.</summary>
        static readonly Dictionary<string, List<string>> _modules = new Dictionary<string, List<string>>();

        public static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : 14490;
            _folder = Path.GetFullPath(args.Length > 1 ? args[1] : "Published");
            Directory.CreateDirectory(_folder);
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("Add-on portal stand-in on http://127.0.0.1:" + port + "/, publishing into " + _folder);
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
                if (context.Request.HttpMethod != "POST")
                {
                    context.Response.StatusCode = 404;
                    context.Response.Close();
                    return;
                }
                var request = new XmlDocument { XmlResolver = null };
                using (var reader = new StreamReader(context.Request.InputStream, Encoding.UTF8))
                    request.LoadXml(reader.ReadToEnd());
                var names = new XmlNamespaceManager(request.NameTable);
                names.AddNamespace("s", Soap);
                var call = (XmlElement)request.SelectSingleNode("/s:Envelope/s:Body/*", names);
                string body;
                switch (call.LocalName)
                {
                    case "PublishPlugIn": body = "<PublishPlugInResponse xmlns=\"" + Services + "\"><PublishPlugInResult>" + Escape(Publish(Value(call, "xml"))) + "</PublishPlugInResult></PublishPlugInResponse>"; break;
                    case "RetrieveExtensionModulePrefix": body = Prefix(Value(call, "devCode"), Value(call, "moduleName")); break;
                    default: throw new InvalidOperationException("Unknown call " + call.LocalName);
                }
                byte[] bytes = Encoding.UTF8.GetBytes("<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"" + Soap + "\"><soap:Body>" + body + "</soap:Body></soap:Envelope>");
                context.Response.ContentType = "text/xml; charset=utf-8";
                context.Response.ContentLength64 = bytes.Length;
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex);
                context.Response.StatusCode = 500;
                context.Response.Close();
            }
        }

        static string Value(XmlElement call, string name)
        {
            XmlNodeList found = call.GetElementsByTagName(name, Services);
            return found.Count == 0 ? "" : found[0].InnerText;
        }

        static string Escape(string text)
        {
            return System.Security.SecurityElement.Escape(text ?? "");
        }

        /// <summary>
        /// Keeps the add-on file of the publishing document (publish/data/sxm, Base64) in the folder,
        /// with the document beside it, and answers empty. Error codes: 1 when the add-on's
        /// identification (guid, private key) is missing, 2 when its file is missing or not Base64.
        /// </summary>
        static string Publish(string xml)
        {
            var document = new XmlDocument { XmlResolver = null };
            document.LoadXml(xml);
            var data = document.SelectSingleNode("/publish/data") as XmlElement;
            if (data == null || data.GetAttribute("guid").Length == 0 || data.GetAttribute("privateKey").Length == 0)
                return "1";
            var sxm = data.SelectSingleNode("sxm") as XmlElement;
            byte[] file;
            try
            {
                file = Convert.FromBase64String(sxm == null ? "" : sxm.InnerText);
            }
            catch (FormatException)
            {
                return "2";
            }
            string name = sxm == null ? "" : Path.GetFileName(sxm.GetAttribute("filename"));
            if (file.Length == 0 || name.Length == 0)
                return "2";
            string target = Path.Combine(_folder, Interlocked.Increment(ref _published) + "-" + name);
            File.WriteAllBytes(target, file);
            sxm.InnerText = "";
            document.Save(target + ".xml");
            Console.WriteLine("Published " + target);
            return "";
        }

        /// <summary>
        /// The prefix of the developer's module: the developer code followed by the module's number
        /// (01 to 99) among the developer's modules; the same module keeps its number. Result 1
        /// (developer not found) for an empty code, 2 when the developer's 99 numbers are taken.
        /// </summary>
        static string Prefix(string devCode, string moduleName)
        {
            int result;
            string prefix = "";
            lock (_modules)
            {
                List<string> modules;
                if (devCode.Trim().Length == 0)
                    result = 1;
                else
                {
                    if (!_modules.TryGetValue(devCode, out modules))
                        _modules.Add(devCode, modules = new List<string>());
                    int number = modules.IndexOf(moduleName) + 1;
                    if (number == 0 && modules.Count < 99)
                    {
                        modules.Add(moduleName);
                        number = modules.Count;
                    }
                    result = number == 0 ? 2 : 0;
                    if (number > 0)
                        prefix = devCode + number.ToString("D2");
                }
            }
            return "<RetrieveExtensionModulePrefixResponse xmlns=\"" + Services + "\"><RetrieveExtensionModulePrefixResult>" + Escape(prefix) +
                   "</RetrieveExtensionModulePrefixResult><result>" + result + "</result></RetrieveExtensionModulePrefixResponse>";
        }
    }
}
