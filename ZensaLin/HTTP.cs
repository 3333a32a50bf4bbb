/*
 * Sends HTTP requests through HttpWebRequest and WebClient and hands back the response body as a
 * string, with error messages returned in that same string. GetData and SendData follow one flow:
 * they normalise the URL, build the request, and map each HTTPheaders entry from aHeaderSource
 * onto a typed request property or the raw header collection. They then attach an optional client
 * certificate, credentials, a hand-built Basic Authorization header and an optional proxy, and
 * finally copy the response headers into aHeaderResponse and read the body. SendData also writes
 * Data to the request stream before asking for the response, while GetFile and SendFile use
 * WebClient to download to a path or upload a file. Setting ServicePointManager.CertificatePolicy
 * affects every later request in the process, not only the one being built.
 */
using System;
using System.Text;
using System.IO;
using System.Net;
using System.Net.Security;
using System.Security.Cryptography.X509Certificates;
using System.Collections;

namespace ZensaLin
{
    /// <summary>
    /// Summary description for HTTP.
    /// </summary>
    public class HTTP
    {
        /// <summary>
        /// Returns true only when the error code is zero. Any nonzero code writes an
        /// untrusted-certificate line to the console and makes the result false. The parameters
        /// follow the shape of ICertificatePolicy.CheckValidationResult.
        /// </summary>
        public bool CheckValidationResult(ServicePoint sp, X509Certificate certificate, WebRequest request, int error){
            if(error!=0)
                Console.WriteLine("Untrusted server certificate");
            return error == 0;
        }


