#!/usr/bin/env bash
# Builds and starts myDiary under Mono, with the update server's stand-in (stubs/UpdateServer) on this machine.
set -euo pipefail
cd "$(dirname "$0")"
[ "$(id -u)" = 0 ] && sudo="" || sudo=sudo
dotnet build src/myDiary.vbproj
dotnet build stubs/UpdateServer/UpdateServer.vbproj
grep -q "updates.example" /etc/hosts || echo "127.0.0.1 updates.example" | $sudo tee -a /etc/hosts >/dev/null
$sudo mono stubs/UpdateServer/bin/Debug/net48/UpdateServer.exe >/dev/null & server=$!
trap '$sudo kill $server 2>/dev/null' EXIT
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1024x768x24 >/dev/null 2>&1 &
  export DISPLAY=:99
fi
cd src/bin/Debug/net48
MONO_IOMAP=all LANG=C mono myDiary.exe
