#!/usr/bin/env python3
"""Stand-in for Microsoft SQL Server (which can't be had here), for the web site's System.Data.SqlClient.

Speaks the part of the TDS protocol (7.4) that Mono's SqlClient uses: prelogin and login without encryption,
SQL batches, RPC sp_executesql with int/string/decimal/date parameters, result sets with column metadata,
row counts and errors as ERROR tokens. The statements are handed on to SQLite (Python's stdlib sqlite3).
T-SQL is translated only where the project's SQL needs it: N'...' literals and INT IDENTITY keys.
Like a server whose login's language is Portuguese (DATEFORMAT dmy), strings written into date and number
columns are converted on the way in ('10/03/2024', '10/03/2024 00:00:00', '20240310'; '45.90'), and a
string that does not convert is an error, as SQL Server's implicit conversion gives.

    python3 tds_server.py --db FILE [--host 127.0.0.1] [--port 1433] [script.sql ...]
"""
import argparse
import datetime
import decimal
import re
import socketserver
import sqlite3
import struct
import threading

# packet types
SQL_BATCH, RPC, TABULAR, ATTENTION, LOGIN7, PRELOGIN = 1, 3, 4, 6, 16, 18
# tokens
COLMETADATA, ROW, DONE, DONEPROC, DONEINPROC, RETURNSTATUS, ERROR, ENVCHANGE, LOGINACK = (
    0x81, 0xD1, 0xFD, 0xFE, 0xFF, 0x79, 0xAA, 0xE3, 0xAD)
DONE_MORE, DONE_ERROR, DONE_COUNT, DONE_ATTN = 0x01, 0x02, 0x10, 0x20
# types
INTN, NVARCHAR, DECIMALN, DATETIMEN, FLTN, BITN = 0x26, 0xE7, 0x6A, 0x6F, 0x6D, 0x68
COLLATION = bytes([0x09, 0x04, 0xD0, 0x00, 0x34])  # Latin1_General_CI_AS
EPOCH = datetime.datetime(1900, 1, 1)
PACKET = 4096


class SqlError(Exception):
    def __init__(self, number, message):
        super().__init__(message)
        self.number = number


class Database:
    """One SQLite database shared by all connections; types of table columns kept from their DDL."""

    def __init__(self, path):
        self.lock = threading.Lock()
        self.conn = sqlite3.connect(path, isolation_level=None, check_same_thread=False)
        self.conn.execute("PRAGMA foreign_keys = ON")
        self.conn.create_function("tsql_convert", 2, self.convert)
        self.types = {}  # column name (lower case) -> declared type
        self.failure = threading.local()
        for (table,) in self.conn.execute("SELECT name FROM sqlite_master WHERE type = 'table'").fetchall():
            self.table_created(table)

    @staticmethod
    def translate(sql):
        sql = re.sub(r"(?<![\w'])N'", "'", sql)
        return re.sub(r"\bINT\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)\s+PRIMARY\s+KEY", "INTEGER PRIMARY KEY AUTOINCREMENT",
                      sql, flags=re.I)

    @staticmethod
    def split(sql):
        sql = "\n".join(l for l in sql.splitlines() if not l.strip().startswith("--") and l.strip().upper() != "GO")
        parts, start, quote = [], 0, False
        for i, ch in enumerate(sql):
            if ch == "'":
                quote = not quote
            elif ch == ";" and not quote:
                parts.append(sql[start:i])
                start = i + 1
        parts.append(sql[start:])
        return [p for p in parts if p.strip()]

    def table_created(self, table):
        """Records the column types and adds the implicit conversion of strings written into typed columns."""
        for _, name, decl, _, _, pk in self.conn.execute("PRAGMA table_info(%s)" % table).fetchall():
            self.types.setdefault(name.lower(), decl.upper())
            if pk or not re.match(r"(DATE|SMALLDATE|DECIMAL|NUMERIC|INT|BIGINT|SMALLINT)", decl, re.I):
                continue
            for event, suffix in (("INSERT", "i"), ("UPDATE OF %s" % name, "u")):
                self.conn.execute(
                    "CREATE TRIGGER IF NOT EXISTS conv_{t}_{c}_{s} AFTER {e} ON {t} BEGIN UPDATE {t} SET {c} = "
                    "tsql_convert('{d}', NEW.{c}) WHERE rowid = NEW.rowid; END".format(t=table, c=name, s=suffix, e=event, d=decl))

    def convert(self, decl, value):
        is_date = decl.upper().startswith(("DATE", "SMALLDATE"))
        if value is None or not (isinstance(value, str) or is_date):
            return value
        text = str(value).strip()  # a date column's affinity has already made '20240310' a number
        try:
            if is_date:
                return parse_date(text).strftime("%Y-%m-%d %H:%M:%S")
            if decl.upper().startswith(("DECIMAL", "NUMERIC")):
                return str(decimal.Decimal(text))
            return int(text)
        except (ValueError, decimal.InvalidOperation):
            if is_date:
                self.failure.error = SqlError(241, "Conversion failed when converting date and/or time from character string.")
            elif decl.upper().startswith(("DECIMAL", "NUMERIC")):
                self.failure.error = SqlError(8114, "Error converting data type nvarchar to numeric.")
            else:
                self.failure.error = SqlError(245, "Conversion failed when converting the nvarchar value '%s' to data type int." % value)
            raise

    def execute(self, sql, params=None):
        """Runs one statement; returns (columns, rows) for a query or (None, rowcount)."""
        with self.lock:
            self.failure.error = None
            try:
                cur = self.conn.execute(self.translate(sql), Params(params or {}))
                if cur.description is None:
                    created = re.match(r"\s*CREATE\s+TABLE\s+\[?(\w+)", sql, re.I)
                    if created:
                        self.table_created(created.group(1))
                    return None, cur.rowcount
                return [d[0] for d in cur.description], cur.fetchall()
            except sqlite3.Error as e:
                raise self.failure.error or SqlError(50000, str(e))


