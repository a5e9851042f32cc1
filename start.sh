#!/usr/bin/env bash
# Starts the program on this machine: the stand-in e-return server on 127.0.0.1:${PORT:-8089}, a
# display (Xvfb :99) when none is set, and the program under Mono with its two web settings
# pointing at the stand-in. The shipped ReturnForm24C.exe.config is left as it is: a copy of the
# build output in RUN_DIR is started.
set -euo pipefail
cd "$(dirname "$0")"
port=${PORT:-8089}
run=${RUN_DIR:-/tmp/ReturnForm24C-run}
dotnet build src/ReturnForm24C.vbproj -nologo -v q
dotnet build stubs/EReturnServer/EReturnServer.vbproj -nologo -v q
mkdir -p "$run"
cp -r src/bin/Debug/net48/. "$run"
sed -i "s#https://up-vat.com/ereturnwebservice/uploadxmlfile.asmx#http://127.0.0.1:$port/ereturnwebservice/uploadxmlfile.asmx#; s#http://www.google.com#http://127.0.0.1:$port/#" "$run/ReturnForm24C.exe.config"
[ -d "$run/ereturn-data" ] || cp -r stubs/EReturnServer/data "$run/ereturn-data"
mono stubs/EReturnServer/bin/Debug/net48/EReturnServer.exe "$port" "$run/ereturn-data" </dev/null &
server=$!
trap 'kill $server 2>/dev/null || true' EXIT
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:99
  sleep 1
fi
MONO_IOMAP=all mono "$run/ReturnForm24C.exe"
