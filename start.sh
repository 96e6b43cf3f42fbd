#!/usr/bin/env bash
# Builds the program and the stand-ins, has Mono trust the web stand-in's certificate, starts the web
# stand-in, then starts the launcher.
set -eu
cd "$(dirname "$0")"
bash stubs/build.sh
dotnet build src/HP2GUI.vbproj
cert-sync --user stubs/website.pem >/dev/null
python3 stubs/website.py stubs/website 8080 &
web=$!
trap 'kill $web' EXIT
echo "Game path for Settings: $PWD/stubs/game/"
http_proxy=http://127.0.0.1:8080 MONO_IOMAP=all LD_LIBRARY_PATH="$PWD/stubs" mono src/bin/Debug/net48/HP2GUI.exe
