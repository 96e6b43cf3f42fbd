#!/usr/bin/env bash
# Builds the native stand-ins, the game's system/Game.exe and libuser32.so, and makes the web stand-in's
# certificate website.pem for its https addresses (none of them is tracked).
set -eu
cd "$(dirname "$0")"
gcc -O2 -o game/system/Game.exe game/system/Game.c
gcc -shared -fPIC -o libuser32.so user32.c
[ -f website.pem ] || openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=selvelia.example \
    -addext "subjectAltName=DNS:selvelia.example,DNS:fpspatch.example" -keyout website.pem -out website.pem 2>/dev/null
