#!/usr/bin/env python3
"""Stand-in for the update web site: serves the files of a folder on 127.0.0.1, also to a client that
uses it as its HTTP proxy (the whole URL in the request line), so http_proxy=http://127.0.0.1:PORT
brings the program's own update URL here.

    python3 updateserver.py FOLDER [PORT]    (PORT defaults to 8080)
"""
import functools
import http.server
import sys
import urllib.parse


class Handler(http.server.SimpleHTTPRequestHandler):
    def translate_path(self, path):
        return super().translate_path(urllib.parse.urlsplit(path).path)


folder = sys.argv[1]
port = int(sys.argv[2]) if len(sys.argv) > 2 else 8080
handler = functools.partial(Handler, directory=folder)
http.server.ThreadingHTTPServer(("127.0.0.1", port), handler).serve_forever()
