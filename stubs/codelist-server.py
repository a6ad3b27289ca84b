#!/usr/bin/env python3
"""Stand-in for the code-list server (downloads.example): answers GET requests, proxy-style ones
(GET http://downloads.example/path) too, from the files under stubs/ by the URL's path,
on 127.0.0.1 at a free port, which it prints first."""
import http.server, os, urllib.parse


class Handler(http.server.SimpleHTTPRequestHandler):
    def translate_path(self, path):
        return super().translate_path(urllib.parse.urlsplit(path).path)


os.chdir(os.path.dirname(os.path.abspath(__file__)))
server = http.server.ThreadingHTTPServer(("127.0.0.1", 0), Handler)
print(server.server_port, flush=True)
server.serve_forever()
