#!/usr/bin/python3
"""Local SMTP server for NorlaLor (started by scripts/servers.sh with Debian's python3 and python3-aiosmtpd).

127.0.0.1:587, STARTTLS required before AUTH (PLAIN or LOGIN). A login is accepted when it binds to the local LDAP
server as the program's login does: "name@d1.d2" -> uid=name,ou=people,dc=d1,dc=d2 (a name without "@" uses the
base given). Each message accepted is kept as one file in the Maildir given (<maildir>/new/).
"""
import argparse, ssl, subprocess, time
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

p = argparse.ArgumentParser()
p.add_argument("--cert", required=True)
p.add_argument("--key", required=True)
p.add_argument("--maildir", required=True)
p.add_argument("--ldap-base", required=True)
p.add_argument("--port", type=int, default=587)
a = p.parse_args()


def ldap_dn(login):
    if "@" in login:
        name, domain = login.split("@", 1)
        parts = domain.split(".")
        return "uid=%s,ou=people,dc=%s,dc=%s" % (name, parts[0], parts[1] if len(parts) > 1 else "")
    return "uid=%s,ou=people,%s" % (login, a.ldap_base)


def authenticator(server, session, envelope, mechanism, auth_data):
    login = auth_data.login.decode("utf-8", "replace")
    password = auth_data.password.decode("utf-8", "replace")
    if not password:
        return AuthResult(success=False, handled=False)
    r = subprocess.run(["ldapwhoami", "-x", "-H", "ldap://127.0.0.1", "-D", ldap_dn(login), "-w", password],
                       capture_output=True)
    return AuthResult(success=r.returncode == 0, handled=False)


ctx = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
ctx.load_cert_chain(a.cert, a.key)
# Mono's TLS client is old: OpenSSL's default security level refuses its handshake, so lower it.
ctx.minimum_version = ssl.TLSVersion.TLSv1
ctx.set_ciphers("DEFAULT:@SECLEVEL=0")
controller = Controller(Mailbox(a.maildir), hostname="127.0.0.1", port=a.port, tls_context=ctx,
                        require_starttls=True, authenticator=authenticator, auth_required=True)
controller.start()
print("SMTP listening on 127.0.0.1:%d, mail in %s" % (a.port, a.maildir), flush=True)
while True:
    time.sleep(3600)
