#!/bin/sh
# Stand-in for the Windows host's programs and batch files (explorer.exe, PhotoMetroFix.Exe,
# UnInstall.bat, ...): make-host.py copies it under each of their names. It appends
# "<its name> <args>" to the stub log and exits 0. As Tasklist_WDP.txt, started as
# "Tasklist_WDP.txt cmd.exe /c PROGRAM ARGS", it also runs PROGRAM (backslashes made slashes).
name=${0##*/}
printf '%s %s\n' "$name" "$*" >> "${WDP_STUB_LOG:-/tmp/wdp-stubs.log}"
if [ "$name" = Tasklist_WDP.txt ] && [ "$1" = cmd.exe ] && [ "$2" = /c ] && [ -n "$3" ]; then
  prog=$(printf '%s' "$3" | tr '\\' /)
  # Mono parses the argument string like a shell, so an unquoted "...\Windows\X.Exe" arrives
  # as ".../WindowsX.Exe": put back the separator after this script's own folder.
  dir=${0%/*}
  [ -e "$prog" ] || case $prog in "$dir"?*) prog=$dir/${prog#"$dir"} ;; esac
  shift 3
  exec "$prog" "$@"
fi
exit 0
