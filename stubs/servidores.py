# Stand-ins for the servers that the suite talks to (no internet here): the FTP server, the download
# site and generic SQL web service (PHP + MySQL), the WhatsApp gateway, the PIX billing API (Asaas) and
# the support SMTP server. Run by stubs/iniciar.sh with Debian's python3; data under DADOS.
import datetime, http.server, json, os, ssl, sys, threading, time, urllib.parse, uuid

import pymysql
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult
from pyftpdlib.authorizers import AuthenticationFailed, DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

DADOS = os.environ.get("STUBS_DADOS", "/var/tmp/selvarix-stubs")
FTP_RAIZ = os.path.join(DADOS, "ftp")
WEB = os.path.join(FTP_RAIZ, "Web")
WHATSAPP = os.path.join(DADOS, "whatsapp")
EMAILS = os.path.join(DADOS, "emails")
PNG_EM_BRANCO = "iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAYAAAAfFcSJAAAAC0lEQVR4nGNgAAIAAAUAAXpeqz8AAAAASUVORK5CYII="


class Autorizador(DummyAuthorizer):
    """Accepts each user/password pair that the programs use (one user has two passwords)."""
    SENHAS = {"usuario_ftp": {"FTP_PASSWORD", "SENHA_FTP_AQUI"}, "<FTP_USUARIO>": {"<FTP_SENHA>"}}

    def validate_authentication(self, username, password, handler):
        if password not in self.SENHAS.get(username, ()):
            raise AuthenticationFailed("Login ou senha incorretos.")


def servidor_ftp():
    autorizador = Autorizador()
    autorizador.add_user("usuario_ftp", "", FTP_RAIZ, perm="elr")
    autorizador.add_user("<FTP_USUARIO>", "", FTP_RAIZ, perm="elradfmw")
    FTPHandler.authorizer = autorizador
    FTPHandler.passive_ports = range(60000, 60100)
    FTPServer(("0.0.0.0", 21), FTPHandler).serve_forever()


def executar_sql(campos):
    """Runs Query on MariaDB as ConsultasGenericasRetornoJson.php does: rows with string values."""
    try:
        conexao = pymysql.connect(host=campos.get("Host", ""), user=campos.get("User", ""),
                                  password=campos.get("Pass", ""), database=campos.get("Database", ""),
                                  charset="utf8mb4", autocommit=True)
        with conexao, conexao.cursor(pymysql.cursors.DictCursor) as cursor:
            afetados = cursor.execute(campos.get("Query", ""))
            if campos.get("TipoConsulta") == "InsertUpdateDeleteGenerico":
                return [{"registros_afetados": str(afetados)}]
            return [{k: None if v is None else str(v) for k, v in linha.items()} for linha in cursor.fetchall()]
    except Exception as erro:
        print("SQL:", erro, file=sys.stderr)
        return []


def responder(pedido, corpo, situacao=200):
    """Answers a request with a JSON body."""
    dados = corpo.encode("utf-8")
    pedido.send_response(situacao)
    pedido.send_header("Content-Type", "application/json")
    pedido.send_header("Content-Length", str(len(dados)))
    pedido.end_headers()
    pedido.wfile.write(dados)


class Web(http.server.SimpleHTTPRequestHandler):
    """Port 80: GET serves Web/; POST to ...ConsultasGenericasRetornoJson.php is the SQL web service;
    any other POST is the WhatsApp gateway, which saves each message it is sent as one file."""

    def __init__(self, *args, **kwargs):
        super().__init__(*args, directory=WEB, **kwargs)

    def do_POST(self):
        corpo = self.rfile.read(int(self.headers.get("Content-Length", 0))).decode("utf-8")
        if self.path.split("?")[0].endswith("ConsultasGenericasRetornoJson.php"):
            campos = {k: v[0] for k, v in urllib.parse.parse_qs(corpo, keep_blank_values=True).items()}
            responder(self, json.dumps(executar_sql(campos), ensure_ascii=False))
        else:
            nome = datetime.datetime.now().strftime("%Y%m%d%H%M%S%f") + ".txt"
            with open(os.path.join(WHATSAPP, nome), "w", encoding="utf-8") as arquivo:
                arquivo.write(corpo)
            responder(self, '{"status":"enviado"}')


class Pix(http.server.BaseHTTPRequestHandler):
    """The PIX billing API over TLS: a static QR code is a new id and a blank PNG; a body that is not
    JSON is refused. Nothing here marks a payment as paid."""

    def do_POST(self):
        corpo = self.rfile.read(int(self.headers.get("Content-Length", 0)))
        if self.path.startswith("/api/v3/pix/qrCodes/static"):
            try:
                json.loads(corpo)
            except ValueError:
                return responder(self, '{"errors":[{"code":"invalid_object"}]}', 400)
            responder(self, json.dumps({"id": uuid.uuid4().hex, "encodedImage": PNG_EM_BRANCO}))
        else:
            responder(self, '{"errors":[]}', 404)


class Correio:
    """SMTP: saves each mail it receives as one file."""

    async def handle_DATA(self, server, session, envelope):
        nome = datetime.datetime.now().strftime("%Y%m%d%H%M%S%f") + ".eml"
        with open(os.path.join(EMAILS, nome), "wb") as arquivo:
            arquivo.write(envelope.original_content)
        return "250 OK"


def autenticar(servidor, sessao, envelope, mecanismo, dados):
    """SMTP login: accepts the user/password pair that TheFlashBackup sends."""
    return AuthResult(success=(dados.login, dados.password) == (b"suporte@backupsuporte.example", b"<SENHA_SMTP>"))


def main():
    for pasta in (WEB, WHATSAPP, EMAILS, os.path.join(FTP_RAIZ, "BackupClientes")):
        os.makedirs(pasta, exist_ok=True)
    threading.Thread(target=servidor_ftp, daemon=True).start()
    web = http.server.ThreadingHTTPServer(("0.0.0.0", 80), Web)
    threading.Thread(target=web.serve_forever, daemon=True).start()
    pix = http.server.ThreadingHTTPServer(("0.0.0.0", 443), Pix)
    contexto = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
    contexto.load_cert_chain(sys.argv[1], sys.argv[2])
    pix.socket = contexto.wrap_socket(pix.socket, server_side=True)
    threading.Thread(target=pix.serve_forever, daemon=True).start()
    # STARTTLS with its own certificate; TLS 1.0 too, the only version that Mono's SmtpClient offers.
    contexto_smtp = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
    contexto_smtp.load_cert_chain(sys.argv[3], sys.argv[4])
    contexto_smtp.minimum_version = ssl.TLSVersion.TLSv1
    contexto_smtp.set_ciphers("DEFAULT:@SECLEVEL=0")
    Controller(Correio(), hostname="0.0.0.0", port=587, tls_context=contexto_smtp, require_starttls=True,
               authenticator=autenticar).start()
    while True:
        time.sleep(3600)


if __name__ == "__main__":
    main()
