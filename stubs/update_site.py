#!/usr/bin/env python3
"""Stand-in for the update site that 检查更新 (TMenu_update_Click) reads: a small web server on
this machine that answers every GET with the HTML file it is given, read anew for each request.
The program reaches it through a proxy setting, e.g. http_proxy=http://127.0.0.1:8080.

Usage: python3 stubs/update_site.py PAGE.html [PORT]   (PORT defaults to 8080)
"""
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer


class Page(BaseHTTPRequestHandler):
    def do_GET(self):
        with open(sys.argv[1], "rb") as page:
            body = page.read()
        self.send_response(200)
        self.send_header("Content-Type", "text/html; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


HTTPServer(("127.0.0.1", int(sys.argv[2]) if len(sys.argv) > 2 else 8080), Page).serve_forever()