        /// <summary>
        /// Methode to send a Request to get back a Response from an WWW-Server  
        /// </summary>
        public string GetData(string Url, string UserName, string Password, int TimeOut, ArrayList aHeaderResponse, string Method, ArrayList aHeaderSource, bool Success, string CertificateFile, bool UseProxy, string ProxyServer, string ProxyUserName, string ProxyPassword)
        {
            // A certificate path of null means no client certificate. Any non-null value, the
            // empty string included, switches on the certificate branch further down.
            bool CertificateRequest = false;

            if (CertificateFile != null)
            {
                CertificateRequest = true;
            }

            if (CertificateRequest == true)
            {
                // CertificatePolicy is static on ServicePointManager, so this assignment stays in
                // force for every request the process makes afterwards, including later calls that
                // pass no certificate.
                ServicePointManager.CertificatePolicy = new TrustAllCertificatePolicy();
            }

            string Text = "";
            string UrlAdress = Url;
            // Seconds become milliseconds for HttpWebRequest.Timeout, so 30 becomes 30000. There
            // is no lower bound here, so 0 stays 0.
            TimeOut = TimeOut * 1000; //TimeOut to Seconds

            if (UrlAdress.StartsWith("http://", StringComparison.OrdinalIgnoreCase) || UrlAdress.StartsWith("https://", StringComparison.OrdinalIgnoreCase))
            {

            }
            else
            {
                UrlAdress = "http://" + UrlAdress;
            }
            
            HttpWebRequest webRequest = null;

            try
            {
                webRequest = (HttpWebRequest)WebRequest.Create(UrlAdress);
                // Method is upper-cased, so get becomes GET. A null Method throws inside this try
                // and comes back as the message text.
                webRequest.Method = Method.ToUpper();
                // This default Content-Type holds unless a CONTENTTYPE or CONTENT-TYPE entry in
                // aHeaderSource replaces it in the loop below.
                webRequest.ContentType = "text/xml; charset=utf-8";
            }
            catch (Exception e)
            {
                // Failures to build the request, such as a malformed URI, are returned as the
                // result string rather than thrown, so the caller receives them in place of a
                // body.
                return e.Message;
            }
           
            if (aHeaderSource != null)
            {
                for (int t=0;t<=aHeaderSource.Count-1;t++)
                {
                    // Every element must be an HTTPheaders. Any other type makes this cast throw,
                    // and that exception leaves the method.
                    HTTPheaders HTTPheader = (HTTPheaders)aHeaderSource[t];
                    
                    // The & operator evaluates both sides, so Name.ToUpper() runs even for an
                    // empty name, and a null Name throws here. Entries named METHOD in any case
                    // are skipped because the verb comes from the Method parameter.
                    if (HTTPheader.Name != "" & HTTPheader.Name.ToUpper() != "METHOD")
                    {
                        string UcHTTPheaderName = HTTPheader.Name.ToUpper();
                        UcHTTPheaderName = UcHTTPheaderName.Trim();
                        

                        // Names are matched trimmed and upper-cased, so Content-Type, content-type
                        // and ContentType all reach the same case. Headers that HttpWebRequest
                        // exposes as properties are routed to those properties, since
                        // WebHeaderCollection rejects restricted headers such as Content-Type or
                        // User-Agent when they are added directly to a request.
                        switch(UcHTTPheaderName.ToUpper())
                        {
                        case "CONTENTTYPE":
                        case "CONTENT-TYPE":          
                            webRequest.ContentType = HTTPheader.Value.Trim();
                            break;
                        case "USER-AGENT":
                        case "USERAGENT": 
                            webRequest.UserAgent = HTTPheader.Value.Trim();
                            break;
                        case "ACCEPT":
                            webRequest.Accept = HTTPheader.Value.Trim();
                            break;
                        case "KEEPALIVE":
                        case "KEEP-ALIVE":
                            try
                            {
                                // KeepAlive first tries true or false. If that parse throws, a
                                // number is tried instead. For example, 1 gives true, 0 leaves
                                // KeepAlive at its current value, and yes fails both parses and
                                // gives false.
                                webRequest.KeepAlive = Convert.ToBoolean(HTTPheader.Value.Trim());
                            }
                            catch (Exception ex)
                            {
                                try
                                {
                                    if (Convert.ToInt32(HTTPheader.Value.Trim()) > 0)
                                    {
                                        webRequest.KeepAlive = true;
                                    }
                                }
                                catch
                                {
                                    webRequest.KeepAlive = false;
                                }
                            }
                            break;
                        // Authentication level entries are accepted but set nothing.
                        case "AUTHENTICATION-LEVEL":
                        case "AUTHENTICATIONLEVEL":

                            break;
                        case "EXPECT":
                            webRequest.Expect = HTTPheader.Value.Trim();
                            break;
                        case "IFMODIFIEDSINCE":
                            // Parse or range failures in this case and the similar ones below are
                            // rethrown as a plain Exception carrying only the message. Nothing in
                            // GetData catches them, so they leave the method instead of being
                            // returned as text.
                            try
                            {
                                webRequest.IfModifiedSince = Convert.ToDateTime(HTTPheader.Value.Trim());
                            }
                            catch (Exception e)
                            {
                                throw new Exception(e.Message);
                            }
                            break;
                        case "MAXIMUMAUTOMATICREDIRECTIONS":
                            try
                            {
                                // Convert.ToInt16 limits the value to -32768..32767, so 40000
                                // throws an OverflowException, which is then rewrapped as
                                // Exception.
                                webRequest.MaximumAutomaticRedirections = Convert.ToInt16(HTTPheader.Value.Trim());
                            }
                            catch (Exception e)
                            {
                                throw new Exception(e.Message);
                            }
                            break;
                        case "MAXIMUMRESPONSEHEADERSLENGTH":
                            try
                            {
                                // HttpWebRequest measures MaximumResponseHeadersLength in
                                // kilobytes, and the same Int16 range applies to the parsed value.
                                webRequest.MaximumResponseHeadersLength = Convert.ToInt16(HTTPheader.Value.Trim());
                            }
                            catch (Exception e)
                            {
                                throw new Exception(e.Message);
                            }
                            break;
                        case "MEDIATYPE":
                            webRequest.MediaType = HTTPheader.Value.Trim();
                            break;
                        case "PIPELINED":
                            try
                            {
                                webRequest.Pipelined = Convert.ToBoolean(HTTPheader.Value.Trim());
                            }
                            catch (Exception e)
                            {
                                throw new Exception(e.Message);
                            }
                            break;
                        case "PREAUTHENTICATE":
                        case "PRE-AUTHENTICATE":
                            try
                            {
                                webRequest.PreAuthenticate = Convert.ToBoolean(HTTPheader.Value.Trim());
                            }
                            catch (Exception e)
                            {
                                throw new Exception(e.Message);
                            }
                            break;
                        // Protocol version entries are accepted and ignored.
                        case "PROTOCOLVERSION": 

                            break;
                        case "READWRITETIMEOUT": 
                            try
                            {
                                // ReadWriteTimeout is taken in milliseconds exactly as given, not
                                // multiplied like TimeOut.
                                webRequest.ReadWriteTimeout = Convert.ToInt32(HTTPheader.Value.Trim());
                            }
                            catch (Exception e)
                            {
                                throw new Exception(e.Message);
                            }
                            break;
                        case "TRANSFERENCODING":
                        case "TRANSFER-ENCODING":
                            // The value is assigned as given. HttpWebRequest throws
                            // InvalidOperationException on this assignment unless SendChunked is
                            // already true, and that exception is not caught here.
                            webRequest.TransferEncoding = HTTPheader.Value.Trim();
                            break;
                        case "UNSAFEAUTHENTICATEDCONNECTIONSHARING":
                        case "UNSAFE-AUTHENTICATEDCONNECTIONSHARING":
                            try
                            {
                                // A value that is not true or false is swallowed, and the property
                                // keeps its previous setting.
                                webRequest.UnsafeAuthenticatedConnectionSharing = Convert.ToBoolean(HTTPheader.Value.Trim());
                            }
                            catch
                            {
                                
                            }
                            break;
                        // Connection entries land in a case that sets nothing, which keeps them
                        // away from the default Headers.Add.
                        case "CONNECTION":
                            try
                            {
                            }
                            catch (Exception e)
                            {
                                throw new Exception(e.Message);
                            }
                            break;
                        case "USEDEFAULTCREDENTIALS":
                        case "USEDEFAULT-CREDENTIALS":
                            try
                            {
                                webRequest.UseDefaultCredentials = Convert.ToBoolean(HTTPheader.Value.Trim());
                            }
                            catch (Exception e)
                            {
                                throw new Exception(e.Message);
                            }
                            break;
                        case "REFERER":
                            try
                            {
                                webRequest.Referer = HTTPheader.Value.Trim();
                            }
                            catch (Exception e)
                            {
                                throw new Exception(e.Message);
                            }
                            break;
                        // Content-Length entries are dropped the same way. The length is never
                        // taken from aHeaderSource.
                        case "CONTENT-LENGTH":
                        case "CONTENTLENGTH":
                            break;
                        default:
                            // Any other name is added to the raw header collection with its name
                            // and value trimmed. Headers.Add throws for names that HttpWebRequest
                            // reserves, and that exception is not caught here.
                            webRequest.Headers.Add(HTTPheader.Name.Trim(), HTTPheader.Value.Trim());
                            break;
                        }
                    }
                }
            }
      
            if (CertificateRequest == true)
            {
                // This is reached only when CertificateFile is non-null, so it handles the empty
                // string and returns the prompt text without sending anything.
                if (CertificateFile == "" | CertificateFile == null)
                {
                    Success = false;
                    Text = "Please select a file with the certificate.";
                    return Text;
                }
                X509Certificate certificate;
                // CreateFromCertFile loads the certificate from a file path. A missing or
                // unreadable file throws out of GetData, since no handler surrounds this call.
                certificate = X509Certificate.CreateFromCertFile(CertificateFile);
                webRequest.ClientCertificates.Add(certificate);
            }

            // PreAuthenticate is forced to true after the header loop, which overrides any
            // PREAUTHENTICATE entry from aHeaderSource.
            webRequest.PreAuthenticate = true;
            NetworkCredential nwCredential = new NetworkCredential(UserName, Password);

            webRequest.Credentials = nwCredential;
            // Setting the Authorization Header
            string authInfo = Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(UserName + ":" + Password));

