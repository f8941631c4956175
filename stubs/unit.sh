#!/usr/bin/env bash
# Stand-in for the NV57H unit with its serial cable: builds the unit stand-in (NV57HUnit.vbproj)
# and the ioctl shim (ptyioctl.c), joins a pseudo-terminal linked at /dev/ttyUSB0 to the unit with
# socat, runs the given command with the shim loaded, then stops the cable and the unit.
# Usage: bash stubs/unit.sh COMMAND [ARGS...]; the unit's log of received commands is $UNIT_LOG.
set -u
here=$(cd "$(dirname "$0")" && pwd)
export UNIT_PORT=/dev/ttyUSB0 UNIT_LOG="$here/unit.log"
gcc -shared -fPIC -o "$here/ptyioctl.so" "$here/ptyioctl.c" -ldl || exit 1
dotnet build -v q -nologo "$here/NV57HUnit.vbproj" || exit 1
: > "$UNIT_LOG"
socat pty,raw,echo=0,link=$UNIT_PORT EXEC:"mono $here/bin/Debug/net48/NV57HUnit.exe" 2>>"$UNIT_LOG" &
cable=$!
for _ in $(seq 50); do [ -e $UNIT_PORT ] && break; sleep 0.1; done
LD_PRELOAD="$here/ptyioctl.so" "$@"
status=$?
kill $cable
wait $cable 2>/dev/null
exit $status
