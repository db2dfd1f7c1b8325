#!/usr/bin/env python3
"""Stand-in for the maker's licence web server (sw_var.websrv1/websrv2, http://localhost:8074/).

It answers the two pages the program asks for there:
  velriteclive.asp        the liveness page the splash probes: any text means "on line";
  licenza.asp?v100<code>  registration (Fr_Registra) and licenza.asp?chek<...> licence check
                          (splash, ? > Aggiorna Licenza): always refused with "of", so no code
                          is ever accepted and no licence text is ever handed out.
Any other page is 404. Each request is printed. Usage: python3 licence_server.py [port] [address]
"""
import sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit


class Licenza(BaseHTTPRequestHandler):
    def do_GET(self):
        parts = urlsplit(self.path)
        page = parts.path.rsplit("/", 1)[-1].lower()
        if page == "velriteclive.asp":
            self.rispondi(200, "on")
        elif page == "licenza.asp" and parts.query[:4] in ("v100", "chek"):
            self.rispondi(200, "of")
        else:
            self.rispondi(404, "")

    def rispondi(self, code, text):
        body = text.encode("ascii")
        self.send_response(code)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, fmt, *args):
        print("%s %s" % (self.address_string(), fmt % args), flush=True)


if __name__ == "__main__":
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 8074
    host = sys.argv[2] if len(sys.argv) > 2 else "127.0.0.1"
    server = ThreadingHTTPServer((host, port), Licenza)
    print("licence server stand-in on http://%s:%d/" % (host, server.server_port), flush=True)
    server.serve_forever()
