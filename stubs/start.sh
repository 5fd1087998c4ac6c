#!/bin/sh
# Stand-in start: builds what is missing, starts the web stand-in (for Google, Bing, Wordtracker and the ad service) and runs the program under Mono through it, with the stand-in xdg-open first on PATH.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
cd "$root"
exe=AdWordAnalyzer/src/bin/Debug/net48/AdWordAnalyzer.exe
standin=stubs/WebStandIn/bin/Debug/net48/WebStandIn.exe
[ -f "$exe" ] || dotnet build AdWordAnalyzer/src/AdWordAnalyzer.vbproj
[ -f "$standin" ] || dotnet build stubs/WebStandIn/WebStandIn.vbproj
sh stubs/WebStandIn/make-cert.sh
ready="$(mktemp)"
mono "$standin" "${STANDIN_PORT:-0}" > "$ready" &
pid=$!
trap 'kill $pid 2>/dev/null; rm -f "$ready"' EXIT
trap 'exit 1' INT TERM
for i in $(seq 100); do
    port="$(sed -n 's/^WebStandIn listening on 127\.0\.0\.1:\([0-9]*\)$/\1/p' "$ready")"
    [ -n "$port" ] && break
    kill -0 $pid 2>/dev/null || { echo "web stand-in did not start" >&2; exit 1; }
    sleep 0.2
done
[ -n "$port" ] || { echo "web stand-in did not start" >&2; exit 1; }
echo "web stand-in on 127.0.0.1:$port"
export MONO_IOMAP=all LANG="${LANG:-en_US.UTF-8}"
export http_proxy="http://127.0.0.1:$port" HTTP_PROXY="http://127.0.0.1:$port" https_proxy="http://127.0.0.1:$port" HTTPS_PROXY="http://127.0.0.1:$port"
export PATH="$root/stubs:$PATH"
mono "$exe" "$@"
