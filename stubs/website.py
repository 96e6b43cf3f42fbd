"""Stand-in for the web site that the launcher asks for updates and the FPS patch.

Run as an HTTP proxy on 127.0.0.1 (http_proxy=http://127.0.0.1:PORT): whatever host a request
names, it answers with the file of that path under FOLDER (stubs/website by default), or 404.
An https address reaches it as CONNECT; it then answers over TLS with website.pem beside it,
a certificate for the site's names that stubs/build.sh makes and Mono is told to trust.
Usage: python3 website.py [FOLDER] [PORT]
"""
import os
import ssl
import sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlparse, unquote

ROOT = os.path.abspath(sys.argv[1] if len(sys.argv) > 1 else os.path.join(os.path.dirname(__file__), "website"))
PORT = int(sys.argv[2]) if len(sys.argv) > 2 else 8080


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        path = os.path.normpath(os.path.join(ROOT, unquote(urlparse(self.path).path).lstrip("/")))
        if not path.startswith(ROOT + os.sep) or not os.path.isfile(path):
            self.send_error(404)
            return
        with open(path, "rb") as f:
            body = f.read()
        self.send_response(200)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def do_CONNECT(self):
        self.send_response(200)
        self.end_headers()
        self.connection = TLS.wrap_socket(self.connection, server_side=True)
        self.rfile, self.wfile = self.connection.makefile("rb"), self.connection.makefile("wb")
        self.close_connection = False


TLS = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
TLS.load_cert_chain(os.path.join(os.path.dirname(os.path.abspath(__file__)), "website.pem"))
ThreadingHTTPServer(("127.0.0.1", PORT), Handler).serve_forever()
