#!/usr/bin/env bash
# Builds HelloTwitFace and its stand-ins, puts the phone's files where the program looks for them,
# starts the web stand-in (stubs/nginx.conf) and runs the program; `./run.sh test` runs the tests.
set -euo pipefail
cd "$(dirname "$0")"
if [ "${1-}" = test ]; then project=tests/HelloTwitFace.Tests/HelloTwitFace.Tests.vbproj; else project=src/HelloTwitFace.vbproj; fi
dotnet build -nologo -v q "$project"
dotnet build -nologo -v q stubs/AppToDate/AppToDate.vbproj
# The phone's installer leaves the settings and the updater's file in place once they exist.
mkdir -p "/Application Data/HelloTwitFace" "/Application Data/AppToDate" /windows stubs/logs
[ -e "/Application Data/HelloTwitFace/settings.xml" ] || cp src/settings.xml "/Application Data/HelloTwitFace/"
[ -e "/Application Data/AppToDate/htfatd.xml" ] || cp src/htfatd.xml "/Application Data/AppToDate/"
cp stubs/AppToDate/bin/Debug/net48/apptodate.exe /windows/apptodate.exe
rm -f stubs/logs/nginx.pid
nginx -p "$PWD/stubs" -c nginx.conf &
nginx_pid=$!
trap 'kill $nginx_pid' EXIT
until [ -s stubs/logs/nginx.pid ]; do kill -0 $nginx_pid; sleep 0.1; done
export MONO_IOMAP=all http_proxy=http://127.0.0.1:8089
if [ "${1-}" = test ]; then
  packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
  mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/HelloTwitFace.Tests/bin/Debug/net48/HelloTwitFace.Tests.dll -parallel none
else
  mono src/bin/Debug/net48/HelloTwitFace.exe
fi
