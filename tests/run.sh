#!/usr/bin/env bash
# Installs what is needed, builds the program, the stand-ins and the tests, and runs the tests
# under Mono (and Xvfb when no DISPLAY is given).
set -euo pipefail
cd "$(dirname "$0")/.."
if ! dpkg -s mono-devel libgdiplus xvfb xauth xdotool >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-devel libgdiplus xvfb xauth xdotool >/dev/null
fi
dotnet build tests/symezo.Tests/symezo.Tests.vbproj -clp:NoSummary -v q
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -screen 0 1024x768x24 >/dev/null 2>&1 &
  trap 'kill $!' EXIT
  export DISPLAY=:97
  sleep 2
fi
runner=$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48" -name xunit.console.exe)
results=$(mktemp)
# A fresh HOME gives the tests their own (Mono) registry; the opener stand-in logs to its own file.
status=0
HOME=$(mktemp -d) MONO_IOMAP=all timeout 1200 env PATH="$PWD/stubs/opener:$PATH" SYMEZO_OPENER_LOG=$(mktemp) mono "$runner" tests/symezo.Tests/bin/Debug/net48/symezo.Tests.dll -xml "$results" || status=$?
total=$(grep -o '<assembly [^>]*' "$results" | grep -o ' passed="[0-9]*"\| failed="[0-9]*"' | tr -dc '0-9 ' | xargs)
set -- $total
echo "${1:-0} passed, ${2:-0} failed"
exit $status