            // The value is built from the Encoding.Default bytes of user:password; for example a:b
            // gives YTpi, so the header reads Basic YTpi. It is written with the indexer after the
            // header loop, so it replaces any Authorization entry from aHeaderSource and goes out
            // on the first request without waiting for a challenge.
            webRequest.Headers["Authorization"]= "Basic " +authInfo;

            if (UseProxy == true)
            {
                // An empty ProxyServer leaves the default proxy in place even when UseProxy is
                // true.
                if (ProxyServer.Length > 0)
                { 
                    if(ProxyServer.StartsWith("http://"))
                    {
                        
                    }
                    else
                    {
                        ProxyServer = "http://" + ProxyServer;
                    }

                    Uri proxyURI = new Uri(ProxyServer);
                    WebProxy myProxy = new System.Net.WebProxy();
                    myProxy.Address = proxyURI;
                    // The proxy gets its own credentials, separate from the server login set
                    // above.
                    myProxy.Credentials = new NetworkCredential(ProxyUserName, ProxyPassword);
                    webRequest.Proxy = myProxy;
                }
            }

            // Timeout governs GetResponse. Reading the response stream below is governed by
            // ReadWriteTimeout instead.
            webRequest.Timeout = TimeOut;

            // Send the data to the webserver


            HttpWebResponse webResponse;

