# Stand-in for the clinic's mail server (smtp. + the domain of the subscriber's gmail_email, port
# 587, used by FormCadastroAnimais.EmailVacinas): glue that hands the work to Debian's
# python3-aiosmtpd. STARTTLS (TLS 1.0 allowed, OpenSSL security level 0, as Mono needs), then
# AUTH with the one address/password given; each message received is kept in a Maildir.
# Arguments: maildir certificate key address password. Started by scripts/ambiente.sh.
import ssl, sys, threading
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

caixa, certificado, chave, endereco, senha = sys.argv[1:6]
tls = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
tls.minimum_version = ssl.TLSVersion.TLSv1
tls.set_ciphers("DEFAULT:@SECLEVEL=0")
tls.load_cert_chain(certificado, chave)

def autenticar(servidor, sessao, envelope, mecanismo, dados):
    ok = dados.login.decode() == endereco and dados.password.decode() == senha
    return AuthResult(success=ok, handled=False)  # refused: 535

Controller(Mailbox(caixa), hostname="127.0.0.1", port=587, tls_context=tls, require_starttls=True,
           auth_required=True, authenticator=autenticar).start()
threading.Event().wait()
