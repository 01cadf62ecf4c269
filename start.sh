#!/usr/bin/env bash
# Starts Interest as a user would: builds, installs the main module and the assemblies it needs into the data
# folder the launcher reads (as an installer would), starts the data service stand-in on 127.0.0.1 and starts
# Interest.exe against it. "./start.sh --stop" stops the stand-in again.
set -euo pipefail
cd "$(dirname "$0")"
port=${PORT:-8731}
pidfile=/tmp/interest-dataservice.pid
if [ "${1:-}" = "--stop" ]; then
  [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null || true
  rm -f "$pidfile"
  exit 0
fi
dotnet build Interest.sln -nologo -v q
# CommonApplicationData under Mono is /usr/share.
data="/usr/share/JalnoRo Software/ObdaBex/INT"
mkdir -p "$data"
cp AlneFen/bin/Debug/net48/*.dll "$data/"
if ! { [ -f "$pidfile" ] && kill -0 "$(cat "$pidfile")" 2>/dev/null; }; then
  mono stubs/DataService/bin/Debug/net48/DataServiceStandIn.exe "$port" stubs/DataService/data > /tmp/interest-dataservice.log 2>&1 &
  echo $! > "$pidfile"
  sleep 1
fi
# Mono places a LoadFrom path joined with "\" in the folder above, so the libraries of the main module are
# also found through MONO_PATH.
MONO_PATH="$data" MONO_IOMAP=all mono Interest/bin/Debug/net48/Interest.exe "DATASERVICE=http://127.0.0.1:$port/DataService.asmx"
