#!/bin/bash
# Runs all tests under Xvfb, with the pty shim preloaded and the settings kept in a fresh HOME.
# Each test class runs in a test host of its own: Mono's Windows Forms keeps process-wide state
# that a class's program windows leave behind.
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
[ -f "$top/stubs/ptyshim.so" ] || gcc -shared -fPIC -o "$top/stubs/ptyshim.so" "$top/stubs/ptyshim.c" -ldl
dotnet build "$top/tests/DStarTV.Tests/DStarTV.Tests.vbproj" -c Release
home=$(mktemp -d)
trap 'rm -rf "$home"' EXIT
for class in StartTests SerialLineTests BroadcastTests TargetedTests Id1Tests VideoTests OptionsTests; do
    HOME="$home" DOTNET_CLI_HOME="${DOTNET_CLI_HOME:-$HOME}" NUGET_PACKAGES="${NUGET_PACKAGES:-$HOME/.nuget/packages}" \
        MONO_IOMAP=all LD_PRELOAD="$top/stubs/ptyshim.so" timeout 600 \
        xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test "$top/tests/DStarTV.Tests/DStarTV.Tests.vbproj" -c Release --no-build \
        --filter "FullyQualifiedName~DStarTV.Tests.$class."
done