class Params(dict):
    """Parameter names are case-insensitive, as in T-SQL."""

    def __init__(self, values):
        super().__init__((k.lstrip("@").lower(), v) for k, v in values.items())

    def __getitem__(self, key):
        return super().__getitem__(key.lower())


def parse_date(text):
    for fmt in ("%d/%m/%Y %H:%M:%S", "%d/%m/%Y %H:%M", "%d/%m/%Y", "%Y%m%d", "%Y%m%d %H:%M:%S", "%Y-%m-%dT%H:%M:%S",
                "%Y-%m-%d %H:%M:%S"):
        try:
            return datetime.datetime.strptime(text, fmt)
        except ValueError:
            pass
    raise ValueError(text)


# ---------------------------------------------------------------- writing tokens

def b_varchar(s):
    return bytes([len(s)]) + s.encode("utf-16-le")


def us_varchar(s):
    return struct.pack("<H", len(s)) + s.encode("utf-16-le")


def token_done(token, status, count=0, command=0):
    return struct.pack("<BHHQ", token, status, command, count)


def token_error(err):
    body = struct.pack("<iBB", err.number, 1, 16) + us_varchar(str(err)) + b_varchar("stand-in") + b_varchar("") + struct.pack("<i", 1)
    return struct.pack("<BH", ERROR, len(body)) + body


def env_change(kind, new, old=""):
    body = bytes([kind]) + b_varchar(new) + b_varchar(old)
    return struct.pack("<BH", ENVCHANGE, len(body)) + body


def column_type(name, values, types):
    """(type info bytes, encoder) of a result column, from the declared type of the table column of that name,
    else from the values."""
    decl = types.get(name.lower(), "")
    sample = next((v for v in values if v is not None), None)
    m = re.match(r"(DECIMAL|NUMERIC)\s*\((\d+)\s*(?:,\s*(\d+))?\)", decl)
    if m:
        prec, scale = int(m.group(2)), int(m.group(3) or 0)
        size = 5 if prec <= 9 else 9 if prec <= 19 else 13 if prec <= 28 else 17
        return bytes([DECIMALN, size, prec, scale]), lambda v: enc_decimal(v, size, scale)
    if decl.startswith(("DATE", "SMALLDATE")):
        return bytes([DATETIMEN, 8]), enc_datetime
    if decl.startswith(("FLOAT", "REAL")) or (not decl and isinstance(sample, float)):
        return bytes([FLTN, 8]), lambda v: b"\x08" + struct.pack("<d", float(v)) if v is not None else b"\x00"
    if decl.startswith("BIT"):
        return bytes([BITN, 1]), lambda v: bytes([1, int(v)]) if v is not None else b"\x00"
    if "INT" in decl or (not decl and isinstance(sample, int)):
        size = 8 if "BIGINT" in decl or not decl else 4
        return bytes([INTN, size]), lambda v: bytes([size]) + int(v).to_bytes(size, "little", signed=True) if v is not None else b"\x00"
    return bytes([NVARCHAR]) + struct.pack("<H", 8000) + COLLATION, enc_nvarchar


def enc_nvarchar(v):
    if v is None:
        return b"\xff\xff"
    data = str(v).encode("utf-16-le")[:8000]
    return struct.pack("<H", len(data)) + data


def enc_decimal(v, size, scale):
    if v is None:
        return b"\x00"
    d = decimal.Decimal(str(v)).scaleb(scale).to_integral_value(decimal.ROUND_HALF_UP)
    return bytes([size, 0 if d < 0 else 1]) + int(abs(d)).to_bytes(size - 1, "little")


