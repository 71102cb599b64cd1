#!/usr/bin/env bash
# Installs what is missing (Debian's mono-complete, xvfb, xauth, socat), builds and runs the tests
# under Xvfb, with the stand-in print command first on PATH and the stand-in registry.
set -e
cd "$(dirname "$0")"
missing=""
for p in mono-complete xvfb xauth socat; do dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"; done
if [ -n "$missing" ]; then
  sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
  $sudo apt-get update && DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y $missing
fi
export PATH="$PWD/stubs:$PATH" MONO_REGISTRY_PATH="$PWD/stubs/registry"
xvfb-run -a dotnet test tests
