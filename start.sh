#!/bin/sh
# Starts the program under Mono: builds it (and the web-service stand-in it talks to), starts that stand-in,
# uses Xvfb when there is no display, and runs App.exe from its own folder, where its files folder lies.
set -e
cd "$(dirname "$0")"
dotnet build App/src/App.vbproj -c Release -v q -nologo
dotnet build stubs/WebServices/WebServices.vbproj -c Release -v q -nologo
stubs/WebServices/start-server.sh
if [ -z "$DISPLAY" ]; then
  Xvfb :90 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:90
  sleep 1
fi
export MONO_IOMAP=all
cd App/src/bin/Release/net48
exec mono App.exe
