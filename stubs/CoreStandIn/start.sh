#!/usr/bin/env bash
# Starts the stand-in Core service on localhost: bash stubs/CoreStandIn/start.sh [port] [seed file]
# (defaults: port 8731 and CoreSeed.txt from App.config). Builds it first, which also copies an
# edited CoreSeed.txt beside the program.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
dotnet build "$here/CoreStandIn.vbproj" -nologo -v q >/dev/null
exec mono "$here/bin/Debug/net48/CoreStandIn.exe" "$@"
