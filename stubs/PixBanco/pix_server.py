#!/usr/bin/env python3
"""Stand-in for the banks' PIX services (Santander, Banco do Brasil) that the C# payment screens
(Fa_10_11, Fi_26_00) poll through Mestre.classes.Banco: a small HTTP service on 127.0.0.1.

  POST /pix        body: a PIX "copia e cola" code (BR Code), as the payer's bank app reads it from the
                   QR code. The code's CRC16 is checked, and the charge with its transaction id (field
                   62/05) is recorded as paid (CONCLUIDA) with its amount (field 54).
  GET  /cob/<txid> the charge: {"txid", "status", "valor"}; 404 while nothing was paid for that txid.

Charges live in memory only.
"""
import argparse
import json
import threading
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import unquote

cobrancas = {}
trava = threading.Lock()


def crc16(texto):
    crc = 0xFFFF
    for b in texto.encode("utf-8"):
        crc ^= b << 8
        for _ in range(8):
            crc = ((crc << 1) ^ 0x1021) & 0xFFFF if crc & 0x8000 else (crc << 1) & 0xFFFF
    return crc


def campos(texto):
    """The EMV fields id -> value of a BR Code level."""
    resultado, i = {}, 0
    while i + 4 <= len(texto):
        ident, tamanho = texto[i:i + 2], int(texto[i + 2:i + 4])
        resultado[ident] = texto[i + 4:i + 4 + tamanho]
        i += 4 + tamanho
    return resultado


def le_codigo(codigo):
    codigo = codigo.strip()
    if len(codigo) < 8 or codigo[-8:-4] != "6304" or "%04X" % crc16(codigo[:-4]) != codigo[-4:].upper():
        raise ValueError("codigo PIX invalido (CRC)")
    f = campos(codigo[:-8])
    txid = campos(f.get("62", "")).get("05", "")
    if not txid or txid == "***":
        raise ValueError("codigo PIX sem txid")
    return txid, f.get("54", "0")


class Banco(BaseHTTPRequestHandler):
    def responde(self, status, corpo):
        dados = json.dumps(corpo).encode("utf-8")
        self.send_response(status)
        self.send_header("Content-Type", "application/json")
        self.send_header("Content-Length", str(len(dados)))
        self.end_headers()
        self.wfile.write(dados)

    def do_GET(self):
        if not self.path.startswith("/cob/"):
            return self.responde(404, {"erro": "caminho desconhecido"})
        txid = unquote(self.path[len("/cob/"):])
        with trava:
            cob = cobrancas.get(txid)
        if cob is None:
            return self.responde(404, {"txid": txid, "erro": "cobranca nao encontrada"})
        self.responde(200, cob)

    def do_POST(self):
        if self.path != "/pix":
            return self.responde(404, {"erro": "caminho desconhecido"})
        corpo = self.rfile.read(int(self.headers.get("Content-Length", 0))).decode("utf-8")
        try:
            txid, valor = le_codigo(corpo)
        except ValueError as e:
            return self.responde(400, {"erro": str(e)})
        cob = {"txid": txid, "status": "CONCLUIDA", "valor": valor}
        with trava:
            cobrancas[txid] = cob
        self.responde(201, cob)

    def log_message(self, *args):
        pass


if __name__ == "__main__":
    p = argparse.ArgumentParser()
    p.add_argument("--host", default="127.0.0.1")
    p.add_argument("--port", type=int, default=8095)
    a = p.parse_args()
    ThreadingHTTPServer((a.host, a.port), Banco).serve_forever()
