# Stand-in for the program's FTP server (update download in ClasseRotinas.AtualizaAplicativo,
# attachments in FormCadastroAnimais): glue that hands the work to Debian's python3-pyftpdlib.
# Serves the folder given as first argument on 127.0.0.1:2121 (My.Settings.ServidorFTP) to the
# two user/password pairs that the code sends. Started by scripts/ambiente.sh.
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

raiz = sys.argv[1]
autorizador = DummyAuthorizer()
autorizador.add_user("<FTP_USUARIO>", "<FTP_SENHA>", raiz, perm="elr")       # BaixarArquivoExe/DLL
autorizador.add_user("FTP_USER", "FTP_PASSWORD", raiz, perm="elradfmw")     # anexos
FTPHandler.authorizer = autorizador
FTPServer(("127.0.0.1", 2121), FTPHandler).serve_forever()