            try
            {
                // Four exception types are turned into a returned message. WebException also
                // covers non-success status codes, so a 404 or 500 here yields only the message
                // text and no body. Any other exception type propagates to the caller.
                webResponse = (HttpWebResponse)webRequest.GetResponse();
            }
            catch (System.Net.ProtocolViolationException e)
            {
                Text = e.Message;
                Success=false;
                return Text;
            }
            catch (System.NotSupportedException e)
            {
                Text = e.Message;
                Success=false;
                return Text;
            }
            catch (System.Net.WebException e)
            {
                Text = e.Message;
                Success=false;
                return Text;
            }
            catch(System.InvalidOperationException e)
            {
                Text = e.Message;
                Success=false;
                return Text;
            }


            // Response headers are appended to the caller's aHeaderResponse list. Entries already
            // in the list are kept, not cleared.
            WebHeaderCollection myWebHeaderCollection = webResponse.Headers; 

            //Update Received
            if (aHeaderResponse != null)
            {
                for (int t = 0; t <= myWebHeaderCollection.AllKeys.Length - 1; t++)
                {
                        string tmpHeaderName = "";

                        // The inner loop copies the key one character at a time, producing a
                        // string equal to the key.
                        for (int n = 0; n <= myWebHeaderCollection.AllKeys.GetValue(t).ToString().Length - 1; n++)
                        {

                            tmpHeaderName = tmpHeaderName + myWebHeaderCollection.AllKeys.GetValue(t).ToString().Substring(n, 1);
                        }

                        HTTPheaders aHTTPheaderResponse = new HTTPheaders();
                        aHTTPheaderResponse.Name = tmpHeaderName;
                        // Only the first element returned by GetValues is stored, so a header that
                        // arrives with several values keeps just the first one.
                        aHTTPheaderResponse.Value = myWebHeaderCollection.GetValues(tmpHeaderName)[0];

                        aHeaderResponse.Add(aHTTPheaderResponse);
                }
            }
        
            try
            {
                // Read Response
                StreamReader responseData = new StreamReader(webResponse.GetResponseStream());

                // Text is still empty at this point, so the body becomes the whole result. The
                // finally block closes the response on both the normal path and the returning
                // catch paths.
                Text += responseData.ReadToEnd();
            }
            catch (System.Net.ProtocolViolationException e)
            {
                return e.Message;

            }
            catch (System.ObjectDisposedException e)
            {
                return e.Message;

            }
            finally
            {
                webResponse.Close();
            }
            webResponse = null;
            webRequest = null;

            return Text;
        }



