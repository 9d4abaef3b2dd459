#!/usr/bin/env bash
# Starts the mail-filter stand-in (stubs/MailServer) on 127.0.0.1 and the client against it, and
# stops the stand-in once no client runs any more (the update restarts the client).
# Usage: bash stubs/start.sh [PORT]
set -e
cd "$(dirname "$0")/.."
port=${1:-8765}
dotnet build src/GalveNia.vbproj -nologo -v q
dotnet build stubs/MailServer -nologo -v q
mkdir -p ~/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run
cp src/bin/Debug/net48/GalveNia.exe stubs/MailServer/bin/Debug/net48/client.new
mono stubs/MailServer/bin/Debug/net48/MailServer.exe "$port" stubs/MailServer/bin/Debug/net48/client.new &
server=$!
trap 'kill $server' EXIT
sleep 2
x=""; [ -n "$DISPLAY" ] || x="xvfb-run -a"
MONO_IOMAP=all $x mono src/bin/Debug/net48/GalveNia.exe
while pgrep -f "net48/GalveNia.exe" >/dev/null; do sleep 1; done
