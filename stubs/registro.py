#!/usr/bin/env python3
# Stand-in for the vendor's registration server (licence, an outside host), written from its caller
# src/envio.vb RegisterApplication: it answers every POST with a page that never holds the
# acceptance marker, so every registration is refused. It listens on 127.0.0.1 (port: first
# argument) and the program reaches it as its http_proxy, so a request carries the full URL.
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer

PAGINA = b"<html><body>Registro no aceptado.</body></html>\r\n"


class Registro(BaseHTTPRequestHandler):
    def do_POST(self):
        datos = self.rfile.read(int(self.headers.get("Content-Length", 0)))
        print(self.path, datos.decode("utf-8", "replace").strip(), flush=True)
        self.send_response(200)
        self.send_header("Content-Type", "text/html")
        self.send_header("Content-Length", str(len(PAGINA)))
        self.end_headers()
        self.wfile.write(PAGINA)


HTTPServer(("127.0.0.1", int(sys.argv[1])), Registro).serve_forever()
