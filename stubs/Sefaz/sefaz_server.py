#!/usr/bin/env python3
"""Stand-in for the SEFAZ NF-e status service (NFeConsultaProtocolo) that the sales order Ge_23_23 asks
through nota.nota_eletronica (stubs/NotaEletronica): a small HTTP service on 127.0.0.1.

  POST /nfe/autorizar  body: an NF-e access key (44 digits). The note is recorded as authorized and given a
                       protocol number (the same one when it is authorized again); answers
                       {"chNFe", "nProt", "dhRecbto"}.
  POST /nfe/consulta   body: a consSitNFe XML (tpAmb, chNFe). Answers a retConsSitNFe: cStat 100 with
                       protNFe/infProt (nProt, xMotivo, chNFe) for an authorized key, cStat 217 otherwise.

Authorized notes live in memory only.
"""
import argparse
import json
import threading
import xml.etree.ElementTree as ET
from datetime import datetime, timezone
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from xml.sax.saxutils import escape

NS = "{http://www.portalfiscal.inf.br/nfe}"
autorizadas = {}
trava = threading.Lock()


def agora():
    return datetime.now(timezone.utc).astimezone().isoformat(timespec="seconds")


def autoriza(chave):
    with trava:
        if chave not in autorizadas:
            # Protocol: 1, the state code (first two digits of the key), the year and a sequence.
            autorizadas[chave] = {"chNFe": chave, "dhRecbto": agora(),
                                  "nProt": "1%s%s%010d" % (chave[:2], agora()[2:4], len(autorizadas) + 1)}
        return autorizadas[chave]


def resposta(tp_amb, chave):
    with trava:
        nota = autorizadas.get(chave)
    c_stat, x_motivo = ("100", "Autorizado o uso da NF-e") if nota else ("217", "Rejeição: NF-e não consta na base de dados da SEFAZ")
    campos = "<tpAmb>%s</tpAmb><verAplic>SEFAZ-LOCAL</verAplic><cStat>%s</cStat><xMotivo>%s</xMotivo><cUF>%s</cUF>" \
             "<dhRecbto>%s</dhRecbto><chNFe>%s</chNFe>" % (tp_amb, c_stat, x_motivo, escape(chave[:2]), agora(), escape(chave))
    if nota:
        campos += "<protNFe versao=\"4.00\"><infProt><tpAmb>%s</tpAmb><verAplic>SEFAZ-LOCAL</verAplic><chNFe>%s</chNFe>" \
                  "<dhRecbto>%s</dhRecbto><nProt>%s</nProt><cStat>100</cStat><xMotivo>%s</xMotivo></infProt></protNFe>" \
                  % (tp_amb, escape(chave), nota["dhRecbto"], nota["nProt"], x_motivo)
    return "<?xml version=\"1.0\" encoding=\"UTF-8\"?><retConsSitNFe xmlns=\"http://www.portalfiscal.inf.br/nfe\" " \
           "versao=\"4.00\">%s</retConsSitNFe>" % campos


class Sefaz(BaseHTTPRequestHandler):
    def responde(self, status, tipo, texto):
        dados = texto.encode("utf-8")
        self.send_response(status)
        self.send_header("Content-Type", tipo)
        self.send_header("Content-Length", str(len(dados)))
        self.end_headers()
        self.wfile.write(dados)

    def do_POST(self):
        corpo = self.rfile.read(int(self.headers.get("Content-Length", 0))).decode("utf-8").strip()
        if self.path == "/nfe/autorizar":
            if len(corpo) != 44 or not corpo.isdigit():
                return self.responde(400, "application/json", json.dumps({"erro": "chave de acesso invalida"}))
            return self.responde(201, "application/json", json.dumps(autoriza(corpo)))
        if self.path != "/nfe/consulta":
            return self.responde(404, "application/json", json.dumps({"erro": "caminho desconhecido"}))
        try:
            pedido = ET.fromstring(corpo)
        except ET.ParseError:
            return self.responde(400, "application/json", json.dumps({"erro": "XML invalido"}))
        chave = (pedido.findtext(NS + "chNFe") or "").strip()
        tp_amb = (pedido.findtext(NS + "tpAmb") or "2").strip()
        self.responde(200, "application/xml; charset=utf-8", resposta(escape(tp_amb), chave))

    def log_message(self, *args):
        pass


if __name__ == "__main__":
    p = argparse.ArgumentParser()
    p.add_argument("--host", default="127.0.0.1")
    p.add_argument("--port", type=int, default=8089)
    a = p.parse_args()
    ThreadingHTTPServer((a.host, a.port), Sefaz).serve_forever()
