#!/usr/bin/env bash
# Starts StationCoast under mono, with the beacon stand-in listening on 127.0.0.1:PORT (default 5000).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src -v q -nologo
dotnet build stubs/BalizaSimulada -v q -nologo
mkdir -p stubs/bin
gcc -shared -fPIC -o stubs/bin/libuser32.DLL.so stubs/user32.c
export LD_LIBRARY_PATH="$PWD/stubs/bin" MONO_IOMAP=all
mono stubs/BalizaSimulada/bin/Debug/net48/BalizaSimulada.exe "${1:-5000}" &
baliza=$!
trap 'kill $baliza' EXIT
mono src/bin/Debug/net48/StationCoast.exe
