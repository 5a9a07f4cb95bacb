# Test web server for pluginCore's WebDownload/WebUpload tests: GET serves the files under ROOT, POST/PUT
# store the uploaded file (the file part of a multipart body, else the whole body) as ROOT/<path>.
import http.server
import os
import sys


class Handler(http.server.SimpleHTTPRequestHandler):
    protocol_version = "HTTP/1.1"

    def do_POST(self):
        self.store()

    def do_PUT(self):
        self.store()

    def store(self):
        body = self.rfile.read(int(self.headers.get("Content-Length", 0)))
        ctype = self.headers.get("Content-Type", "")
        if "multipart/form-data" in ctype:
            boundary = ctype.split("boundary=")[1].strip('"').encode()
            part = body.split(b"--" + boundary)[1]
            body = part.split(b"\r\n\r\n", 1)[1].rsplit(b"\r\n", 1)[0]
        target = os.path.join(self.directory, self.path.lstrip("/"))
        os.makedirs(os.path.dirname(target), exist_ok=True)
        with open(target, "wb") as f:
            f.write(body)
        self.send_response(200)
        self.send_header("Content-Length", "0")
        self.end_headers()


if __name__ == "__main__":
    port, root = int(sys.argv[1]), sys.argv[2]
    handler = lambda *a, **k: Handler(*a, directory=root, **k)
    http.server.ThreadingHTTPServer(("127.0.0.1", port), handler).serve_forever()