def enc_datetime(v):
    if v is None:
        return b"\x00"
    d = parse_date(str(v)) if not isinstance(v, datetime.datetime) else v
    delta = d - EPOCH
    ticks = round((delta.seconds + delta.microseconds / 1e6) * 300)
    return b"\x08" + struct.pack("<iI", delta.days, ticks)


def result_set(columns, rows, types):
    out = bytearray(struct.pack("<BH", COLMETADATA, len(columns)))
    encoders = []
    for i, name in enumerate(columns):
        info, enc = column_type(name, [r[i] for r in rows], types)
        out += struct.pack("<IH", 0, 0x0001) + info + b_varchar(name)
        encoders.append(enc)
    for r in rows:
        out.append(ROW)
        for enc, v in zip(encoders, r):
            out += enc(v)
    return bytes(out)


# ---------------------------------------------------------------- reading requests

class Reader:
    def __init__(self, data, pos=0):
        self.data, self.pos = data, pos

    def take(self, n):
        chunk = self.data[self.pos:self.pos + n]
        self.pos += n
        return chunk

    def u8(self):
        return self.take(1)[0]

    def u16(self):
        return struct.unpack("<H", self.take(2))[0]

    def u32(self):
        return struct.unpack("<I", self.take(4))[0]

    def text(self, chars):
        return self.take(chars * 2).decode("utf-16-le")

    def more(self):
        return self.pos < len(self.data)

    def value(self):
        """TYPE_INFO followed by the value of an RPC parameter."""
        t = self.u8()
        if t in (0x30, 0x34, 0x38, 0x7F):  # fixed-length ints
            size = {0x30: 1, 0x34: 2, 0x38: 4, 0x7F: 8}[t]
            return int.from_bytes(self.take(size), "little", signed=t != 0x30)
        if t in (INTN, FLTN, BITN, DATETIMEN):
            self.u8()
            size = self.u8()
            raw = self.take(size)
            if size == 0:
                return None
            if t == INTN:
                return int.from_bytes(raw, "little", signed=True)
            if t == BITN:
                return raw[0]
            if t == FLTN:
                return struct.unpack("<d" if size == 8 else "<f", raw)[0]
            days, ticks = struct.unpack("<iI", raw) if size == 8 else struct.unpack("<HH", raw)
            seconds = ticks / 300 if size == 8 else ticks * 60
            return (EPOCH + datetime.timedelta(days=days, seconds=seconds)).strftime("%Y-%m-%d %H:%M:%S")
        if t in (DECIMALN, 0x6C):
            self.u8()
            self.u8()
            scale = self.u8()
            size = self.u8()
            if size == 0:
                return None
            raw = self.take(size)
            n = int.from_bytes(raw[1:], "little")
            return str(decimal.Decimal(n if raw[0] else -n).scaleb(-scale))
        if t in (NVARCHAR, 0xA7, 0xEF, 0xAF):
            maxlen = self.u16()
            self.take(5)
            wide = t in (NVARCHAR, 0xEF)
            if maxlen == 0xFFFF:  # PLP
                total = struct.unpack("<Q", self.take(8))[0]
                if total == 0xFFFFFFFFFFFFFFFF:
                    return None
                data = bytearray()
                while True:
                    n = self.u32()
                    if n == 0:
                        break
                    data += self.take(n)
            else:
                n = self.u16()
                if n == 0xFFFF:
                    return None
                data = self.take(n)
            return bytes(data).decode("utf-16-le" if wide else "latin-1")
        if t in (0x63, 0x23):  # NTEXT, TEXT
            self.u32()
            self.take(5)
            n = self.u32()
            if n == 0xFFFFFFFF:
                return None
            return self.take(n).decode("utf-16-le" if t == 0x63 else "latin-1")
        raise SqlError(8016, "Parameter type 0x%02X is not supported by the stand-in." % t)


def skip_headers(payload):
    return struct.unpack("<I", payload[:4])[0] if len(payload) >= 4 else 0


# ---------------------------------------------------------------- connection

