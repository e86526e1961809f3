#!/usr/bin/env bash
# Builds and starts the stand-in ThingMagic M6e reader (not a real reader) in stubs/ReaderStandIn.
#   start.sh [--tags FILE] [--link PATH] [--port N] [--serial TEXT] [--baud N] [--ambient C]
#     defaults: --tags out/tags.txt (copied from tags.sample.txt), --link out/reader, --port 4000
#   start.sh --shim     only builds the serial-line shim and prints its path
# The program that opens the pty as its serial port (Mono's SerialPort) must run with
#   LD_PRELOAD=<this folder>/out/ptyshim.so
set -eu
here=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$here/out"
[ "$here/out/ptyshim.so" -nt "$here/shim.c" ] || gcc -shared -fPIC -O2 -o "$here/out/ptyshim.so" "$here/shim.c" -ldl
if [ "${1:-}" = "--shim" ]; then echo "$here/out/ptyshim.so"; exit 0; fi
dotnet build "$here/ReaderStandIn.vbproj" -nologo -v q -o "$here/out" >&2
args=("$@")
case " $* " in *" --tags "*) ;; *) [ -f "$here/out/tags.txt" ] || cp "$here/tags.sample.txt" "$here/out/tags.txt"; args+=(--tags "$here/out/tags.txt");; esac
case " $* " in *" --link "*) ;; *) args+=(--link "$here/out/reader");; esac
case " $* " in *" --port "*) ;; *) args+=(--port 4000);; esac
echo "Start the program with the serial-line shim:  export LD_PRELOAD=$here/out/ptyshim.so"
exec mono "$here/out/ReaderStandIn.exe" "${args[@]}"
