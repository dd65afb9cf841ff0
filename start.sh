#!/usr/bin/env bash
# Starts symezo under Mono with the site stand-in running and http_proxy pointing at it.
# The port of the stand-in is the setting SYMEZO_STUB_PORT (8642 when unset).
set -euo pipefail
cd "$(dirname "$0")"
port=${SYMEZO_STUB_PORT:-8642}
dotnet build src/symezo.vbproj -clp:NoSummary -v q >/dev/null
dotnet build stubs/SiteStub/SiteStub.vbproj -clp:NoSummary -v q >/dev/null
mono stubs/SiteStub/bin/Debug/net48/SiteStub.exe "$port" &
stub=$!
trap 'kill $stub' EXIT
sleep 2
PATH="$PWD/stubs/opener:$PATH" http_proxy="http://127.0.0.1:$port" MONO_IOMAP=all mono src/bin/Debug/net48/symezo.exe
