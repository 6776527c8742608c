#!/bin/bash
# Starts DStarTV as its users run it here: the station stand-in makes the serial port COM1 in the
# station's folder, the pty shim is preloaded, and mono runs DStarTV.exe on the current display.
#   ./start.sh DIR            one station, its COM1 in DIR, settings in your HOME
#   ./start.sh DIR_A DIR_B    two stations linked by radio, each with its folder as its HOME
#                             (streaming video on 127.0.0.1 and 127.0.0.2)
set -e
top=$(cd "$(dirname "$0")" && pwd)
exe="$top/DStarTV/bin/Release/net48/DStarTV.exe"
[ -f "$exe" ] || exe="$top/DStarTV/bin/Debug/net48/DStarTV.exe"
[ -f "$top/stubs/ptyshim.so" ] || gcc -shared -fPIC -o "$top/stubs/ptyshim.so" "$top/stubs/ptyshim.c" -ldl
[ $# -ge 1 ] || { echo "usage: $0 DIR [DIR_B]" >&2; exit 2; }
dirs=()
for d in "$@"; do mkdir -p "$d"; dirs+=("$(cd "$d" && pwd)"); done
python3 "$top/stubs/station.py" "${dirs[@]}" &
station=$!
trap 'kill $station 2>/dev/null' EXIT
while [ ! -e "${dirs[-1]}/COM1" ]; do sleep 0.1; done
running() { # is DStarTV still running in a station folder (Reset defaults restarts it as a new process)?
    for p in $(pgrep -f "$exe"); do
        for d in "${dirs[@]}"; do [ "$(readlink "/proc/$p/cwd")" = "$d" ] && return 0; done
    done
    return 1
}
run() { # folder, home, video address
    (cd "$1" && HOME="$2" DSTARTV_VIDEO_ADDRESS="$3" MONO_IOMAP=all LD_PRELOAD="$top/stubs/ptyshim.so" mono "$exe")
}
if [ $# -eq 1 ]; then
    run "${dirs[0]}" "$HOME" 127.0.0.1
else
    run "${dirs[0]}" "${dirs[0]}" 127.0.0.1 &
    first=$!
    run "${dirs[1]}" "${dirs[1]}" 127.0.0.2
    wait $first
fi
while running; do sleep 1; done
