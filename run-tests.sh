#!/bin/sh
# Builds every project of App.sln and runs every test project under Mono (Xvfb when there is no display).
set -e
cd "$(dirname "$0")"
dotnet build App.sln -c Release -v q -nologo
RUNNER="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
if [ -z "$DISPLAY" ]; then
  Xvfb :91 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  XVFB=$!
  trap 'kill $XVFB' EXIT
  export DISPLAY=:91
  sleep 1
fi
export MONO_IOMAP=all
for dll in $(find . -path '*/tests/bin/Release/net48/*Tests.dll' | sort); do
  echo "== $dll"
  mono "$RUNNER" "$dll" -noshadow
done
