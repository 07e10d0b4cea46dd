#!/bin/sh
# Starts My WDP Tools on the stand-in Windows host: lays out the host tree (make-host.py) unless
# it exists, starts the stand-in FTP server for the share dialog and points the program at it,
# then runs the program under Mono (MONO_IOMAP=all) on $DISPLAY, or on Xvfb when there is none.
# Environment: WDP_HOST (tree, default /tmp/wdp-host), WDP_FTP_PORT (default 2121).
stubs=$(cd "$(dirname "$0")" && pwd)
host=${WDP_HOST:-/tmp/wdp-host}
port=${WDP_FTP_PORT:-2121}
[ -d "$host" ] || /usr/bin/python3 "$stubs/make-host.py" "$host" || exit 1
mkdir -p "$host/ftp/forumku/_Sharing_Area/LiVE_Databases/MetroColor_Pack_Share/_Pack"
"$stubs/ftp-server.sh" "$port" "$host/ftp" >/dev/null 2>&1 &
ftp=$!
trap 'kill $ftp' EXIT
# The program names its language after the installed UI culture, which Mono reads from LANG.
case ${LANG:-} in [a-z][a-z]_[A-Z][A-Z]*) ;; *) export LANG=en_US.UTF-8 ;; esac
export MONO_IOMAP=all windir="$host/Windows" ProgramFiles="$host/ProgramFiles" CommonProgramFiles="$host/CommonFiles"
export WDP_STUB_LOG="$host/stubs.log" WDP_SHARE_FTP="ftp://127.0.0.1:$port" PATH="$stubs/bin:$PATH"
exe="$stubs/../src/bin/Debug/net48/MyWDPTools.exe"
if [ -n "$DISPLAY" ]; then mono "$exe"; else xvfb-run -a mono "$exe"; fi
