#!/usr/bin/env bash
# Stands in for the vendor's web site that FrmDatosIniciales posts the first-run company data to
# (http://www.registro.example/gestion/registro.aspx in NorbeBex and OdonGes, http://www.vendor.example/gestion/registro.aspx
# in MyConsulta), which cannot be had here.
# A plain HTTP responder on 127.0.0.1:${1:-8089}: it answers every GET or POST with 200 and an empty page,
# and appends each request (method, address, body) to registro-web.log in the current folder.
# The programs reach it as their web proxy: start them with http_proxy=http://127.0.0.1:8089 no_proxy=127.0.0.1,localhost
port=${1:-8089}
(exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && exit 0   # already one listening
nohup python3 - "$port" >/dev/null 2>&1 <<'PY' &
import sys, http.server
class Registro(http.server.BaseHTTPRequestHandler):
    def responder(self):
        cuerpo = self.rfile.read(int(self.headers.get('Content-Length') or 0)).decode('latin-1')
        with open('registro-web.log', 'a') as f:
            f.write('%s %s %s\n' % (self.command, self.path, cuerpo))
        self.send_response(200)
        self.send_header('Content-Length', '0')
        self.end_headers()
    do_GET = do_POST = responder
http.server.HTTPServer(('127.0.0.1', int(sys.argv[1])), Registro).serve_forever()
PY
for i in 1 2 3 4 5; do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && exit 0; sleep 1; done
echo "the web responder did not start" >&2
