#!/usr/bin/env bash
# The test command: installs Mono and Xvfb from Debian's packages where they are missing, starts
# Xvfb when there is no display, builds beam_sign and its tests, and runs the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-complete xvfb
fi
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1024x768x24 >/dev/null 2>&1 &
  trap 'kill $!' EXIT
  export DISPLAY=:99
  sleep 2
fi
dotnet build beam_sign.Tests.vbproj
runner=$(dotnet nuget locals global-packages --list | sed 's/^[^:]*: *//')/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
cd bin/Debug/net48
# More than one argument after the runner: Form1_Load then takes the in-process starts as plain ones.
MONO_IOMAP=all timeout 1200 mono "$runner" beam_sign.Tests.exe -noshadow -parallel none
