#!/usr/bin/env bash
# Builds and starts the program with the stand-in printer (stubs/printer, bytes in printed.bin),
# the stand-in print command first on PATH and the stand-in registry; stops the printer at the end.
set -e
cd "$(dirname "$0")"
export PATH="$PWD/stubs:$PATH" MONO_REGISTRY_PATH="$PWD/stubs/registry"
dotnet build src
stubs/printer printed.bin &
trap "kill $!" EXIT
if [ -n "$DISPLAY" ]; then mono src/bin/Debug/net48/ESCPOS.exe; else xvfb-run -a mono src/bin/Debug/net48/ESCPOS.exe; fi
