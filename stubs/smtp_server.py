#!/usr/bin/python3
"""Stand-in for the mail servers that src/Mail.vb names (smtp.magnet.ie, mail.magnet.ie), which can't be
reached here. Built on Debian's python3-aiosmtpd: listens on 127.0.0.1 on each port given, offers AUTH
(PLAIN and LOGIN, no TLS) and accepts any login, and writes each message received to MAILDIR as its own
numbered .eml file, preceded by a line 'X-Auth-User: NAME' when the client logged in.
Usage: smtp_server.py MAILDIR PORT..."""
import itertools, os, signal, sys
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

maildir, ports = sys.argv[1], [int(p) for p in sys.argv[2:]]
numbers = itertools.count(1)


class Handler:
    async def handle_DATA(self, server, session, envelope):
        head = b""
        if session.authenticated:
            head = b"X-Auth-User: " + session.auth_data.login + b"\r\n"
        with open(os.path.join(maildir, "%d.eml" % next(numbers)), "wb") as f:
            f.write(head + envelope.original_content)
        return "250 OK"


def accept(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=True, auth_data=auth_data)


os.makedirs(maildir, exist_ok=True)
controllers = [Controller(Handler(), hostname="127.0.0.1", port=port, authenticator=accept,
                          auth_require_tls=False) for port in ports]
for controller in controllers:
    controller.start()
print("listening on 127.0.0.1 ports " + " ".join(map(str, ports)), flush=True)
signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
try:
    signal.pause()
except (KeyboardInterrupt, SystemExit):
    pass
finally:
    for controller in controllers:
        controller.stop()
