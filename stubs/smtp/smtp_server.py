#!/usr/bin/python3
"""Stand-in for the mail server that SendSMSApplication.exe sends through: Debian's aiosmtpd on
localhost with STARTTLS required and one login; every mail it accepts is stored in FOLDER/Maildir.
The first start makes a self-signed certificate for localhost in FOLDER and makes Mono trust it
(cert-sync into the user's store: run it as the user that runs the programs).

Usage: smtp_server.py [PORT [USER [PASSWORD [FOLDER]]]]
Defaults: 2525 a@example.com pw /tmp/smtp-stub
"""
import os
import signal
import ssl
import subprocess
import sys

from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

args = sys.argv[1:] + ["2525", "a@example.com", "pw", "/tmp/smtp-stub"][len(sys.argv) - 1:]
port, user, password, folder = int(args[0]), args[1], args[2], args[3]
cert, key = os.path.join(folder, "cert.pem"), os.path.join(folder, "key.pem")
os.makedirs(folder, exist_ok=True)
if not os.path.exists(cert):
    # A subject of its own, so that it does not share a store file name with an earlier certificate.
    subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "3650",
                    "-subj", f"/O=SMTP stand-in {os.urandom(4).hex()}/CN=localhost",
                    "-addext", "subjectAltName=DNS:localhost",
                    "-keyout", key, "-out", cert], check=True, capture_output=True)
    subprocess.run(["cert-sync", "--user", cert], check=True, capture_output=True)

context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
context.load_cert_chain(cert, key)
# Mono's TLS offers only old signature algorithms (SHA-1): allow them.
context.set_ciphers("ALL:@SECLEVEL=0")


def authenticator(server, session, envelope, mechanism, auth_data):
    ok = auth_data.login.decode() == user and auth_data.password.decode() == password
    # Not handled: the server itself answers a refused login with 535.
    return AuthResult(success=ok, handled=False)


controller = Controller(Mailbox(os.path.join(folder, "Maildir")), hostname="localhost", port=port,
                        tls_context=context, require_starttls=True, authenticator=authenticator)
controller.start()
print(f"SMTP on localhost:{port}, login {user}, mails in {folder}/Maildir", flush=True)
signal.sigwait({signal.SIGINT, signal.SIGTERM})
controller.stop()
