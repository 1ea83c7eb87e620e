#!/bin/sh
# Starts the program against the stand-ins: builds it, starts the board stand-in behind socat on a
# pseudo-terminal linked at $SP37_PORT (default /dev/ttySP37, a name Mono's port list shows), links
# each web address the program names to the browser stand-in, and runs the program with the modem-line
# shim. Its options go to the board stand-in: --pressure kPa --temperature degC --acceleration g
# --voltage mV --version text. The board stand-in stops when the program ends.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
port=${SP37_PORT:-/dev/ttySP37}
dotnet build "$root/SP37ProgramV40.sln" -nologo -v q
gcc -shared -fPIC -o "$root/stubs/ptyshim.so" "$root/stubs/ptyshim.c" -ldl
links=$(mktemp -d)
mkdir "$links/http:"
grep -ohE 'http://[^"]+' "$root"/src/*.vb | sort -u | while read -r address; do
    ln -s "$root/stubs/browser" "$links/http:/${address#http://}"
done
socat PTY,link="$port",raw,echo=0 EXEC:"mono $root/stubs/BoardStandIn/bin/Debug/net48/BoardStandIn.exe $*" &
board=$!
trap 'kill $board; rm -rf "$links"' EXIT
while [ ! -e "$port" ]; do sleep 0.1; done
PATH="$links:$PATH" LD_PRELOAD="$root/stubs/ptyshim.so" mono "$root/src/bin/Debug/net48/SP37ProgramV40.exe"
