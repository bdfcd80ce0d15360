#!/usr/bin/env python3
"""Stand-in for the supplier's store web service and download server used by PackageService/PublicStore
(042) and the update service (016). Serves on 127.0.0.1 only:
  GET  /<path>                      a file below the data folder (shared files, packages)
  GET  /packages?licenceId=ID       the package list of a licence: <data>/packages/<ID>.xml (root TestPackages)
  POST /feedback?licenceId=ID       an installation feedback XML, stored as <data>/feedback/<ID>_<n>.xml
Usage: public_store.py <data folder> [port]   (port 8042 by default)
"""
import os
import sys
import xml.dom.minidom
from http.server import HTTPServer, SimpleHTTPRequestHandler
from urllib.parse import urlparse, parse_qs

DATA = os.path.abspath(sys.argv[1] if len(sys.argv) > 1 else ".")


class Handler(SimpleHTTPRequestHandler):
    def __init__(self, *args, **kwargs):
        super().__init__(*args, directory=DATA, **kwargs)

    def licence_id(self):
        ids = parse_qs(urlparse(self.path).query).get("licenceId", [""])
        return os.path.basename(ids[0])

    def answer(self, code, text):
        body = text.encode("utf-8")
        self.send_response(code)
        self.send_header("Content-Type", "text/xml; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def do_GET(self):
        if urlparse(self.path).path.rstrip("/") == "/packages":
            path = os.path.join(DATA, "packages", self.licence_id() + ".xml")
            if not self.licence_id() or not os.path.isfile(path):
                return self.answer(404, "<error>unknown licence</error>")
            with open(path, encoding="utf-8") as f:
                return self.answer(200, f.read())
        return super().do_GET()

    def do_POST(self):
        if urlparse(self.path).path.rstrip("/") != "/feedback" or not self.licence_id():
            return self.answer(404, "<error>unknown request</error>")
        body = self.rfile.read(int(self.headers.get("Content-Length", 0)))
        try:
            xml.dom.minidom.parseString(body)
        except Exception as e:
            return self.answer(400, "<error>%s</error>" % e)
        folder = os.path.join(DATA, "feedback")
        os.makedirs(folder, exist_ok=True)
        n = len(os.listdir(folder)) + 1
        with open(os.path.join(folder, "%s_%d.xml" % (self.licence_id(), n)), "wb") as f:
            f.write(body)
        return self.answer(200, "<ok/>")


if __name__ == "__main__":
    port = int(sys.argv[2]) if len(sys.argv) > 2 else 8042
    HTTPServer(("127.0.0.1", port), Handler).serve_forever()
