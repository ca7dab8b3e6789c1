#!/usr/bin/env python3
"""Stand-in for the web sites the plugins fetch (maps, cinemas, weather, news, fuel prices,
horoscopes): one small local HTTP proxy. The program reaches it through its own proxy settings
(ProxyUsed true, ProxyAddress 127.0.0.1, ProxyPort = the port given here, default 8088).
Each site is a module in sites/ with HOSTS (the host names it answers) and
handle(url) -> (status, content_type, body), url being urllib.parse.urlsplit of the request:
every page is built from the request's parameters and the module's own small data.
Usage: server.py [port]"""
import importlib, os, pkgutil, sys, traceback
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit

sys.path.insert(0, os.path.dirname(os.path.abspath(__file__)))
SITES = {}
for m in pkgutil.iter_modules([os.path.join(os.path.dirname(os.path.abspath(__file__)), "sites")]):
    mod = importlib.import_module("sites." + m.name)
    for host in mod.HOSTS:
        SITES[host.lower()] = mod


class Proxy(BaseHTTPRequestHandler):
    def answer(self):
        url = urlsplit(self.path if "://" in self.path else "http://" + self.headers.get("Host", "") + self.path)
        site = SITES.get((url.hostname or "").lower())
        try:
            status, ctype, body = site.handle(url) if site else (404, "text/plain", "no such site here")
        except Exception:
            traceback.print_exc()
            status, ctype, body = 500, "text/plain", "error"
        data = body.encode("utf-8") if isinstance(body, str) else body
        self.send_response(status)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(data)))
        self.send_header("Connection", "close")
        self.end_headers()
        if self.command != "HEAD":
            self.wfile.write(data)

    do_GET = do_POST = do_HEAD = answer


if __name__ == "__main__":
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 8088
    ThreadingHTTPServer(("127.0.0.1", port), Proxy).serve_forever()