        /// <summary>
        /// Methode to send a Request to get back a Response from an WWW-Server  
        /// </summary>
        public string SendData(string Url, string UserName, string Password, int TimeOut, ArrayList aHeaderResponse, string Method, ArrayList aHeaderSource, string Data, ref bool Success, string CertificateFile,bool IsText, bool UseProxy, string ProxyServer, string ProxyUserName, string ProxyPassword, ref string HttpText, ref int HttpCode)
        {
            // This uses the same certificate switch as GetData: a non-null path turns it on, and
            // the static CertificatePolicy assignment outlasts this call.
            bool CertificateRequest = false;

            if (CertificateFile != null)
            {
                CertificateRequest = true;
            }


            if (CertificateRequest == true)
            {
                ServicePointManager.CertificatePolicy = new TrustAllCertificatePolicy();
            }

            string Text = "";
            string UrlAdress = Url;


            // A TimeOut below 1 falls back to 10 seconds, so 0 or -5 become 10000 ms after the
            // multiply, while 30 becomes 30000.
            if (TimeOut < 1)
            {
                TimeOut = 10;
            }

            //TimeOut as seconds
            TimeOut = TimeOut * 1000;

            if (UrlAdress.StartsWith("http://", StringComparison.OrdinalIgnoreCase) || UrlAdress.StartsWith("https://", StringComparison.OrdinalIgnoreCase))
            {

            }
            else
            {
                UrlAdress = "http://" + UrlAdress;
            }
            
            // Unlike in GetData, creation errors here are not caught, so a malformed URL or a null
            // Method throws to the caller.
            HttpWebRequest webRequest = (HttpWebRequest)WebRequest.Create(UrlAdress);
            webRequest.Method = Method.ToUpper();
            

            // ContentLength is the UTF-8 byte count of Data, which matches what the StreamWriter
            // below writes, because its default encoding is UTF-8 without a byte-order mark. For
            // example, héllo is 5 characters but 6 bytes.
            if (IsText == true)
            {
                webRequest.ContentType = "text/xml";
                webRequest.ContentLength = Encoding.UTF8.GetByteCount(Data);
            }
            else
            {
                // For non-text data the body is still the string Data, sent with a
                // multipart/form-data type and an extra Content-Transfer-Encoding: binary header.
                webRequest.ContentType = "multipart/form-data";
                webRequest.Headers.Add("Content-Transfer-Encoding", "binary");
                webRequest.ContentLength = Encoding.UTF8.GetByteCount(Data);    
            }

            
            if (UseProxy == true)
            {
                if (ProxyServer.Length > 0)
                { 

                    if(ProxyServer.StartsWith("http://"))
                    {
                        
                    }
                    else
                    {
                        ProxyServer = "http://" + ProxyServer;
                    }


                    Uri proxyURI = new Uri(ProxyServer);
                    WebProxy myProxy = new System.Net.WebProxy();
                    myProxy.Address = proxyURI;
                    myProxy.Credentials = new NetworkCredential(ProxyUserName, ProxyPassword);
                    webRequest.Proxy = myProxy;
            
                }
            }
            
            if (CertificateRequest == true)
            {
                // An empty certificate path returns the prompt text with Success false before any
                // connection is opened.
                if (CertificateFile == "" | CertificateFile == null)
                {
                    Success = false;
                    Text = "Please select a file with the certificate.";
                    return Text;
                }
                X509Certificate certificate;
                certificate = X509Certificate.CreateFromCertFile(CertificateFile);
                webRequest.ClientCertificates.Add(certificate);
            }

            // Credentials and Authorization are set before the header loop here, the reverse of
            // GetData, so a PREAUTHENTICATE entry in aHeaderSource can turn pre-authentication
            // back off.
            webRequest.PreAuthenticate = true;
            NetworkCredential nwCredential = new NetworkCredential(UserName, Password);

            webRequest.Credentials = nwCredential;
            webRequest.Timeout = TimeOut;

            // Setting the Authorization Header
            string authInfo = Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(UserName + ":" + Password));

            // The Basic value is the same as in GetData. Because it is set before the loop, an
            // Authorization entry in aHeaderSource reaches Headers.Add in the default case, which
            // appends to this value instead of replacing it.
            webRequest.Headers["Authorization"]= "Basic " +authInfo;

