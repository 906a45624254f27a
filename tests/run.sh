#!/usr/bin/env bash
# Installs what a new machine lacks (Mono, Xvfb), builds myDiary with its tests, and runs them under Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
[ "$(id -u)" = 0 ] && sudo="" || sudo=sudo
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null; then
  $sudo apt-get update
  $sudo env DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb
fi
# Check for Updates asks updates.example, which the stand-in in stubs/UpdateServer serves on this machine
grep -q "updates.example" /etc/hosts || echo "127.0.0.1 updates.example" | $sudo tee -a /etc/hosts >/dev/null
dotnet build tests/myDiary.Tests.vbproj
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
Xvfb :97 -screen 0 1024x768x24 >/dev/null 2>&1 & xvfb=$!
trap 'kill $xvfb 2>/dev/null' EXIT
sleep 1
DISPLAY=:97 MONO_IOMAP=all LANG=C timeout 1200 mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
  tests/bin/Debug/net48/myDiary.Tests.dll -noshadow
