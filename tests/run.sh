#!/usr/bin/env bash
# Builds the stand-ins, the program and its tests, then runs the tests under Xvfb with a scratch HOME
# whose Mono certificate store trusts the web stand-in.
set -eu
cd "$(dirname "$0")/.."
bash stubs/build.sh
dotnet build tests/HP2GUI.Tests.vbproj
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
scratch="$(mktemp -d)"
HOME="$scratch" cert-sync --user stubs/website.pem >/dev/null
HOME="$scratch" MONO_IOMAP=all LD_LIBRARY_PATH="$PWD/stubs" \
    timeout 900 xvfb-run -a mono "$runner" tests/bin/Debug/net48/HP2GUI.Tests.dll
