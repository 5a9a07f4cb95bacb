# Exchange / Office 365 remote PowerShell endpoints for the pluginMail tests, as the
# System.Management.Automation stand-in reaches them: JSON commands posted with Basic credentials, each
# kept as a line of a log file (path, command, parameters). Enable-RemoteMailbox refuses an account that
# already has one.
import base64, json, sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer

port, log, user, password = int(sys.argv[1]), sys.argv[2], sys.argv[3], sys.argv[4]
enabled = {}


class Endpoint(BaseHTTPRequestHandler):
    def answer(self, status, text):
        body = text.encode()
        self.send_response(status)
        self.send_header("Content-Type", "application/json" if status == 200 else "text/plain")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def do_POST(self):
        expected = "Basic " + base64.b64encode(("%s:%s" % (user, password)).encode()).decode()
        if self.headers.get("Authorization") != expected:
            return self.answer(401, "Access is denied.")
        request = json.loads(self.rfile.read(int(self.headers["Content-Length"])))
        command, params = request.get("command", ""), request.get("parameters", {})
        if command == "":
            return self.answer(200, "[]")
        with open(log, "a") as f:
            f.write(json.dumps({"path": self.path, "command": command, "parameters": params}) + "\n")
        if command == "Enable-RemoteMailbox":
            if params["Identity"] in enabled:
                return self.answer(400, "The user %s is already mailbox-enabled." % params["Identity"])
            enabled[params["Identity"]] = params
            return self.answer(200, json.dumps([{"Identity": params["Identity"], "RemoteRoutingAddress": params["RemoteRoutingAddress"]}]))
        if command in ("Set-MsolUser", "Set-MsolUserLicense"):
            return self.answer(200, "[]")
        return self.answer(400, "The term '%s' is not recognized as the name of a cmdlet." % command)

    def log_message(self, *args):
        pass


ThreadingHTTPServer(("127.0.0.1", port), Endpoint).serve_forever()
