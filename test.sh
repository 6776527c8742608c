#!/bin/bash
# Builds everything and runs all tests under Xvfb, with the pty shim preloaded and the settings
# kept in a fresh HOME.
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
[ -f "$top/stubs/ptyshim.so" ] || gcc -shared -fPIC -o "$top/stubs/ptyshim.so" "$top/stubs/ptyshim.c" -ldl
home=$(mktemp -d)
trap 'rm -rf "$home"' EXIT
HOME="$home" DOTNET_CLI_HOME="${DOTNET_CLI_HOME:-$HOME}" NUGET_PACKAGES="${NUGET_PACKAGES:-$HOME/.nuget/packages}" \
    MONO_IOMAP=all LD_PRELOAD="$top/stubs/ptyshim.so" \
    xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test "$top/tests/DStarTV.Tests/DStarTV.Tests.vbproj" -c Release
