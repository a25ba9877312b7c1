#!/bin/bash
# Starts the built web-service stand-in (WebServices.exe, built with the solution; this script
# builds nothing) in the background on 127.0.0.1 and waits until it answers.
#   WEBSERVICES_EXE   the built server (default: bin/Release/net48 or bin/Debug/net48 next to this script)
#   WEBSERVICES_PORT  its port (default 8765, the port App.config names)
#   WEBSERVICES_LOG   where the error-log service appends reports (default: ${TMPDIR:-/tmp}/webservices-<port>-errorlog.txt)
# Writes the server's process id to ${TMPDIR:-/tmp}/webservices-<port>.pid (stop it with: kill <pid>).
set -e
here="$(cd "$(dirname "$0")" && pwd)"
port="${WEBSERVICES_PORT:-8765}"
exe="$WEBSERVICES_EXE"
if [ -z "$exe" ]; then
  for c in "$here/bin/Release/net48/WebServices.exe" "$here/bin/Debug/net48/WebServices.exe"; do
    if [ -f "$c" ]; then exe="$c"; break; fi
  done
fi
if [ -z "$exe" ] || [ ! -f "$exe" ]; then
  echo "start-server.sh: WebServices.exe not found; build stubs/WebServices/WebServices.vbproj first (or set WEBSERVICES_EXE)." >&2
  exit 1
fi
answers() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
if answers; then
  echo "start-server.sh: something already answers on 127.0.0.1:$port; not starting another server."
  exit 0
fi
pidfile="${TMPDIR:-/tmp}/webservices-$port.pid"
outfile="${TMPDIR:-/tmp}/webservices-$port.out"
args=(--port "$port")
if [ -n "$WEBSERVICES_LOG" ]; then args+=(--log "$WEBSERVICES_LOG"); fi
nohup mono "$exe" "${args[@]}" >"$outfile" 2>&1 &
echo $! >"$pidfile"
for _ in $(seq 1 60); do
  if answers; then
    echo "start-server.sh: web-service stand-in answers on http://127.0.0.1:$port/ (pid $(cat "$pidfile"), output $outfile)"
    exit 0
  fi
  if ! kill -0 "$(cat "$pidfile")" 2>/dev/null; then break; fi
  sleep 0.5
done
echo "start-server.sh: the server did not come up; see $outfile" >&2
cat "$outfile" >&2
exit 1