            if (aHeaderSource != null)
            {
                for (int t=0;t<=aHeaderSource.Count-1;t++)
                {
                    HTTPheaders HTTPheader = (HTTPheaders)aHeaderSource[t];
                    
                    if (HTTPheader.Name != "" & HTTPheader.Name.ToUpper() != "METHOD")
                    {
                        string UcHTTPheaderName = HTTPheader.Name.ToUpper();
                        UcHTTPheaderName = UcHTTPheaderName.Trim();

                        // The mapping matches GetData apart from the transfer-encoding case. Parse
                        // failures in the typed cases still leave the method as plain exceptions,
                        // before anything is sent.
                        switch(UcHTTPheaderName.ToUpper())
                        {
                            case "CONTENTTYPE":
                            case "CONTENT-TYPE":          
                                webRequest.ContentType = HTTPheader.Value.Trim();
                                break;
                            case "USER-AGENT":
                            case "USERAGENT": 
                                webRequest.UserAgent = HTTPheader.Value.Trim();
                                break;
                            case "ACCEPT":
                                webRequest.Accept = HTTPheader.Value.Trim();
                                break;
                            case "KEEPALIVE":
                            case "KEEP-ALIVE":
                                try
                                {
                                    webRequest.KeepAlive = Convert.ToBoolean(HTTPheader.Value.Trim());
                                }
                                catch (Exception ex)
                                {
                                    try
                                    {
                                        if (Convert.ToInt32(HTTPheader.Value.Trim()) > 0)
                                        {
                                            webRequest.KeepAlive = true;
                                        }
                                    }
                                    catch
                                    {
                                        webRequest.KeepAlive = false;
                                    }
                                }
                                break;
                            case "AUTHENTICATION-LEVEL":
                            case "AUTHENTICATIONLEVEL":
        
                                break;
                            case "EXPECT":
                                webRequest.Expect = HTTPheader.Value.Trim();
                                break;
                            case "IFMODIFIEDSINCE":
                                try
                                {
                                    webRequest.IfModifiedSince = Convert.ToDateTime(HTTPheader.Value.Trim());
                                }
                                catch (Exception e)
                                {
                                    throw new Exception(e.Message);
                                }
                                break;
                            case "MAXIMUMAUTOMATICREDIRECTIONS":
                                try
                                {
                                    webRequest.MaximumAutomaticRedirections = Convert.ToInt16(HTTPheader.Value.Trim());
                                }
                                catch (Exception e)
                                {
                                    throw new Exception(e.Message);
                                }
                                break;
                            case "MAXIMUMRESPONSEHEADERSLENGTH":
                                try
                                {
                                    webRequest.MaximumResponseHeadersLength = Convert.ToInt16(HTTPheader.Value.Trim());
                                }
                                catch (Exception e)
                                {
                                    throw new Exception(e.Message);
                                }
                                break;
                            case "MEDIATYPE":
                                webRequest.MediaType = HTTPheader.Value.Trim();
                                break;
                            case "PIPELINED":
                                try
                                {
                                    webRequest.Pipelined = Convert.ToBoolean(HTTPheader.Value.Trim());
                                }
                                catch (Exception e)
                                {
                                    throw new Exception(e.Message);
                                }
                                break;
                            case "PREAUTHENTICATE":
                            case "PRE-AUTHENTICATE":
                                try
                                {
                                    webRequest.PreAuthenticate = Convert.ToBoolean(HTTPheader.Value.Trim());
                                }
                                catch (Exception e)
                                {
                                    throw new Exception(e.Message);
                                }
                                break;
                            case "PROTOCOLVERSION": 

                                break;
                            case "READWRITETIMEOUT": 
                                try
                                {
                                    webRequest.ReadWriteTimeout = Convert.ToInt32(HTTPheader.Value.Trim());
                                }
                                catch (Exception e)
                                {
                                    throw new Exception(e.Message);
                                }
                                break;
                            case "TRANSFERENCODING":
                            case "TRANSFER-ENCODING":
                                // Only chunked, in any case, is understood, and it switches on
                                // SendChunked. Any other value throws with a message and ends the
                                // call before the request stream is opened.
                                switch(HTTPheader.Value.Trim().ToUpper())
                                {
                                    case "CHUNKED":
                                        webRequest.SendChunked = true;
                                        break;
                                    default:
                                        throw new Exception("Not impemented");
                                }
                                break;
                            case "UNSAFEAUTHENTICATEDCONNECTIONSHARING":
                            case "UNSAFE-AUTHENTICATEDCONNECTIONSHARING":
                                try
                                {
                                    webRequest.UnsafeAuthenticatedConnectionSharing = Convert.ToBoolean(HTTPheader.Value.Trim());
                                }
                                catch
                                {
                                
                                }
                                break;
                            case "CONNECTION":
                                try
                                {
                                }
                                catch (Exception e)
                                {
                                    throw new Exception(e.Message);
                                }
                                break;
                            case "USEDEFAULTCREDENTIALS":
                            case "USEDEFAULT-CREDENTIALS":
                                try
                                {
                                    webRequest.UseDefaultCredentials = Convert.ToBoolean(HTTPheader.Value.Trim());
                                }
                                catch (Exception e)
                                {
                                    throw new Exception(e.Message);
                                }
                                break;
                            case "REFERER":
                                try
                                {
                                    webRequest.Referer = HTTPheader.Value.Trim();
                                }
                                catch (Exception e)
                                {
                                    throw new Exception(e.Message);
                                }
                                break;
                            case "CONTENT-LENGTH":
                            case "CONTENTLENGTH":
                                break;
                            default:
                                webRequest.Headers.Add(HTTPheader.Name.Trim(), HTTPheader.Value.Trim());
                                break;
                        }
                    }
                }
            }
            
            // Send the data to the webserver

            StreamWriter reqStream;

