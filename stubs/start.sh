#!/usr/bin/env bash
# The start (README): runs the program with the stand-ins of stubs/. It starts the web stand-in,
# python3's http.server on 127.0.0.1:$IC_PORT serving stubs/web, unless it already runs, points
# http_proxy at it, puts stubs/web (the browser stand-in's entries) first on PATH, and links
# "<output folder>\Internet Connector 1.0.exe", the name the program copies itself from, to each
# built exe. Given a command (the tests), it runs that instead of the program.
stubs=$(cd "$(dirname "$0")" && pwd)
top=$(dirname "$stubs")
port=${IC_PORT:-8765}
up() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
if ! up; then
  python3 -m http.server --bind 127.0.0.1 "$port" --directory "$stubs/web" >/dev/null 2>&1 &
  trap "kill $!" EXIT
  for i in $(seq 50); do up && break; sleep 0.1; done
fi
export http_proxy=http://127.0.0.1:$port/ PATH=$stubs/web:$PATH
for exe in "$top"/*/bin/*/net48/"Internet Connector 1.0.exe"; do
  [ -f "$exe" ] && ln -sfn "$exe" "${exe%/*}\\Internet Connector 1.0.exe"
done
if [ $# -gt 0 ]; then
  "$@"
else
  mkdir -p "$top/run" && cd "$top/run" && mono "$top/src/bin/Debug/net48/Internet Connector 1.0.exe"
fi
