#!/usr/bin/env bash
# Builds the native stand-ins: the game's system/Game.exe and libuser32.so (neither is tracked).
set -eu
cd "$(dirname "$0")"
gcc -O2 -o game/system/Game.exe game/system/Game.c
gcc -shared -fPIC -o libuser32.so user32.c
