#!/usr/bin/python3
# Stand-in for the mail server that Form2's "Enviar por correo" sends through (ServidorSmtp):
# an SMTP server on 127.0.0.1:25, built on Debian's python3-aiosmtpd, with STARTTLS (a
# self-signed certificate for localhost, made at each start and handed to Mono's
# cert-sync) and AUTH LOGIN, that writes each message it receives, whole, to FOLDER.
# Use: /usr/bin/python3 stubs/smtp.py FOLDER COMMAND...  serves while COMMAND runs (with
# SMTP_DIR set to FOLDER), then stops and exits with COMMAND's code.
import glob, os, ssl, subprocess, sys, tempfile, time
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

folder = os.path.abspath(sys.argv[1])
os.makedirs(folder, exist_ok=True)
key, cert = (os.path.join(tempfile.mkdtemp(), name) for name in ("key.pem", "cert.pem"))
subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "2",
                "-subj", "/O=smtp stand-in/CN=localhost", "-addext", "subjectAltName=DNS:localhost",
                "-keyout", key, "-out", cert], check=True, capture_output=True)
# cert-sync keeps an earlier certificate of this name and Mono then refuses the new one: drop them.
for stored in glob.glob(os.path.expanduser("~/.config/.mono/*certs/Trust/*")):
    subject = subprocess.run(["openssl", "x509", "-noout", "-subject", "-in", stored],
                             capture_output=True, text=True).stdout
    if "O = smtp stand-in" in subject:
        os.remove(stored)
subprocess.run(["cert-sync", "--user", cert], check=True, capture_output=True)
context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
context.load_cert_chain(cert, key)
context.set_ciphers("DEFAULT:@SECLEVEL=0")  # Mono's TLS client fails at OpenSSL's default level


class Handler:
    async def handle_DATA(self, server, session, envelope):
        with open(os.path.join(folder, f"{time.time_ns()}.eml"), "wb") as message:
            message.write(envelope.original_content)
        return "250 OK"


server = Controller(Handler(), hostname="127.0.0.1", port=25, tls_context=context,
                    authenticator=lambda *_: AuthResult(success=True))
server.start()
try:
    code = subprocess.call(sys.argv[2:], env=dict(os.environ, SMTP_DIR=folder))
finally:
    server.stop()
sys.exit(code)
