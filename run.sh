#!/usr/bin/env bash
# run.sh test              builds everything and runs all the tests
# run.sh start [records]   starts the program with the meter stand-in on COM1, holding the
#                          records of the file named (stubs/Meter/records.txt unless another is)
# Mono opens a pseudo-terminal as a serial port only with a dllmap line added to its config
# (set_signal's modem-line ioctl fails on a pseudo-terminal). A flush there also drops what the
# other end has not read yet, where a UART sends what it already holds, so a command written just
# before the port closes would be lost: discard_buffer becomes tcdrain. Both ways run with
# MONO_CONFIG naming such a copy (obj/mono.config).
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$top/obj"
export MONO_CONFIG="$top/obj/mono.config"
map='<dllmap dll="MonoPosixHelper" os="!windows"><dllentry dll="libc.so.6" name="set_signal" target="isatty"/><dllentry dll="libc.so.6" name="discard_buffer" target="tcdrain"/></dllmap>'
sed "s|^\(\s*\)\(<dllmap dll=\"MonoPosixHelper\" target\)|\1$map\n\1\2|" \
  /etc/mono/config > "$MONO_CONFIG"

case "${1:-}" in
  test)
    dotnet test "$top/tests" ;;
  start)
    records=$(realpath "${2:-$top/stubs/Meter/records.txt}")
    # frmMain quits when a process of its name runs, but Mono names other processes after its
    # runtime's file: both copies run through one named copy of it, made once (replacing it
    # would rename a copy running on it).
    [ -e "$top/obj/VM82PA1" ] || cp "$(readlink -f "$(command -v mono)")" "$top/obj/VM82PA1"
    # A live COM1 link is a running copy's line: this one starts alone and leaves it be.
    bin=$top/src/bin/Debug/net48
    if [ -L "$bin/COM1" ] && [ -e "$bin/COM1" ]; then cd "$bin"; exec "$top/obj/VM82PA1" VM82PA1.exe; fi
    dotnet build "$top/src" -v q
    dotnet build "$top/stubs/Meter" -v q
    cd "$bin"
    rm -f COM1 meter
    socat pty,raw,echo=0,link=COM1 pty,raw,echo=0,link=meter & socat_pid=$!
    trap 'kill $socat_pid ${meter_pid:-} 2>/dev/null; rm -f COM1 meter' EXIT
    while [ ! -e COM1 ] || [ ! -e meter ]; do sleep 0.1; done
    mono "$top/stubs/Meter/bin/Debug/net48/Meter.exe" meter "$records" & meter_pid=$!
    "$top/obj/VM82PA1" VM82PA1.exe ;;
  *)
    sed -n '2,4p' "$0"; exit 2 ;;
esac
