#!/usr/bin/env python3
"""Stand-in for the SAP system behind the LORVATRO Connector (a host that can't be had).

Serves on 127.0.0.1 what VELVAFEN (EXC, frmEXC) and ValvoLia's LORVATRO Connector menus send:
  POST  SOAP call of /LORVATRO1/GFMC_FUNCTION_LIST (EXC.GenerateRequestEXCFM): the function modules
        of functions.json whose names match the request's I_FILTER (SQL LIKE: % any text, _ one
        character; * also any text), texts in the sap-language header's language (EN when absent).
  GET   ?ifwsdl&operation=NAME  (EXC.GenerateRequestEXCFMSimple, ValvoLia's "WSDL (GET)"): the function's
        interface as XML with EPOFMIF_OPERATION, EPOFMIF_URI, EPOFMIF_REQUEST, EPOFMIF_RESPONSE;
        ?ifjson&operation=NAME[&callback=C]: the same as JSON ("OPERATION", "URI", "REQUEST",
        "RESPONSE"; sample values give each field's type, e.g. "CHAR(12)"), wrapped as C(...) when
        a callback is given (JSONP). The operation falls back to the soapAction header;
        json_format/json_strip are accepted and not used.
A sap-client header naming a client that functions.json doesn't list gets a logon fault; other
calls get a SOAP fault (POST) or 404/400 (GET). User and password are not checked.
Start: python3 stubs/connector/server.py [--port 8787] [--data stubs/connector/functions.json]
"""
import argparse, json, os, re, sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit, parse_qsl
from xml.sax.saxutils import escape
import xml.etree.ElementTree as ET

SOAP_NS = "http://schemas.xmlsoap.org/soap/envelope/"
NS_BASE = "http://www.sapvendor.example/gfmc/"
LIST_FM = "/LORVATRO1/GFMC_FUNCTION_LIST"
DATA = os.path.join(os.path.dirname(os.path.abspath(__file__)), "functions.json")


def data():
    with open(DATA, encoding="utf-8") as f:
        return json.load(f)


def functions():
    return data()["functions"]


def xml_name(fm):           # SAP writes "/" in names as "_-" in XML
    return fm.replace("/", "_-")


def text_of(fm, lang):
    t = fm.get("text", {})
    return t.get(lang) or t.get("EN") or next(iter(t.values()), "")


def like(pattern):
    out = ""
    for ch in pattern.upper():
        out += ".*" if ch in "%*" else "." if ch == "_" else re.escape(ch)
    return re.compile(out + r"\Z")


def is_table(p, section):
    return "fields" in p and (section == "TABLES" or p.get("type") == "TABLE")


def xml_param(p, section):
    occ = "MINOCCURS='%d'" % (0 if p.get("optional") or section == "TABLES" else 1)
    if is_table(p, section):
        rows = "".join(xml_param(f, "") for f in p["fields"])
        return "<%s MAXOCCURS='unbounded' %s TYPE='TABLE'><item>%s</item></%s>" % (p["name"], occ, rows, p["name"])
    if "fields" in p:
        inner = "".join(xml_param(f, "") for f in p["fields"])
        return "<%s MAXOCCURS='1' %s TYPE='STRUCTURE'>%s</%s>" % (p["name"], occ, inner, p["name"])
    return "<%s LENGTH='%d' MAXOCCURS='1' %s TYPE='%s'></%s>" % (
        p["name"], p.get("length", 0), occ, p.get("type", "CHAR"), p["name"])


def xml_sections(fm, first):
    return "".join("<%s>%s</%s>" % (s, "".join(xml_param(p, s) for p in fm.get(s.lower(), [])), s)
                   for s in (first, "CHANGING", "TABLES"))


def json_param(p, section):
    if "fields" in p:
        row = {f["name"]: json_param(f, "") for f in p["fields"]}
        return [row] if is_table(p, section) else row
    if p.get("type") in ("INT1", "INT2", "INT4", "DEC", "FLTP"):
        return 0
    return "%s(%d)" % (p.get("type", "CHAR"), p.get("length", 0))   # sample: the field's type


def json_sections(fm, first):
    return {s: {p["name"]: json_param(p, s) for p in fm.get(s.lower(), [])} for s in (first, "CHANGING", "TABLES")}


def fault(code, message):
    return ("<soap:Envelope xmlns:soap='%s'><soap:Body><soap:Fault><faultcode>soap:%s</faultcode>"
            "<faultstring>%s</faultstring></soap:Fault></soap:Body></soap:Envelope>" % (SOAP_NS, code, escape(message)))


