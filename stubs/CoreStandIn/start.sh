#!/usr/bin/env bash
# Starts the stand-in Core service on localhost: bash stubs/CoreStandIn/start.sh [port] [seed file]
# (defaults: port 8731 and CoreSeed.txt from App.config). Builds it first when needed.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
exe="$here/bin/Debug/net48/CoreStandIn.exe"
[ -f "$exe" ] || dotnet build "$here/CoreStandIn.vbproj" -nologo -v q
exec mono "$exe" "$@"