class Handler(socketserver.BaseRequestHandler):
    def read_message(self):
        data, kind = bytearray(), None
        while True:
            header = self.recv_exact(8)
            if header is None:
                return None, None
            kind, status, length = header[0], header[1], struct.unpack(">H", header[2:4])[0]
            data += self.recv_exact(length - 8) or b""
            if status & 0x01:
                return kind, bytes(data)

    def recv_exact(self, n):
        buf = bytearray()
        while len(buf) < n:
            chunk = self.request.recv(n - len(buf))
            if not chunk:
                return None
            buf += chunk
        return bytes(buf)

    def send(self, payload, kind=TABULAR):
        step = PACKET - 8
        chunks = [payload[i:i + step] for i in range(0, len(payload), step)] or [b""]
        for i, chunk in enumerate(chunks):
            last = i == len(chunks) - 1
            self.request.sendall(struct.pack(">BBHHBB", kind, 1 if last else 0, len(chunk) + 8, 0, (i + 1) % 256, 0) + chunk)

    def handle(self):
        db = self.server.db
        while True:
            kind, payload = self.read_message()
            if kind is None:
                return
            if kind == PRELOGIN:
                self.send(prelogin_response())
            elif kind == LOGIN7:
                self.send(login_response())
            elif kind == SQL_BATCH:
                self.send(self.batch(db, payload[skip_headers(payload):].decode("utf-16-le")))
            elif kind == RPC:
                self.send(self.rpc(db, payload))
            elif kind == ATTENTION:
                self.send(token_done(DONE, DONE_ATTN))
            else:
                self.send(token_error(SqlError(50000, "Request type %d is not supported by the stand-in." % kind))
                          + token_done(DONE, DONE_ERROR))

    def run(self, db, statements, params, token):
        out = bytearray()
        for sql in statements:
            columns, result = db.execute(sql, params)
            if columns is None:
                out += token_done(token, DONE_MORE | (DONE_COUNT if result >= 0 else 0), max(result, 0))
            else:
                out += result_set(columns, result, db.types) + token_done(token, DONE_MORE | DONE_COUNT, len(result), 0xC1)  # SELECT
        return out

    def batch(self, db, sql):
        try:
            out = self.run(db, Database.split(sql), None, DONE)
        except SqlError as e:
            return token_error(e) + token_done(DONE, DONE_ERROR)
        if not out:
            return token_done(DONE, 0)
        out[-12:-10] = struct.pack("<H", struct.unpack("<H", out[-12:-10])[0] & ~DONE_MORE)  # the last DONE ends the batch
        return bytes(out)

    def rpc(self, db, payload):
        r = Reader(payload, skip_headers(payload))
        n = r.u16()
        proc = r.u16() if n == 0xFFFF else r.text(n)
        r.u16()  # option flags
        values, named = [], {}
        try:
            while r.more():
                name = r.text(r.u8())
                r.u8()  # status flags
                value = r.value()
                if name:
                    named[name] = value
                else:
                    values.append(value)
            if proc not in (10, "sp_executesql"):
                raise SqlError(2812, "Could not find stored procedure '%s'." % proc)
            out = self.run(db, Database.split(values[0]), named, DONEINPROC)
            return bytes(out) + struct.pack("<Bi", RETURNSTATUS, 0) + token_done(DONEPROC, 0)
        except SqlError as e:
            return token_error(e) + struct.pack("<Bi", RETURNSTATUS, 1) + token_done(DONEPROC, DONE_ERROR)


def prelogin_response():
    options = [(0, bytes([11, 0, 0x0C, 0x38, 0, 0])), (1, b"\x02"), (2, b"\x00"), (4, b"\x00")]  # version, no encryption
    head, data, offset = bytearray(), bytearray(), len(options) * 5 + 1
    for token, value in options:
        head += struct.pack(">BHH", token, offset + len(data), len(value))
        data += value
    return bytes(head) + b"\xff" + bytes(data)


def login_response():
    ack = bytes([1, 0x74, 0, 0, 0x04]) + b_varchar("Microsoft SQL Server") + bytes([11, 0, 0x0C, 0x38])
    collation = bytes([7, 5]) + COLLATION + b"\x00"
    return (env_change(1, "Financeiro", "master")
            + struct.pack("<BH", ENVCHANGE, len(collation)) + collation
            + env_change(2, "Português", "us_english")
            + struct.pack("<BH", LOGINACK, len(ack)) + ack
            + env_change(4, str(PACKET), str(PACKET))
            + token_done(DONE, 0))


class Server(socketserver.ThreadingTCPServer):
    daemon_threads = True
    allow_reuse_address = True


def main():
    parser = argparse.ArgumentParser(description="SQL Server (TDS) stand-in on SQLite")
    parser.add_argument("--db", required=True)
    parser.add_argument("--host", default="127.0.0.1")
    parser.add_argument("--port", type=int, default=1433)
    parser.add_argument("scripts", nargs="*")
    args = parser.parse_args()
    db = Database(args.db)
    for path in args.scripts:
        with open(path, encoding="utf-8-sig") as f:
            for sql in Database.split(f.read()):
                db.execute(sql)
    server = Server((args.host, args.port), Handler)
    server.db = db
    print("listening on %s:%d" % (args.host, args.port), flush=True)
    server.serve_forever()


if __name__ == "__main__":
    main()
