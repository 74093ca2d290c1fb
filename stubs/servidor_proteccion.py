#!/usr/bin/env python3
# STAND-IN for the program's protection (version/licence) server, which cannot be had here.
# It always refuses: every request gets 403 Forbidden, so ModSeguridad.ProteccionXVersionHTTP is
# False and the program says "Missing files" and ends. Listens on 127.0.0.1, port given as the
# first argument (default 8095, the port of My.Settings.URLProteccion).
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer


class Rechazo(BaseHTTPRequestHandler):
    def do_GET(self):
        self.send_response(403)
        self.send_header("Content-Length", "0")
        self.end_headers()

    do_POST = do_HEAD = do_GET

    def log_message(self, *args):
        pass


HTTPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 8095), Rechazo).serve_forever()