class Handler(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"

    def answer(self, status, ctype, body):
        data = body.encode("utf-8")
        self.send_response(status)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def bad_client(self):      # SAP refuses a logon to a client it doesn't have; empty = default client
        client = (self.headers.get("sap-client") or "").strip()
        if client and client not in data().get("clients", [client]):
            self.answer(500, "text/xml; charset=utf-8", fault("Client", "Logon failed: client %s is not available in this system" % client))
            return True
        return False

    def do_POST(self):
        if self.bad_client():
            return
        body = self.rfile.read(int(self.headers.get("Content-Length") or 0))
        if "ifwsdl" in self.path or "ifjson" in self.path:   # an interface query sent with the program's current method (ValvoLia's "BRAVIBEX WSDL (GET)" uses POST in GET-POST mode)
            return self.do_GET()
        try:
            call = list(ET.fromstring(body).find("{%s}Body" % SOAP_NS))[0]
        except Exception:
            return self.answer(500, "text/xml; charset=utf-8", fault("Client", "No SOAP call in the request body"))
        name = call.tag.split("}")[-1].replace("_-", "/")
        known = {f["name"]: f for f in functions()}
        if name != LIST_FM:
            why = "is not run by the Connector stand-in" if name in known else "does not exist"
            return self.answer(500, "text/xml; charset=utf-8", fault("Server", "Function module %s %s" % (name, why)))
        flt = next((e.text or "" for e in call.iter() if e.tag.split("}")[-1] == "I_FILTER"), "").strip() or "%"
        lang = (self.headers.get("sap-language") or "EN").strip().upper()
        rows = "".join("<item><FUNCNAME>%s</FUNCNAME><STEXT>%s</STEXT></item>" % (escape(f["name"]), escape(text_of(f, lang)))
                       for f in functions() if like(flt).match(f["name"]))
        e = xml_name(LIST_FM)
        self.answer(200, "text/xml; charset=utf-8",
                    "<soap-env:Envelope xmlns:soap-env='%s'><soap-env:Body><%sResponse xmlns='%s%s'><EXPORT>"
                    "<E_FUNCTIONS>%s</E_FUNCTIONS></EXPORT><CHANGING></CHANGING><TABLES></TABLES></%sResponse>"
                    "</soap-env:Body></soap-env:Envelope>" % (SOAP_NS, e, NS_BASE, e, rows, e))

    def do_GET(self):
        if self.bad_client():
            return
        url = urlsplit(self.path)
        query = dict(parse_qsl(url.query, keep_blank_values=True))
        op = (query.get("operation") or self.headers.get("soapAction") or "").strip().strip('"')
        if "ifwsdl" not in query and "ifjson" not in query:
            return self.answer(400, "text/plain", "Ask for an interface: ?ifwsdl&operation=NAME or ?ifjson&operation=NAME\n")
        fm = next((f for f in functions() if f["name"] == op.replace("_-", "/")), None)
        if fm is None:
            return self.answer(404, "text/plain", "Function module %s does not exist\n" % op)
        uri = "http://%s%s" % (self.headers.get("Host") or "127.0.0.1:%d" % self.server.server_port, url.path)
        if "ifwsdl" in query:
            e = xml_name(fm["name"])
            return self.answer(200, "text/xml; charset=utf-8",
                               "<?xml version='1.0' encoding='utf-8'?><soap-env:Envelope xmlns:soap-env='%s'><soap-env:Body>"
                               "<%sResponse xmlns='%s%s'><EPOFMIF_OPERATION>%s</EPOFMIF_OPERATION><EPOFMIF_URI>%s</EPOFMIF_URI>"
                               "<EPOFMIF_REQUEST>%s</EPOFMIF_REQUEST><EPOFMIF_RESPONSE>%s</EPOFMIF_RESPONSE></%sResponse>"
                               "</soap-env:Body></soap-env:Envelope>"
                               % (SOAP_NS, e, NS_BASE, e, escape(fm["name"]), escape(uri),
                                  xml_sections(fm, "IMPORT"), xml_sections(fm, "EXPORT"), e))
        text = json.dumps({"OPERATION": fm["name"], "URI": uri, "REQUEST": json_sections(fm, "IMPORT"),
                           "RESPONSE": json_sections(fm, "EXPORT")}, separators=(",", ":"))
        if query.get("callback"):
            return self.answer(200, "application/javascript", "%s(%s)" % (query["callback"], text))
        self.answer(200, "application/json", text)


if __name__ == "__main__":
    a = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    a.add_argument("--port", type=int, default=8787)
    a.add_argument("--data", default=DATA)
    args = a.parse_args()
    DATA = args.data
    print("LORVATRO Connector stand-in on http://127.0.0.1:%d/lorvatro1soa/xmlhandler/EPOFM" % args.port, file=sys.stderr)
    ThreadingHTTPServer(("127.0.0.1", args.port), Handler).serve_forever()