            try
            {
                // GetRequestStream opens the connection, so name resolution, connect, proxy and
                // certificate failures surface here and come back as the message with Success set
                // to false.
                reqStream = new StreamWriter(webRequest.GetRequestStream());                
            }
            catch (System.Exception e)
            {
                Text = e.Message;
                Success=false;
                return Text;                
            }

            try
            {
                try
                {
                    // Closing the writer in the finally block flushes Data to the request stream.
                    // A failure during Close is caught by the outer handler, which reports it in
                    // the same way.
                    reqStream.Write(Data);
                }
                catch (System.Exception e)
                {
                    Text = e.Message;
                    Success=false;
                    return Text;
                }
                finally
                {
                    reqStream.Close();
                }
            }
            catch (System.Exception e)
            {
                Text = e.Message;
                Success=false;
                return Text;
            }

            HttpWebResponse webResponse=null;
            try
            {
                // ProtocolViolationException and NotSupportedException return the message in both
                // Text and HttpText, with Success false.
                webResponse = (HttpWebResponse)webRequest.GetResponse();
            }
            catch (System.Net.ProtocolViolationException e)
            {
                Text = e.Message;
                HttpText = e.Message;
                Success=false;
                return Text;
            }
            catch (System.NotSupportedException e)
            {
                Text = e.Message;
                Success = false;
                HttpText = e.Message;
                return Text;
                
            }
            catch (System.Net.WebException e)
            {
                // A WebException that carries a response, such as a 404 or 500 status, is treated
                // as a reply: Success becomes true and processing continues with that response.
                // The body read below then replaces Text, while HttpText keeps the exception
                // message. Without a response, as with a timeout or failed name lookup, the
                // message is returned with Success false.
                try
                {
                    webResponse = (HttpWebResponse)e.Response;

                    if (webResponse != null)
                    {
                        Text = e.Message;
                        HttpText = e.Message;
                        Success = true;
                       
                    }
                    else
                    {
                        Success = false;
                        Text = e.Message;
                        HttpText = e.Message;
                        return Text;
                    }    
                }
                catch (Exception ex)
                {

                    Success = false;
                    Text = ex.Message;
                     HttpText = ex.Message;
                    return Text;

                }
            }            

            // On a normal response Success is not assigned in this method, so the caller's value
            // stands. aHeaderResponse is used here without a null check, so it must be a list.
            WebHeaderCollection myWebHeaderCollection = webResponse.Headers; 

            //Update Received
            for (int t = 0; t <= myWebHeaderCollection.AllKeys.Length - 1; t++)
            {
                string tmpHeaderName = "";

                for (int n = 0; n <= myWebHeaderCollection.AllKeys.GetValue(t).ToString().Length - 1; n++)
                {

                    tmpHeaderName = tmpHeaderName + myWebHeaderCollection.AllKeys.GetValue(t).ToString().Substring(n, 1);
                }

                HTTPheaders aHTTPheaderResponse = new HTTPheaders();
                aHTTPheaderResponse.Name = tmpHeaderName;
                aHTTPheaderResponse.Value = myWebHeaderCollection.GetValues(tmpHeaderName)[0];

                aHeaderResponse.Add(aHTTPheaderResponse);
            }


            try
            {
                // Read Response
                StreamReader responseData = new StreamReader(webResponse.GetResponseStream());

                // Text is assigned, not appended, so any exception message stored above is
                // replaced by the response body.
                Text = responseData.ReadToEnd();
            }
            catch (System.Exception e)
            {
                // A read failure returns the message, while Success and HttpText keep whatever was
                // set above.
                return e.Message;            
            }
            finally
            {
                webResponse.Close();
            }
            webResponse = null;
            webRequest = null;
            
