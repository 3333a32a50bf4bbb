using System;
using System.Collections;
using System.Linq;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using Xunit;
using ZensaLin;

// Jobs 2 and 3: ZensaLin.HTTP sends a request and reads the answer, against a loopback HttpListener.
public class HttpTests
{
    class Seen { public string Method, Body, Header, ContentType; }

    static int FreePort()
    {
        var l = new TcpListener(IPAddress.Loopback, 0); l.Start();
        int port = ((IPEndPoint)l.LocalEndpoint).Port; l.Stop(); return port;
    }

    // Serves one request: records what arrived and answers with the given code and body.
    static (string url, Task<Seen> seen) Serve(int code, string answer)
    {
        string url = "http://127.0.0.1:" + FreePort() + "/svc/";
        var listener = new HttpListener();
        listener.Prefixes.Add(url);
        listener.Start();
        var task = Task.Run(() =>
        {
            var ctx = listener.GetContext();
            var s = new Seen
            {
                Method = ctx.Request.HttpMethod,
                Body = new StreamReader(ctx.Request.InputStream).ReadToEnd(),
                Header = ctx.Request.Headers["X-Test"],
                ContentType = ctx.Request.ContentType
            };
            byte[] b = Encoding.UTF8.GetBytes(answer);
            ctx.Response.StatusCode = code;
            ctx.Response.ContentType = "text/xml";
            ctx.Response.ContentLength64 = b.Length;
            ctx.Response.AddHeader("X-Answer", "yes");
            ctx.Response.OutputStream.Write(b, 0, b.Length);
            ctx.Response.Close();
            listener.Stop();
            return s;
        });
        return (url, task);
    }

    static ArrayList Headers(params string[] nameValue)
    {
        var a = new ArrayList();
        for (int i = 0; i < nameValue.Length; i += 2)
            a.Add(new HTTPheaders { Name = nameValue[i], Value = nameValue[i + 1] });
        return a;
    }

    [Fact]
    public void SendData_delivers_body_method_and_headers_and_returns_the_answer()
    {
        var (url, seen) = Serve(200, "<ok>1</ok>");
        var answerHeaders = new ArrayList();
        bool success = false; string httpText = ""; int httpCode = 0;
        string result = new HTTP().SendData(url, "u", "p", 10, answerHeaders, "put",
            Headers("X-Test", "abc", "Content-Type", "application/xml", "METHOD", "PUT"), "<a>b</a>",
            ref success, null, true, false, "", "", "", ref httpText, ref httpCode);

        var s = seen.Result;
        Assert.Equal("PUT", s.Method);
        Assert.Equal("<a>b</a>", s.Body);
        Assert.Equal("abc", s.Header);
        Assert.Equal("application/xml", s.ContentType);
        Assert.Equal("<ok>1</ok>", result);
        Assert.Contains(answerHeaders.Cast<HTTPheaders>(), h => h.Name == "X-Answer" && h.Value == "yes");
    }

    [Fact]
    public void SendData_returns_the_body_of_an_error_answer_with_its_status_text()
    {
        var (url, seen) = Serve(500, "<fault/>");
        bool success = false; string httpText = ""; int httpCode = 0;
        string result = new HTTP().SendData(url, "", "", 10, new ArrayList(), "POST", null, "<a/>",
            ref success, null, true, false, "", "", "", ref httpText, ref httpCode);
        seen.Wait();
        Assert.True(success);
        Assert.Contains("500", httpText);
        Assert.Equal("<fault/>", result);
    }

    [Fact]
    public void GetData_sends_the_method_and_headers_and_returns_the_body()
    {
        var (url, seen) = Serve(200, "hello");
        var answerHeaders = new ArrayList();
        string result = new HTTP().GetData(url, "", "", 10, answerHeaders, "get", Headers("X-Test", "q"),
            false, null, false, "", "", "");
        var s = seen.Result;
        Assert.Equal("GET", s.Method);
        Assert.Equal("q", s.Header);
        Assert.Equal("hello", result);
        Assert.NotEmpty(answerHeaders);
    }
}
