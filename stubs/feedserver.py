#!/usr/bin/env python3
# Stand-in for the news sites (rss.detik.com, sindikasi.okezone.com), which can't be reached here.
# A proxy on 127.0.0.1: point http_proxy at it, and each "GET http://host/path" is answered with
# the file FOLDER/host/path (stubs/feeds/ by default), or 404 where there is none.
# Usage: python3 feedserver.py PORT [FOLDER]
import os, sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit

folder = sys.argv[2] if len(sys.argv) > 2 else os.path.join(os.path.dirname(os.path.abspath(__file__)), "feeds")


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlsplit(self.path)
        name = os.path.join(folder, url.hostname or "", url.path.lstrip("/"))
        if not os.path.isfile(name):
            self.send_error(404)
            return
        with open(name, "rb") as f:
            body = f.read()
        self.send_response(200)
        self.send_header("Content-Type", "application/rss+xml")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


ThreadingHTTPServer(("127.0.0.1", int(sys.argv[1])), Handler).serve_forever()
