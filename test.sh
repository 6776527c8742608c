#!/bin/bash
# Runs all tests under Xvfb, with the pty shim preloaded and the settings kept in a fresh HOME.
# Each test class runs in a test host of its own: Mono's Windows Forms keeps process-wide state
# that a class's program windows leave behind. Mono's X11 driver now and then hangs a run (seen
# waiting for a GraphicsExpose event), so a class that fails or times out is run again, twice at
# most. A try runs in a process group of its own (timeout makes one, its id kept in try), and
# whatever it leaves behind (a hung test host, its station stand-in, a restarted program) is ended
# by that group's id. The try runs in the foreground: run as a background job it hung more often.
set -uo pipefail
top=$(cd "$(dirname "$0")" && pwd)
[ -f "$top/stubs/ptyshim.so" ] || gcc -shared -fPIC -o "$top/stubs/ptyshim.so" "$top/stubs/ptyshim.c" -ldl
dotnet build "$top/tests/DStarTV.Tests/DStarTV.Tests.vbproj" -c Release || exit 1
home=$(mktemp -d)
trap 'rm -rf "$home"' EXIT
for class in StartTests SerialLineTests BroadcastTests FileTests TimerTests TargetedTests Id1Tests VideoTests RejectTests OptionsTests ResetTests; do
    for try in 1 2 3; do
        HOME="$home" DOTNET_CLI_HOME="${DOTNET_CLI_HOME:-$HOME}" NUGET_PACKAGES="${NUGET_PACKAGES:-$HOME/.nuget/packages}" \
            MONO_IOMAP=all LD_PRELOAD="$top/stubs/ptyshim.so" bash -c 'echo $$ > "$0"; exec "$@"' "$home/try" timeout -k 10 300 \
            xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test "$top/tests/DStarTV.Tests/DStarTV.Tests.vbproj" -c Release --no-build \
            --filter "FullyQualifiedName~DStarTV.Tests.$class."
        passed=$?
        kill -KILL -- -"$(cat "$home/try")" 2>/dev/null
        [ $passed -eq 0 ] && continue 2
        echo "$class: try $try failed"
    done
    exit 1
done
