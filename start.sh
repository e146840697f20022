#!/usr/bin/env bash
# Builds and starts the stand-in of the registrar's service on 127.0.0.1:8471 and the program
# pointed at it (src/App.config), under mono with MONO_IOMAP=all; on Xvfb when there is no display.
# Closing the program stops the stand-in too.
set -u
cd "$(dirname "$0")"
dotnet build src/solviLia.vbproj -nologo -v q || exit 1
dotnet build stubs/RegistrarService/RegistrarService.vbproj -nologo -v q || exit 1
mono stubs/RegistrarService/bin/Debug/net48/RegistrarService.exe 8471 & server=$!
xvfb=""
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & xvfb=$!
  export DISPLAY=:99
  echo "No display: the program runs on Xvfb :99"
fi
sleep 1
MONO_IOMAP=all mono src/bin/Debug/net48/solviLia.exe
kill $server
[ -n "$xvfb" ] && kill $xvfb
exit 0
