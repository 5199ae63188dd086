#!/usr/bin/env python3
"""Stand-in for the outside web services of Quariza's SMS, top-up and service-fee dialogs, on one local port.

What it answers (each host is pointed here by an appSettings key, see README):
  SmsServiceHost      /Service/OkName/OkNameReq.asp   identity (real-name) check page: this machine has no identity
                                                       service, so the page says so and records nothing; the company
                                                       stays unverified.
                      /Service/ARS/ArsRequest.aspx    phone (ARS) code call: the call is written to the call log
                                                       (calls.log: time, phone, code) instead of ringing a phone, and
                                                       answered FWD_OK as the call service does once it placed a call.
  PayHost, PayCancelHost, PaymentHost, PaymentServiceHost
                      /Service/PG/PayReq.asp          payment gateway page: there is no card or bank network here, so
                                                       no payment can be taken; the page shows the request and that it
                                                       stays unpaid. Nothing is ever marked paid.
  PgReceiptHost       /pg/wmp/etc/jsp/Receipt_Link.jsp receipt page: no payment went through this gateway, so there is
                                                       no receipt for any transaction id.
  TermsHost           /Service/Agreement/<page>.html  the terms pages: none are held here; the page names the one asked.
  ShortUrlApi         POST /v1/util/shorturl          URL shortener: stores url= under a short key (shorturls.json) and
                                                       answers in the shortener's JSON form; GET /<key> redirects to the
                                                       stored address and GET /<key>.qr gives its QR code (PNG, Debian's
                                                       python3-qrcode).
  GcmServerUrl        POST /gcm/send                  push sender: writes each push to pushes.log and answers with a
                                                       message id per registration id.

Usage: server.py PORT DATA_DIR
"""
import hashlib
import html
import json
import os
import secrets
import sys
import threading
import time
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlsplit

PORT = int(sys.argv[1]) if len(sys.argv) > 1 else 14390
DATA = sys.argv[2] if len(sys.argv) > 2 else "/tmp/web-services"
os.makedirs(DATA, exist_ok=True)
SHORT_FILE = os.path.join(DATA, "shorturls.json")
LOCK = threading.Lock()


def load_short():
    try:
        with open(SHORT_FILE, encoding="utf-8") as f:
            return json.load(f)
    except (OSError, ValueError):
        return {}


def append_line(name, text):
    with LOCK, open(os.path.join(DATA, name), "a", encoding="utf-8") as f:
        f.write(time.strftime("%Y-%m-%d %H:%M:%S") + "\t" + text + "\n")


def page(title, lines):
    body = "".join("<p>%s</p>" % html.escape(line) for line in lines)
    return ("<html><head><meta charset=\"utf-8\"><title>%s</title></head><body style=\"font-family:sans-serif\">"
            "<h3>%s</h3>%s</body></html>" % (html.escape(title), html.escape(title), body)).encode("utf-8")


class Handler(BaseHTTPRequestHandler):
    def send(self, code, body, ctype="text/html; charset=utf-8", headers=None):
        self.send_response(code)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(body)))
        for k, v in (headers or {}).items():
            self.send_header(k, v)
        self.end_headers()
        self.wfile.write(body)

    def do_GET(self):
        url = urlsplit(self.path)
        q = {k: v[0] for k, v in parse_qs(url.query).items()}
        path = url.path
        low = path.lower()
        if low == "/service/okname/oknamereq.asp":
            self.send(200, page("본인 확인", [
                "회사 %s 의 본인 확인 요청을 받았습니다." % q.get("CompanyKey", ""),
                "이 컴퓨터에는 본인 확인(실명 인증) 서비스가 없어 인증을 진행할 수 없습니다. 본인 확인 정보는 기록되지 않습니다.",
                "창을 닫으면 프로그램이 본인 확인 상태를 다시 읽습니다."]))
        elif low == "/service/ars/arsrequest.aspx":
            phone, code = q.get("AuthPhone", ""), q.get("AuthNum", "")
            if not phone or not code:
                self.send(200, b"FWD_FAIL", "text/plain")
                return
            append_line("calls.log", phone + "\t" + code)
            self.send(200, b"FWD_OK", "text/plain")
        elif low == "/service/pg/payreq.asp":
            key = q.get("PayKey") or q.get("CompanyKey", "")
            self.send(200, page("전자결제", [
                "결제 요청 %s (%s/%s) 을 받았습니다." % (key, q.get("ProgramDiv", ""), q.get("PayDiv", "")),
                "이 컴퓨터에는 카드사·은행 결제망이 없어 결제를 받을 수 없습니다. 이 요청은 결제 대기(미결제)로 남습니다."]))
        elif low == "/pg/wmp/etc/jsp/receipt_link.jsp":
            self.send(404, page("영수증", [
                "거래 %s 의 영수증이 없습니다: 이 결제 대행 서버를 거친 결제가 없습니다." % q.get("tid", "")]))
        elif low.startswith("/service/agreement/"):
            self.send(404, page("약관", ["%s: 이 컴퓨터에는 약관 문서가 없습니다." % os.path.basename(path)]))
        else:
            key = path.strip("/")
            qr = key.endswith(".qr")
            if qr:
                key = key[:-3]
            target = load_short().get(key)
            if target is None:
                self.send(404, page("없는 주소", [path]))
            elif qr:
                import io
                import qrcode
                buf = io.BytesIO()
                qrcode.make(target).save(buf)
                self.send(200, buf.getvalue(), "image/png")
            else:
                self.send(302, b"", "text/plain", {"Location": target})

    def do_POST(self):
        url = urlsplit(self.path)
        length = int(self.headers.get("Content-Length") or 0)
        raw = self.rfile.read(length)
        if url.path == "/v1/util/shorturl":
            form = {k: v[0] for k, v in parse_qs(raw.decode("utf-8")).items()}
            org = form.get("url", "")
            if not org:
                self.send(400, json.dumps({"message": "url is required", "code": "400"}).encode(), "application/json")
                return
            with LOCK:
                table = load_short()
                key = next((k for k, v in table.items() if v == org), None)
                if key is None:
                    key = secrets.token_urlsafe(4).replace("-", "x").replace("_", "y")
                    table[key] = org
                    with open(SHORT_FILE, "w", encoding="utf-8") as f:
                        json.dump(table, f, ensure_ascii=False, indent=1)
            host = self.headers.get("Host") or "127.0.0.1:%d" % PORT
            short = "http://%s/%s" % (host, key)
            answer = {"message": "ok", "code": "200",
                      "result": {"url": short, "hash": key, "orgUrl": org}}
            self.send(200, json.dumps(answer, ensure_ascii=False).encode("utf-8"), "application/json; charset=utf-8")
        elif url.path == "/gcm/send":
            body = json.loads(raw.decode("utf-8") or "{}")
            ids = body.get("registration_ids") or []
            append_line("pushes.log", json.dumps(body, ensure_ascii=False))
            results = [{"message_id": "0:%d%%%s" % (time.time_ns(), hashlib.md5(i.encode()).hexdigest()[:8])} for i in ids]
            self.send(200, json.dumps({"success": len(results), "failure": 0, "results": results}).encode(),
                      "application/json")
        else:
            self.send(404, page("없는 주소", [url.path]))

    def log_message(self, fmt, *args):
        sys.stderr.write("%s %s\n" % (time.strftime("%H:%M:%S"), fmt % args))


if __name__ == "__main__":
    ThreadingHTTPServer(("127.0.0.1", PORT), Handler).serve_forever()
