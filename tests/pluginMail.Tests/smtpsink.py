# SMTP sink for the pluginMail tests: keeps each message it receives as a file (envelope sender and
# recipients, then the message) in a folder; AUTH PLAIN/LOGIN with one account, not required.
import os, sys, threading, time
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult, LoginPassword

port, folder, user, password = int(sys.argv[1]), sys.argv[2], sys.argv[3], sys.argv[4]
os.makedirs(folder, exist_ok=True)


class Keep:
    async def handle_DATA(self, server, session, envelope):
        name = os.path.join(folder, "%d-%d.eml" % (time.time() * 1000000, id(envelope)))
        with open(name, "wb") as f:
            f.write(("X-Envelope-From: %s\r\nX-Envelope-To: %s\r\n" % (envelope.mail_from, ", ".join(envelope.rcpt_tos))).encode())
            f.write(envelope.original_content)
        return "250 Message accepted"


def authenticate(server, session, envelope, mechanism, data):
    ok = isinstance(data, LoginPassword) and data.login.decode() == user and data.password.decode() == password
    return AuthResult(success=ok, handled=False)


controller = Controller(Keep(), hostname="127.0.0.1", port=port, authenticator=authenticate, auth_require_tls=False)
controller.start()
threading.Event().wait()
