#!/usr/bin/env python3
# Stand-in for SymMover's update server (updates.example), which can't be reached here: serves
# the files of FOLDER over HTTP on 127.0.0.1. The program reaches it as its http_proxy, so each
# request names the whole address ("GET http://updates.example/symmover/latestbuild.txt"); the
# path of that address names the file under FOLDER (FOLDER/symmover/latestbuild.txt).
# Usage: updateserver.py FOLDER [PORT]   (PORT 0 or none: a free one; the port is printed first)
import http.server
import sys
import urllib.parse
from functools import partial


class Handler(http.server.SimpleHTTPRequestHandler):
    def translate_path(self, path):
        return super().translate_path(urllib.parse.urlsplit(path).path)


server = http.server.ThreadingHTTPServer(("127.0.0.1", int(sys.argv[2]) if len(sys.argv) > 2 else 0),
                                         partial(Handler, directory=sys.argv[1]))
print(server.server_address[1], flush=True)
server.serve_forever()