            return Text;
        }


        /// <summary>
        /// Downloads Url to DownloadFileNameWithPath with WebClient and copies the response headers
        /// into aHeaderResponse. It returns null on success and the exception message on any
        /// failure, so a null result is the success signal.
        /// </summary>
        public string GetFile(string Url,string UserName, string Password, int TimeOut, ArrayList aHeaderResponse,bool Success, string CertificateFile, string DownloadFileNameWithPath, bool UseProxy, string ProxyServer, string ProxyUserName, string ProxyPassword)
        {
            try
            {
                WebClient wclient = new WebClient();

                NetworkCredential ns = new NetworkCredential(UserName, Password);    
                
                WebHeaderCollection headers;   // headers requested of server
                WebHeaderCollection rheaders = new WebHeaderCollection();

                HTTPheaders HTTPheader;

                // Setting the Authorization Header
                string authInfo = Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(UserName + ":" + Password));
                rheaders.Add("Authorization","Basic " + authInfo);
                // The server login travels through WebClient.Credentials and is sent when the
                // server issues an authentication challenge.
                wclient.Credentials = ns;
                // DownloadFile blocks until the whole body has been written to the path, creating
                // the file or overwriting an existing one.
                wclient.DownloadFile(Url,DownloadFileNameWithPath);
                headers = wclient.ResponseHeaders;

                // Headers are read by index, and Get(n) returns all values of a name joined by
                // commas, unlike GetData, which keeps only the first value.
                for (int n = 0; n < headers.Count; n++)
                {
                    HTTPheader = new HTTPheaders();
                    HTTPheader.Name = headers.GetKey(n);
                    HTTPheader.Value = headers.Get(n);
                    aHeaderResponse.Add(HTTPheader);
                }
                Success = true;
                
                // The success result is null, not an empty string.
                return null;
            }
            catch (Exception e)
            {
                Success = false;
                return e.Message;
            }
            
        }

        /// <summary>
        /// Uploads FileName with WebClient.UploadFile using Method and the source headers, and
        /// returns the response body decoded byte by byte. On any exception it returns the message
        /// with Success false.
        /// </summary>
        public string SendFile(string Url, string UserName, string Password, int TimeOut, ArrayList aHeaderResponse, string Method, ArrayList aHeaderSource, string FileName, ref bool Success, string CertificateFile, bool UseProxy, string ProxyServer, string ProxyUserName, string ProxyPassword)
        {
            try
            {
                WebClient wclient = new WebClient();
                
                NetworkCredential ns = new NetworkCredential(UserName, Password);    
                
                WebHeaderCollection headers;   // headers requested of server
                WebHeaderCollection rheaders = new WebHeaderCollection();

                // aHeaderResponse is cleared and then first receives every source entry, including
                // METHOD and empty names. After the call it therefore lists the request headers
                // followed by the response headers.
                aHeaderResponse.Clear();
                                
                // aHeaderSource and aHeaderResponse must both be non-null. A null list throws, and
                // the catch reports that as a returned message.
                for(int t=0;t<aHeaderSource.Count;t++)
                {
                    HTTPheaders enHTTPheader = (HTTPheaders)aHeaderSource[t];
                    string name = enHTTPheader.Name;
                    string value = enHTTPheader.Value;
                    aHeaderResponse.Add(enHTTPheader);
                    // As in SendData: METHOD is not sent, ContentType is the Content-Type header.
                    if (name.Trim() == "" | name.Trim().ToUpper() == "METHOD") continue;
                    // Only the spelling CONTENTTYPE, in any case, is renamed. Content-Type passes
                    // through unchanged.
                    if (name.Trim().ToUpper() == "CONTENTTYPE") name = "Content-Type";
                    rheaders.Add(name,value);
                }

                // Setting the Authorization Header
                string authInfo = Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(UserName + ":" + Password));

                // Authorization is added last to the same collection, and the assignment to
                // wclient.Headers then sends all of these headers with the upload.
                rheaders.Add("Authorization","Basic " + authInfo);
                wclient.Headers = rheaders;

                wclient.Credentials = ns;
                // UploadFile sends the file in a multipart/form-data body and returns the raw
                // response bytes.
                byte[] bytes = wclient.UploadFile(Url, Method, FileName);
                headers = wclient.ResponseHeaders;
                HTTPheaders aHTTPheader;

                for (int n = 0; n < headers.Count; n++)
                {
                    aHTTPheader = new HTTPheaders();
                    aHTTPheader.Name = headers.GetKey(n);
                    aHTTPheader.Value = headers.Get(n);
                    aHeaderResponse.Add(aHTTPheader);
                }

                string Text = null;
                // Each byte becomes the char with the same code, 0 to 255, so ASCII survives, but
                // a UTF-8 é (C3 A9) turns into the two characters Ã©. Text starts as null, so an
                // empty response body returns null.
                foreach (byte b in bytes)
                {
                    Text += Convert.ToChar(b);
                }

                // Success is set only after the upload and the header copy have both completed
                // without an exception.
                Success = true;
                return Text;
            }
            catch (Exception e)
            {
                Success = false;
                return e.Message;
            }
        }

    }
}
