/*
 * Drives the VELVAFEN connector wizard against a loopback HttpListener that plays back canned SOAP
 * answers and records what each request carried. Serve hands out one answer per incoming request,
 * in order. It returns a task whose result, the recorded requests, is ready only after every
 * answer has gone out. The first test calls the internal EXC class's function-list request by
 * reflection and checks its body and SAP headers. The second steps the frmEXC form through its
 * private methods: it lists functions, fails on an empty timeout, then fetches the chosen
 * function's interface by GET.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Threading.Tasks;
using System.Windows.Forms;
using System.Xml;
using VELVAFEN;
using Xunit;

// The LORVATRO Connector wizard (VELVAFEN) against a loopback HttpListener on 127.0.0.1.
public class ConnectorTests
{
    /// <summary>
    /// Query keeps its leading "?", as Uri.Query returns it.
    /// </summary>
    class Seen { public string Method, Query, Body; public NameValueHeaders Headers; }
    /// <summary>
    /// Header names compare without case, so "soapAction" is found however the client spelled the
    /// header.
    /// </summary>
    class NameValueHeaders : Dictionary<string, string> { public NameValueHeaders() : base(StringComparer.OrdinalIgnoreCase) { } }

    const string Base = "http://www.sapvendor.example/gfmc/";

    // Serves the given answers one after another (one per request) and records each request.
    static (string url, Task<List<Seen>> seen) Serve(params string[] answers)
    {
        // Binding to port 0 lets the system pick a free port, which is read and released for the
        // HttpListener.
        var tcp = new TcpListener(IPAddress.Loopback, 0); tcp.Start();
        int port = ((IPEndPoint)tcp.LocalEndpoint).Port; tcp.Stop();
        string url = "http://127.0.0.1:" + port + "/lorvatro1soa/xmlhandler/EPOFM";
        var listener = new HttpListener();
        // The prefix is the whole host, so the EPOFM path and any query string sent to this port
        // are accepted.
        listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
        listener.Start();
        var task = Task.Run(() =>
        {
            var all = new List<Seen>();
            foreach (string answer in answers)
            {
                var ctx = listener.GetContext();
                // The body is read in full before the answer is written.
                var s = new Seen { Method = ctx.Request.HttpMethod, Query = ctx.Request.Url.Query,
                    Body = new StreamReader(ctx.Request.InputStream).ReadToEnd(), Headers = new NameValueHeaders() };
                foreach (string k in ctx.Request.Headers.AllKeys) s.Headers[k] = ctx.Request.Headers[k];
                all.Add(s);
                byte[] b = Encoding.UTF8.GetBytes(answer);
                ctx.Response.ContentType = "text/xml";
                ctx.Response.ContentLength64 = b.Length;
                ctx.Response.OutputStream.Write(b, 0, b.Length);
                ctx.Response.Close();
            }
            // The listener stops after the last answer, so any extra request is left unanswered.
            listener.Stop();
            return all;
        });
        return (url, task);
    }

    [Fact]
    public void Function_list_request_carries_the_pattern_and_the_three_SAP_headers()
    {
        var (url, seen) = Serve("<answer/>");
        // EXC is internal, so it is found by name, and CreateInstance with true allows a
        // non-public constructor.
        var exc = typeof(frmEXC).Assembly.GetType("VELVAFEN.EXC");   // internal class of VELVAFEN
        // The test expects the first argument to become I_FILTER, "100" and "DE" to become the
        // sap-client and sap-language headers, and the last argument to become soapAction.
        string result = (string)exc.GetMethod("GenerateRequestEXCFM").Invoke(Activator.CreateInstance(exc, true),
            new object[] { "BAPI_USER_%", url, "u", "p", 10, null, "100", "DE", "/LORVATRO1/GFMC_FUNCTION_LIST" });

        // Result blocks until the single answer has been served.
        var s = seen.Result[0];
        Assert.Equal("<answer/>", result);
        Assert.Equal("POST", s.Method);
        var doc = new XmlDocument(); doc.LoadXml(s.Body);
        Assert.Equal("BAPI_USER_%", doc.GetElementsByTagName("I_FILTER")[0].InnerText);
        // The root's first child's first child is the operation element;
        // "/LORVATRO1/GFMC_FUNCTION_LIST" must appear there with each "/" written as "_-".
        Assert.Equal("_-LORVATRO1_-GFMC_FUNCTION_LIST", doc.DocumentElement.FirstChild.FirstChild.LocalName);
        Assert.Equal("100", s.Headers["sap-client"]);
        Assert.Equal("DE", s.Headers["sap-language"]);
        Assert.Equal("/LORVATRO1/GFMC_FUNCTION_LIST", s.Headers["soapAction"]);
    }

    [Fact]
    public void Wizard_lists_the_answered_functions_and_fetches_the_chosen_interface()
    {
        string ns = Base + "_-LORVATRO1_-GFMC_FUNCTION_LIST";
        string list = "<soap-env:Envelope xmlns:soap-env='http://schemas.xmlsoap.org/soap/envelope/'><soap-env:Body>"
            + "<_-LORVATRO1_-GFMC_FUNCTION_LISTResponse xmlns='" + ns + "'><EXPORT><E_FUNCTIONS>"
            + "<item><FUNCNAME>BAPI_USER_GET_DETAIL</FUNCNAME><STEXT>Read user details</STEXT></item>"
            + "<item><FUNCNAME>BAPI_USER_GETLIST</FUNCNAME><STEXT>List of users</STEXT></item>"
            + "</E_FUNCTIONS></EXPORT></_-LORVATRO1_-GFMC_FUNCTION_LISTResponse></soap-env:Body></soap-env:Envelope>";
        string iface = "<?xml version='1.0' encoding='utf-8'?><BAPI_USER_GETLISTResponse xmlns='" + Base + "BAPI_USER_GETLIST'>"
            + "<EPOFMIF_OPERATION>BAPI_USER_GETLIST</EPOFMIF_OPERATION><EPOFMIF_URI>http://127.0.0.1/x</EPOFMIF_URI>"
            + "<EPOFMIF_REQUEST><IMPORT></IMPORT></EPOFMIF_REQUEST><EPOFMIF_RESPONSE><EXPORT></EXPORT></EPOFMIF_RESPONSE></BAPI_USER_GETLISTResponse>";
        var (url, seen) = Serve(list, iface);

        var f = new frmEXC { URL = url + "?ifwsdl&operation=OLD", User = "u", Password = "p", Timeout = "10", SAP_Client = "100", SAP_Language = "EN" };
        f.Show();
        ((LORVATRO.UI.EPOtextbox)Get(f, "txtFilter")).Caption = "BAPI_USER_%";
        // NextAction sends the filter and gets the first canned answer, whose two items become the
        // list rows.
        Call(f, "NextAction");
        var lv = (ListView)Get(f, "listViewEXC");
        Assert.Equal(2, lv.Items.Count);
        // Row 1 is the second item, and its sub-item 1 holds that item's STEXT.
        Assert.Equal("List of users", lv.Items[1].SubItems[1].Text);

        // With an empty timeout, CreateOutput must send nothing; a request here would use up the
        // second answer.
        f.txtTimeout.Caption = "";
        Call(f, "CreateOutput");
        Assert.NotEqual(DialogResult.OK, f.DialogResult);   // no request could be made
        f.txtTimeout.Caption = "10";

        // Selecting row 1 picks BAPI_USER_GETLIST.
        lv.Items[1].Selected = true;
        Call(f, "CreateOutput");

        var get = seen.Result[1];
        Assert.Equal("GET", get.Method);
        // The operation in the configured query is replaced by the chosen function:
        // "?ifwsdl&operation=OLD" becomes "?ifwsdl&operation=BAPI_USER_GETLIST".
        Assert.Equal("?ifwsdl&operation=BAPI_USER_GETLIST", get.Query);
        Assert.Equal("BAPI_USER_GETLIST", get.Headers["soapAction"]);
        Assert.Equal(DialogResult.OK, f.DialogResult);
        Assert.Equal(frmEXC.EnmResponseType.WSDL, f.responseType);
        Assert.Contains("<EPOFMIF_OPERATION>BAPI_USER_GETLIST</EPOFMIF_OPERATION>", f.EXCResponse);
    }

    /// <summary>
    /// GetField gives null for an unknown name, so a misspelled field shows up as a
    /// NullReferenceException.
    /// </summary>
    static object Get(frmEXC f, string field) =>
        typeof(frmEXC).GetField(field, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);

    /// <summary>
    /// An exception thrown inside the called method arrives wrapped in TargetInvocationException.
    /// </summary>
    static void Call(frmEXC f, string method) =>
        typeof(frmEXC).GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, null);
}
