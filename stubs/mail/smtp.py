# Stand-in for the user's mail server: an SMTP server (Debian's aiosmtpd) on localhost that offers
# STARTTLS, requires it, accepts AUTH for one user and stores each received mail as a file in a
# Maildir folder. Usage: smtp.py PORT CERT KEY MAILDIR USER PASSWORD
import ssl, sys, time
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

port, cert, key, maildir, user, password = sys.argv[1:7]
tls = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
tls.load_cert_chain(cert, key)
tls.set_ciphers('DEFAULT:@SECLEVEL=0')


def pruefen(server, session, envelope, mechanism, auth_data):
    ok = auth_data.login.decode() == user and auth_data.password.decode() == password
    # handled=False: a refused login is answered with 535 at once.
    return AuthResult(success=ok, handled=False)


Controller(Mailbox(maildir), hostname='localhost', port=int(port), tls_context=tls, require_starttls=True,
           authenticator=pruefen, auth_require_tls=True).start()
while True:
    time.sleep(3600)
