#!/bin/sh
# Stand-in for the colour-set sharing FTP server: "ftp-server.sh PORT DIR" serves DIR on
# 127.0.0.1:PORT in the foreground over explicit TLS (FTPS, on control and data connections), with
# write rights for the account the program logs in with. Its self-signed certificate for 127.0.0.1
# (~/.config/wdp-ftp-standin.crt and .key) is made on the user's first start and added to the user's
# Mono trust store.
[ $# -eq 2 ] || { echo "usage: $0 PORT DIR" >&2; exit 2; }
cert=$HOME/.config/wdp-ftp-standin
if [ ! -f "$cert.crt" ]; then
  mkdir -p "$HOME/.config" && (umask 077; openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -keyout "$cert.key" \
    -out "$cert.crt.new" -subj "/CN=127.0.0.1/O=WDP stand-in" -addext subjectAltName=IP:127.0.0.1 2>/dev/null) &&
    cert-sync --user "$cert.crt.new" >/dev/null && mv "$cert.crt.new" "$cert.crt" || exit 1
fi
exec /usr/bin/python3 - "$1" "$2" "$cert" <<'EOF'
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import TLS_FTPHandler
from pyftpdlib.servers import FTPServer
port, folder, cert = int(sys.argv[1]), sys.argv[2], sys.argv[3]
TLS_FTPHandler.authorizer = DummyAuthorizer()
TLS_FTPHandler.authorizer.add_user('uploader@files.example', '<FTP_PASSWORD>', folder, perm='elradfmwMT')
TLS_FTPHandler.certfile, TLS_FTPHandler.keyfile = cert + '.crt', cert + '.key'
TLS_FTPHandler.tls_control_required = TLS_FTPHandler.tls_data_required = True
FTPServer(('127.0.0.1', port), TLS_FTPHandler).serve_forever()
EOF
