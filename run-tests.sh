#!/bin/sh
# Builds every project of App.sln and runs every test project under Mono (Xvfb when there is no display),
# with the web-service stand-in (stubs/WebServices) running for the program's tests.
set -e
cd "$(dirname "$0")"
dotnet build App.sln -c Release -v q -nologo
RUNNER="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
STARTED=""
cleanup() {
  [ -n "$XVFB" ] && kill "$XVFB" 2>/dev/null
  [ -n "$STARTED" ] && kill "$(cat "${TMPDIR:-/tmp}/webservices-8765.pid")" 2>/dev/null
  return 0
}
trap cleanup EXIT
if [ -z "$DISPLAY" ]; then
  Xvfb :91 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  XVFB=$!
  export DISPLAY=:91
  sleep 1
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/8765) 2>/dev/null; then
  stubs/WebServices/start-server.sh
  STARTED=1
fi
export MONO_IOMAP=all
for dll in $(find . -path '*/tests/bin/Release/net48/*Tests.dll' | sort); do
  echo "== $dll"
  # Mono's native drawing layer (libgdiplus) now and then crashes the runner, or its unload hangs,
  # on its own: a signal or the time limit, not a failed test. Such a run is repeated once. A runner
  # stuck in Mono's crash reporter ignores the stop at the limit and is killed 30 seconds later.
  timeout -k 30 900 mono "$RUNNER" "$dll" -noshadow || { rc=$?; [ "$rc" -ge 124 ] || exit "$rc"; echo "== again (runner ended with $rc): $dll"; timeout -k 30 900 mono "$RUNNER" "$dll" -noshadow; }
done
