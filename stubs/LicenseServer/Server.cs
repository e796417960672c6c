// Stands in for the licence server (the SOAP service RENBEDORService3.asmx that 003_ZalveVan calls).
// It always refuses: no operation ever confirms, activates or renews a licence, and it hands out no
// key or licence data. It listens on 127.0.0.1 only; clients keep the fixed service address and reach
// it through a proxy setting (http_proxy=http://127.0.0.1:<port>, or the licence library's own proxy),
// so requests arrive in proxy form (absolute URI, original Host); plain origin-form requests work too.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml;

namespace LicenseServer
{
    /// <summary>
    /// A background thread accepts loopback connections and queues each to the thread pool, where
    /// Serve reads the request line and headers, checks them in the order 400, 404, 405, 411, then
    /// reads exactly Content-Length body bytes. Answer takes the operation from the SOAPAction
    /// after the service namespace and requires the first element inside the SOAP Body to be that
    /// operation in the same namespace; only four operations get a 200 reply, everything else a
    /// fault. Response and Fault both build through Envelope, and Respond sends the result. Dispose
    /// stops the listener, so the blocked accept throws and the loop ends.
    /// </summary>
    public sealed class Server : IDisposable
    {
        public const string ServicePath = "/RENBEDORService3/RENBEDORService3.asmx";
        public const string ServiceNamespace = "http://msdn.microsoft.com/vbasic/";
        const string SoapNamespace = "http://schemas.xmlsoap.org/soap/envelope/";

        // The refusal texts the client shows as they are (strMeldung of LizenzWebDetail, fault string).
        public const string ShowLicenseRefusal = "Der Lizenzkey wurde vom Lizenzserver abgelehnt. Die Lizenz kann nicht aktiviert werden.";
        public const string AktivateLicenseRefusal = "Die Aktivierung wurde vom Lizenzserver abgelehnt.";
        public const string ReAktivateLicenseRefusal = "Die Verlängerung wurde vom Lizenzserver abgelehnt.";
        public const string CheckReaderVersionRefusal = "Der Lizenzserver lehnt die Anfrage ab.";

        readonly TcpListener listener;
        readonly Thread acceptThread;

        public int Port { get; }

        Server(int port)
        {
            listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Port = ((IPEndPoint)listener.LocalEndpoint).Port;
            acceptThread = new Thread(AcceptLoop) { IsBackground = true, Name = "LicenseServer" };
            acceptThread.Start();
        }

        /// <summary>Starts the refusing licence server on 127.0.0.1:port (0 picks a free port, see Port).</summary>
        public static Server Start(int port) => new Server(port);

        public void Dispose() => listener.Stop();

        void AcceptLoop()
        {
            while (true)
            {
                TcpClient client;
                try { client = listener.AcceptTcpClient(); }
                catch (Exception) { return; } // stopped
                ThreadPool.QueueUserWorkItem(_ => Serve(client));
            }
        }

        // One request per connection (answered with Connection: close), HTTP/1.0 and 1.1.
        static void Serve(TcpClient client)
        {
            using (client)
            {
                try
                {
                    client.ReceiveTimeout = 10000;
                    var stream = client.GetStream();
                    var requestLine = ReadLine(stream);
                    if (string.IsNullOrEmpty(requestLine)) return;
                    var headers = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
                    for (var line = ReadLine(stream); !string.IsNullOrEmpty(line); line = ReadLine(stream))
                    {
                        var colon = line.IndexOf(':');
                        if (colon > 0) headers[line.Substring(0, colon).Trim()] = line.Substring(colon + 1).Trim();
                    }
                    var parts = requestLine.Split(' ');
                    if (parts.Length != 3) { Respond(stream, 400, "text/plain", "Bad Request"); return; }
                    // Proxy form "http://host/path" or origin form "/path".
                    var path = Uri.TryCreate(parts[1], UriKind.Absolute, out var absolute) ? absolute.AbsolutePath : parts[1].Split('?')[0];
                    if (!string.Equals(path, ServicePath, StringComparison.OrdinalIgnoreCase)) { Respond(stream, 404, "text/plain", "Not Found"); return; }
                    if (parts[0] != "POST") { Respond(stream, 405, "text/plain", "Method Not Allowed"); return; }
                    if (!headers.TryGetValue("Content-Length", out var lengthText) || !int.TryParse(lengthText, out var length) || length < 0)
                    { Respond(stream, 411, "text/plain", "Length Required"); return; }
                    if (headers.TryGetValue("Expect", out var expect) && expect.Equals("100-continue", StringComparison.OrdinalIgnoreCase))
                        Write(stream, "HTTP/1.1 100 Continue\r\n\r\n");
                    var body = new byte[length];
                    for (int read = 0, n; read < length; read += n)
                        if ((n = stream.Read(body, read, length - read)) == 0) return;
                    headers.TryGetValue("SOAPAction", out var action);
                    var reply = Answer((action ?? "").Trim('"'), body, out var fault);
                    Respond(stream, fault ? 500 : 200, "text/xml; charset=utf-8", reply);
                }
                catch (IOException) { }
                catch (SocketException) { }
                catch (ObjectDisposedException) { }
            }
        }

