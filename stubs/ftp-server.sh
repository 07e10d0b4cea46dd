#!/bin/sh
# Stand-in for the colour-set sharing FTP server: "ftp-server.sh PORT DIR" serves DIR on
# 127.0.0.1:PORT in the foreground over explicit TLS (FTPS, on control and data connections), with
# write rights for the account the program logs in with. Its self-signed certificate for 127.0.0.1
# (DIR.crt and DIR.key beside DIR) is made on the first start and added to the user's Mono trust store.
[ $# -eq 2 ] || { echo "usage: $0 PORT DIR" >&2; exit 2; }
dir=${2%/}
if [ ! -f "$dir.crt" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -keyout "$dir.key" -out "$dir.crt.new" \
    -subj "/CN=127.0.0.1/O=WDP stand-in $(date +%s%N)" -addext subjectAltName=IP:127.0.0.1 2>/dev/null &&
    cert-sync --user "$dir.crt.new" >/dev/null && mv "$dir.crt.new" "$dir.crt" || exit 1
fi
exec /usr/bin/python3 - "$1" "$dir" <<'EOF'
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import TLS_FTPHandler
from pyftpdlib.servers import FTPServer
port, folder = int(sys.argv[1]), sys.argv[2]
TLS_FTPHandler.authorizer = DummyAuthorizer()
TLS_FTPHandler.authorizer.add_user('uploader@files.example', '<FTP_PASSWORD>', folder, perm='elradfmwMT')
TLS_FTPHandler.certfile, TLS_FTPHandler.keyfile = folder + '.crt', folder + '.key'
TLS_FTPHandler.tls_control_required = TLS_FTPHandler.tls_data_required = True
FTPServer(('127.0.0.1', port), TLS_FTPHandler).serve_forever()
EOF
