#!/bin/sh
# Stand-in for the colour-set sharing FTP server: "ftp-server.sh PORT DIR" serves DIR on
# 127.0.0.1:PORT in the foreground, with write rights for the account the program logs in with.
[ $# -eq 2 ] || { echo "usage: $0 PORT DIR" >&2; exit 2; }
exec /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$1" -d "$2" -w \
  -u 'uploader@files.example' -P '<FTP_PASSWORD>'