        // Dispatches on SOAPAction like the service does; the body must carry the operation's wrapper element.
        static string Answer(string action, byte[] body, out bool fault)
        {
            fault = true;
            if (!action.StartsWith(ServiceNamespace, StringComparison.Ordinal))
                return Fault("soap:Client", "Der Wert des HTTP-Headers SOAPAction wurde nicht erkannt: " + action);
            var operation = action.Substring(ServiceNamespace.Length);
            var request = new XmlDocument();
            try { request.Load(new MemoryStream(body)); }
            catch (XmlException ex) { return Fault("soap:Client", "Die Anfrage ist kein gültiges XML: " + ex.Message); }
            var envelope = request.DocumentElement;
            var soapBody = envelope != null && envelope.LocalName == "Envelope" && envelope.NamespaceURI == SoapNamespace ? envelope["Body", SoapNamespace] : null;
            var wrapper = soapBody?.FirstChild;
            while (wrapper != null && wrapper.NodeType != XmlNodeType.Element) wrapper = wrapper.NextSibling;
            if (wrapper == null || wrapper.LocalName != operation || wrapper.NamespaceURI != ServiceNamespace)
                return Fault("soap:Client", "Die Anfrage enthält kein Element " + operation + ".");

            switch (operation)
            {
                case "ShowLicense":
                case "AktivateLicense":
                case "ReAktivateLicense":
                    fault = false;
                    return Response(operation, w => w.WriteElementString("strMeldung", ServiceNamespace,
                        operation == "ShowLicense" ? ShowLicenseRefusal : operation == "AktivateLicense" ? AktivateLicenseRefusal : ReAktivateLicenseRefusal));
                case "DeAktivateAppLicense":
                    fault = false;
                    return Response(operation, w => w.WriteString("false"));
                case "CheckReaderVersion":
                    // No version information: the client's online test reports the connection as not made.
                    return Fault("soap:Server", CheckReaderVersionRefusal);
                default:
                    return Fault("soap:Client", "Der Wert des HTTP-Headers SOAPAction wurde nicht erkannt: " + action);
            }
        }

        // <opResponse xmlns=ns><opResult>...</opResult></opResponse>, the wrapped document/literal reply.
        static string Response(string operation, Action<XmlWriter> writeResult) => Envelope(w =>
        {
            w.WriteStartElement(operation + "Response", ServiceNamespace);
            w.WriteStartElement(operation + "Result", ServiceNamespace);
            writeResult(w);
            w.WriteEndElement();
            w.WriteEndElement();
        });

        static string Fault(string code, string text) => Envelope(w =>
        {
            w.WriteStartElement("soap", "Fault", SoapNamespace);
            w.WriteElementString("faultcode", code);
            w.WriteElementString("faultstring", text);
            w.WriteElementString("detail", "");
            w.WriteEndElement();
        });

        static string Envelope(Action<XmlWriter> writeBody)
        {
            var text = new StringWriter();
            using (var w = XmlWriter.Create(text, new XmlWriterSettings { OmitXmlDeclaration = true }))
            {
                w.WriteStartElement("soap", "Envelope", SoapNamespace);
                w.WriteStartElement("soap", "Body", SoapNamespace);
                writeBody(w);
                w.WriteEndElement();
                w.WriteEndElement();
            }
            return text.ToString();
        }

        static void Respond(Stream stream, int status, string contentType, string content)
        {
            var bytes = Encoding.UTF8.GetBytes(content);
            var reason = status == 200 ? "OK" : status == 500 ? "Internal Server Error" : content;
            Write(stream, "HTTP/1.1 " + status + " " + reason + "\r\nContent-Type: " + contentType +
                "\r\nContent-Length: " + bytes.Length + "\r\nConnection: close\r\n\r\n");
            stream.Write(bytes, 0, bytes.Length);
        }

        static void Write(Stream stream, string text)
        {
            var bytes = Encoding.ASCII.GetBytes(text);
            stream.Write(bytes, 0, bytes.Length);
        }

        static string ReadLine(Stream stream)
        {
            var line = new StringBuilder();
            for (int b; (b = stream.ReadByte()) != -1 && b != '\n';)
                if (b != '\r') line.Append((char)b);
            return line.ToString();
        }
    }
}
