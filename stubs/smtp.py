# Stand-in for the clinic's SMTP server and for the program's fixed sample server, which can't be
# had here: python3-aiosmtpd's Mailbox on 127.0.0.1 keeps each message as a file in MAILDIR. As a
# submission server does, it asks for STARTTLS first (the program sends with EnableSsl) and then
# for a login, checked against USER and PASSWORD. Mono's SmtpClient speaks TLS 1.0 only, so the
# server allows it.
# Usage: smtp.py PORT MAILDIR CERT KEY USER PASSWORD
import ssl
import sys
import threading

from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

port, maildir, cert, key, user, password = sys.argv[1:7]
context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
context.load_cert_chain(cert, key)
context.minimum_version = ssl.TLSVersion.TLSv1
context.set_ciphers("DEFAULT:@SECLEVEL=0")


def authenticate(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=auth_data.login == user.encode() and auth_data.password == password.encode(), handled=False)


Controller(Mailbox(maildir), hostname="127.0.0.1", port=int(port), tls_context=context, require_starttls=True,
           auth_required=True, authenticator=authenticate).start()
threading.Event().wait()
