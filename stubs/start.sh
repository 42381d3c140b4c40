#!/bin/bash
# Starts 2bout: builds it if needed, serves stubs/updates through the update-server stand-in as
# the program's http_proxy, and puts the browser stand-in (stubs/xdg-open) first on PATH.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
dotnet build --nologo -v q "$root/src/2bout.vbproj"
dotnet build --nologo -v q "$root/stubs/UpdateServer/UpdateServer.vbproj"
port=${UPDATE_PORT:-8480}
mono "$root/stubs/UpdateServer/bin/Debug/net48/UpdateServer.exe" "$port" "$root/stubs/updates" &
server=$!
trap 'kill $server' EXIT
sleep 1
export http_proxy="http://127.0.0.1:$port/" temp="${temp:-$(mktemp -d)}" MONO_IOMAP=all PATH="$root/stubs:$PATH"
mono "$root/src/bin/Debug/net48/2bout.exe"
