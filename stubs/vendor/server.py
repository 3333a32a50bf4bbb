#!/usr/bin/env python3
"""Stand-in for the vendor's web hosts, which can't be had here (not the vendor's code).

The program posts (LORVATRO.XMLProtocolModule.HTTP.POST) to
  http://www.registration.example/myXMLTransmitter.php  - registration / activation request
                                                          (LORVATROLicence's frmRegistration): always refused here
  http://www.vendor.example/myXMLTransmitter.php        - feedback (LORVATROLicence's frmFeedBack): the message
                                                          is appended to the feedback file
The URLs stay as the code has them: run the program with http_proxy pointing at this server
(Mono's WebRequest honours http_proxy / no_proxy), so requests to those hosts come here.
Other hosts are answered 502, so nothing else leaves the machine through it.

  python3 stubs/vendor/server.py [--port 8099] [--feedback FILE]
"""
import argparse
import datetime
import html
import http.server
import urllib.parse

REGISTRATION_HOST = "www.registration.example"
FEEDBACK_HOST = "www.vendor.example"


class Handler(http.server.BaseHTTPRequestHandler):
    feedback_file = "feedback.txt"

    def _host(self):
        # As a proxy the request line holds the absolute URL; else the Host header names the host.
        host = urllib.parse.urlsplit(self.path).hostname or self.headers.get("Host", "")
        return host.split(":")[0].lower()

    def _answer(self, status, text):
        body = text.encode("utf-8")
        self.send_response(status)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def do_POST(self):
        length = int(self.headers.get("Content-Length") or 0)
        data = self.rfile.read(length).decode("utf-8", "replace")
        host = self._host()
        if host == REGISTRATION_HOST:
            self._answer(403, "Registration refused: the registration server is not available here.")
        elif host == FEEDBACK_HOST:
            with open(self.feedback_file, "a", encoding="utf-8") as f:
                f.write("--- %s\n%s\n" % (datetime.datetime.now().isoformat(timespec="seconds"),
                                          html.unescape(data)))
            self._answer(200, "Thank you, your feedback was received.")
        else:
            self._answer(502, "Host not served by the vendor stand-in: %s" % host)

    def do_GET(self):
        self._answer(405, "Only POST is served.")


def main():
    ap = argparse.ArgumentParser(description="Stand-in for the vendor's registration and feedback hosts")
    ap.add_argument("--port", type=int, default=8099)
    ap.add_argument("--feedback", default="feedback.txt", help="file the feedback messages are appended to")
    args = ap.parse_args()
    Handler.feedback_file = args.feedback
    server = http.server.ThreadingHTTPServer(("127.0.0.1", args.port), Handler)
    print("vendor stand-in on http://127.0.0.1:%d, feedback -> %s" % (args.port, args.feedback), flush=True)
    server.serve_forever()


if __name__ == "__main__":
    main()
