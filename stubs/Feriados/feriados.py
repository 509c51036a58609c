# Stand-in for the holiday web service that ClasseRotinas.FeriadosTabela downloads a year's
# holidays from (?ano=&estado=&cidade=&token=): glue that hands the work to Debian's
# python3-holidays. Answers on 127.0.0.1:8077 (My.Settings.ServidorFeriados) with the holidays of
# the year and state asked, in the service's XML (each event: date dd/MM/yyyy, name, link, type).
# Started by scripts/ambiente.sh.
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import urlparse, parse_qs
from xml.sax.saxutils import escape
import holidays

class Feriados(BaseHTTPRequestHandler):
    def do_GET(self):
        q = {k: v[0] for k, v in parse_qs(urlparse(self.path).query).items()}
        if not {"ano", "estado", "cidade", "token"} <= q.keys() or not q["ano"].isdigit():
            return self.send_error(400, "ano, estado, cidade e token")
        ano = int(q["ano"])
        nacionais = holidays.Brazil(years=ano)
        eventos = "".join(
            "<event><date>%s</date><name>%s</name><link></link><type>Feriado %s</type></event>"
            % (d.strftime("%d/%m/%Y"), escape(nome), "Nacional" if d in nacionais else "Estadual")
            for d, nome in sorted(holidays.Brazil(years=ano, state=q["estado"]).items()))
        corpo = ('<?xml version="1.0" encoding="UTF-8"?><events><location>%s-%s</location>%s</events>'
                 % (escape(q["cidade"]), escape(q["estado"]), eventos)).encode()
        self.send_response(200)
        self.send_header("Content-Type", "application/xml; charset=utf-8")
        self.send_header("Content-Length", str(len(corpo)))
        self.end_headers()
        self.wfile.write(corpo)

HTTPServer(("127.0.0.1", 8077), Feriados).serve_forever()
