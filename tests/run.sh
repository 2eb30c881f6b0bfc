#!/usr/bin/env bash
# The test command: installs what is missing, builds, and runs the tests under Mono, in Xvfb
# when there is no display.
set -e
cd "$(dirname "$0")/.."
missing=$(for p in mono-devel libmono-system-windows-forms4.0-cil libgdiplus xvfb xauth fonts-noto-cjk; do
  dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done)
if [ -n "$missing" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing
fi
dotnet build tests -c Release -nologo -v q
if [ -z "$DISPLAY" ]; then
  Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 & xvfb=$!
  trap 'kill $xvfb' EXIT
  export DISPLAY=:97
  sleep 1
fi
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
cd tests/bin/Release/net48
PATH="$OLDPWD/stubs:$PATH" MONO_IOMAP=all mono "$runner" TALTARIA.Tests.dll -parallel none -noshadow
