/*
 * Runs ZensaLin.HTTP.SendData against a local HttpListener that answers one request with a chosen
 * status code and XML body. Serve finds a free port by binding a TcpListener to port 0, reading
 * the port and releasing it, then registers that port as the listener prefix. The answer is
 * written on a background task. The test waits for that task, then expects a 500 answer to still
 * count as success, with "500" in the status text and the body as the result.
 */
using System.Collections;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using Xunit;
using ZensaLin;

// ZensaLin.HTTP reads an error answer, against a loopback HttpListener (the sends
// themselves are tried through the main window in ValvoLia.Tests).
public class HttpTests
{
    // Answers one request with the given code and body.
    static (string url, Task served) Serve(int code, string answer)
    {
        var l = new TcpListener(IPAddress.Loopback, 0); l.Start();
        string url = "http://127.0.0.1:" + ((IPEndPoint)l.LocalEndpoint).Port + "/svc/"; l.Stop();
        var listener = new HttpListener();
        listener.Prefixes.Add(url);
        listener.Start();
        var task = Task.Run(() =>
        {
            var ctx = listener.GetContext();
            byte[] b = Encoding.UTF8.GetBytes(answer);
            ctx.Response.StatusCode = code;
            ctx.Response.ContentType = "text/xml";
            ctx.Response.ContentLength64 = b.Length;
            ctx.Response.OutputStream.Write(b, 0, b.Length);
            ctx.Response.Close();
            // The listener is stopped after this single answer, so a second request to the same
            // URL gets no answer.
            listener.Stop();
        });
        return (url, task);
    }

    [Fact]
    public void SendData_returns_the_body_of_an_error_answer_with_its_status_text()
    {
        var (url, served) = Serve(500, "<fault/>");
        bool success = false; string httpText = ""; int httpCode = 0;
        string result = new HTTP().SendData(url, "", "", 10, new ArrayList(), "POST", null, "<a/>",
            ref success, null, true, false, "", "", "", ref httpText, ref httpCode);
        // Waiting here makes sure the answer was fully written and the listener stopped before the
        // assertions run.
        served.Wait();
        Assert.True(success);
        Assert.Contains("500", httpText);
        Assert.Equal("<fault/>", result);
    }
}
