#!/usr/bin/env bash
# Installs what is missing, builds everything and runs all tests on a private Xvfb display.
set -euo pipefail
cd "$(dirname "$0")"
bash install.sh
dotnet build 001_talroZa/example
dotnet build 002_SeldeNia/src
# vstest starts the net48 test host with mono, which needs the SDK's facades.
export MONO_PATH="$(dirname "$(readlink -f "$(command -v dotnet)")")/sdk/$(dotnet --version)/TestHostNetFramework"
display=$(mktemp)
Xvfb -displayfd 3 -screen 0 1024x768x24 -nolisten tcp -noreset 3>"$display" &
xvfb=$!
trap 'kill $xvfb; rm -f "$display"' EXIT
while [ ! -s "$display" ]; do sleep 0.1; done
export DISPLAY=":$(cat "$display")"
dotnet test 001_talroZa/tests
dotnet test 002_SeldeNia/tests
