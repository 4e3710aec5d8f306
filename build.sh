#!/bin/sh
# Installs what is missing, builds the three programs and the stand-ins, and runs every test.
set -e
cd "$(dirname "$0")"
missing=""
command -v mono-service >/dev/null || missing="$missing mono-complete"
command -v xvfb-run >/dev/null || missing="$missing xvfb xauth"
command -v xdg-open >/dev/null || missing="$missing xdg-utils"
command -v cc >/dev/null || missing="$missing gcc"
if [ -n "$missing" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi
dotnet build tests/FileMyster.Tests -nologo -v q
dotnet build stubs/UpdateServer -nologo -v q
stubs/registry.sh
packages=$(dotnet nuget locals global-packages -l | sed 's/^[^ ]* //')
export PATH="$PWD/stubs:$PATH" MONO_IOMAP=all XDG_CONFIG_HOME="$(mktemp -d)" NET_USE_TABLE="$(mktemp)"
cd bin
# the update server stand-in, reached as the http proxy; the tests write its filemysterpad.xml
mono UpdateServer.exe 8765 "$PWD/filemysterpad.xml" &
server=$!
export http_proxy=http://127.0.0.1:8765
status=0
xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" FileMyster.Tests.dll -noshadow -verbose -xml results.xml || status=$?
kill $server
sed -n 's/.*<assembly [^>]* passed="\([0-9]*\)" failed="\([0-9]*\)".*/tests: \1 passed, \2 failed/p' results.xml
exit $status
