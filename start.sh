#!/usr/bin/env bash
# Builds and starts SeldeNia (default) or the talroZa example under Mono on $DISPLAY:
#   bash start.sh            bash start.sh example
set -euo pipefail
cd "$(dirname "$0")"
bash install.sh
if [ "${1:-}" = example ]; then
  dotnet build 001_talroZa/example
  exec mono 001_talroZa/example/bin/Debug/net48/Example.exe
fi
dotnet build 002_SeldeNia/src
mkdir -p stubs/opener/bin
gcc -shared -fPIC -o stubs/opener/bin/libfileurl.so stubs/opener/fileurl.c -ldl
# The stand-ins for the desktop's opener and explorer.exe come first on PATH.
export PATH="$PWD/stubs/bin:$PATH" LD_PRELOAD="$PWD/stubs/opener/bin/libfileurl.so"
exec mono 002_SeldeNia/src/bin/Debug/net48/SeldeNia.exe
